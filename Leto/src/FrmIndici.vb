' Shows the energy performance indices of the whole building or of one of its units, for the
' project, reference and classification buildings and for a fourth panel titled for a derogated
' renewable share. Each time the form is activated it recalculates the building, rebuilds the unit
' list and calls Carica. Carica fills four grids through CaricaProg, CaricaRif, CaricaClass and
' Carica199. Those loaders also copy the renewable and non-renewable values as text into per-chart
' arrays and raise x_max, so the charts can only be drawn after them. Choosing a combo entry swaps
' cert, recalculates it and reloads everything, and the print button renders the current cert.
Imports torvemex.base.ZenvozoUtil
Imports System.Windows.Forms.DataVisualization.Charting


Public Class FrmIndici

    ''' <summary>
    ''' Unit number of the last chosen combo entry, where the default 0 stands for the whole
    ''' building. Activated uses it to reselect the same entry after it rebuilds the list.
    ''' </summary>
    Dim IDcert As Integer
    Dim idUI As New List(Of Integer) ' the unit's number (IDcert) of each cboCertif entry, 0 the whole building

    ''' <summary>
    ''' Certificate that every loader reads. CboCertif_SelectedIndexChanged replaces it with a unit
    ''' or with the building certificate, so this fresh instance is only what the grids show before
    ''' any entry is chosen.
    ''' </summary>
    Dim cert As New ClsCertificato

    ''' <summary>
    ''' Category labels for the first three charts, in the same order as the seven grid rows. The y
    ''' arrays below are indexed by the same positions.
    ''' </summary>
    Dim x As String() = {"H", "C", "W", "V", "L", "T", "GL"}
    ''' <summary>
    ''' Labels for the four rows of GrdEP199 and for Ch199.
    ''' </summary>
    Dim x_199 As String() = {"H", "C", "W", "GL"}
    ''' <summary>
    ''' Upper bound 6 gives seven slots, one per label in x. These arrays hold values already
    ''' formatted with two decimals; the loaders write them and CreateIndiciGraph reads them back.
    ''' </summary>
    Dim prog_y_ren(6) As String
    Dim prog_y_nren(6) As String
    Dim rif_y_ren(6) As String
    Dim rif_y_nren(6) As String
    Dim clas_y_ren(6) As String
    Dim clas_y_nren(6) As String
    ''' <summary>
    ''' Upper bound 3 gives four slots, matching x_199.
    ''' </summary>
    Dim qr_y_nren(3) As String
    Dim qr_y_ren() As String = {"0", "0", "0", "0"} ' no renewable share is shown for this building

    ''' <summary>
    ''' Two colours, one for each of the two series that CreateIndiciGraph adds. It is set as every
    ''' chart's custom palette.
    ''' </summary>
    Dim palette As Color() = {Color.FromArgb(83, 136, 11), Color.FromArgb(174, 227, 102)}

    ''' <summary>
    ''' Length of the longest stacked global bar among the four panels. All four charts take it as
    ''' their Y maximum, so their bars share one scale. Carica resets it to 0 before the grids are
    ''' filled.
    ''' </summary>
    Dim x_max As Double = 0

    Private Sub FrmIndici_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Recalculates the building until two passes in a row give an EPtot that differs by no
        ' more than 0.0001. deltaEP starts at 1 so that Calcola always runs at least once. The loop
        ' has no pass limit, so it ends only when EPtot settles.
        Dim EPold As Double = Prog.edif.EPtot
        Dim deltaEP As Double = 1
        While deltaEP > 0.0001
            Prog.edif.Calcola()
            deltaEP = Math.Abs(Prog.edif.EPtot - EPold)
            EPold = Prog.edif.EPtot
        End While

        With cboCertif.Items
            .Clear()
            .Add("Intero edificio")
            ' idUI is rebuilt in step with the items, so combo entry k always maps to idUI(k).
            idUI = New List(Of Integer) From {0}
            Dim i As Integer
            For i = 0 To Prog.edif.UnitImm.Count - 1
                If Prog.edif.UnitImm(i).indZone.Count > 0 Then  ' aggiunto per non mostrare le unità immobiliari senza zone, che quindi non fanno parte dell'edificio
                    ' Stores i + 1 so that 0 stays free for the whole building. If units 0 and 2
                    ' have zones and unit 1 has none, idUI becomes {0, 1, 3}, and combo entry 2
                    ' leads to UnitImm(2).
                    idUI.Add(i + 1)
                    If Prog.edif.UnitImm(i).Descr = "" Then
                        .Add("Certificato " & (i + 1).ToString)
                    Else
                        .Add(Prog.edif.UnitImm(i).Descr)
                    End If
                End If
            Next
            ' Units without zones are skipped: idUI keeps each entry's unit, and the guard keeps a
            ' unit no longer listed from being chosen. Setting SelectedIndex on the freshly
            ' cleared list raises SelectedIndexChanged, which reloads cert and runs Carica before
            ' the call below runs it again.
            If idUI.Contains(IDcert) Then
                ' Setting SelectedIndex runs the change handler synchronously. Any exception
                ' thrown while it recalculates or loads is therefore swallowed here, and Carica
                ' below still runs.
                Try
                    cboCertif.SelectedIndex = idUI.IndexOf(IDcert)
                Catch ex As Exception

                End Try
            End If
        End With

        ' Runs even when no entry was reselected, redrawing from whatever cert is currently held.
        Carica()
    End Sub

    ''' <summary>
    ''' Fills grdEp from the project values. Column 0 holds the nd value (H and C rows only), 1 the
    ''' renewable value, 2 the non-renewable value, 3 the total, and 4 the QR value multiplied by
    ''' 100. Because the row order H, C, W, V, L, T, GL matches x, each row also writes prog_y_ren
    ''' and prog_y_nren at its own index for chProg.
    ''' </summary>
    Private Sub CaricaProg()
        With grdEp
            With .Rows(0)
                .Cells(0).Value = cert.EPHnd.ToString("0.00")
                .Cells(1).Value = cert.EPHren.ToString("0.00")
                .Cells(2).Value = cert.EPHnren.ToString("0.00")

                prog_y_ren(0) = cert.EPHren.ToString("0.00")
                prog_y_nren(0) = cert.EPHnren.ToString("0.00")
                .Cells(3).Value = cert.EPH.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRH).ToString("0.00")
                ' The comparison is strict, so a value equal to its reference turns the cell red.
                ' SelectionBackColor is set too, so a selected cell keeps its colour.
                If cert.EPHnd < cert.EPHndRif Then
                    .Cells(0).Style.BackColor = Color.Green
                    .Cells(0).Style.SelectionBackColor = Color.Green
                Else
                    .Cells(0).Style.BackColor = Color.Red
                    .Cells(0).Style.SelectionBackColor = Color.Red
                End If
                .Cells(0).Style.ForeColor = Color.White
            End With
            With .Rows(1)
                .Cells(0).Value = cert.EPCnd.ToString("0.00")
                .Cells(1).Value = cert.EPCren.ToString("0.00")
                .Cells(2).Value = cert.EPCnren.ToString("0.00")

                prog_y_ren(1) = cert.EPCren.ToString("0.00")
                prog_y_nren(1) = cert.EPCnren.ToString("0.00")
                .Cells(3).Value = cert.EPC.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRC).ToString("0.00")
                If cert.EPCnd < cert.EPCndRif Then
                    .Cells(0).Style.BackColor = Color.Green
                    .Cells(0).Style.SelectionBackColor = Color.Green
                Else
                    .Cells(0).Style.BackColor = Color.Red
                    .Cells(0).Style.SelectionBackColor = Color.Red
                End If
                .Cells(0).Style.ForeColor = Color.White
            End With
            With .Rows(2)
                .Cells(1).Value = cert.EPWren.ToString("0.00")
                .Cells(2).Value = cert.EPWnren.ToString("0.00")

                prog_y_ren(2) = cert.EPWren.ToString("0.00")
                prog_y_nren(2) = cert.EPWnren.ToString("0.00")
                .Cells(3).Value = cert.EPW.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRW).ToString("0.00")
            End With
            With .Rows(3)
                .Cells(1).Value = cert.EPVren.ToString("0.00")
                .Cells(2).Value = cert.EPVnren.ToString("0.00")

                prog_y_ren(3) = cert.EPVren.ToString("0.00")
                prog_y_nren(3) = cert.EPVnren.ToString("0.00")
                .Cells(3).Value = cert.EPV.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRV).ToString("0.00")
            End With
            With .Rows(4)
                .Cells(1).Value = cert.EPLren.ToString("0.00")
                .Cells(2).Value = cert.EPLnren.ToString("0.00")

                prog_y_ren(4) = cert.EPLren.ToString("0.00")
                prog_y_nren(4) = cert.EPLnren.ToString("0.00")
                .Cells(3).Value = cert.EPL.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRL).ToString("0.00")
            End With
            With .Rows(5)
                .Cells(1).Value = cert.EPTren.ToString("0.00")
                .Cells(2).Value = cert.EPTnren.ToString("0.00")

                prog_y_ren(5) = cert.EPTren.ToString("0.00")
                prog_y_nren(5) = cert.EPTnren.ToString("0.00")
                .Cells(3).Value = cert.EPT.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRT).ToString("0.00")
            End With
            With .Rows(6)
                .Cells(1).Value = cert.EPren.ToString("0.00")
                .Cells(2).Value = cert.EPnren.ToString("0.00")

                prog_y_ren(6) = cert.EPren.ToString("0.00")
                prog_y_nren(6) = cert.EPnren.ToString("0.00")
                ' Only the global row raises x_max. It uses the unformatted sum, which is the
                ' length of the stacked GL bar; for example, EPren 20 and EPnren 95 give 115.
                If cert.EPren + cert.EPnren > x_max Then
                    x_max = cert.EPren + cert.EPnren
                End If

                .Cells(3).Value = cert.EPtot.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRtot).ToString("0.00")
                ' Green only when the project total is below the reference total.
                If cert.EPtot < cert.EPtotRif Then
                    .Cells(3).Style.BackColor = Color.Green
                    .Cells(3).Style.SelectionBackColor = Color.Green
                Else
                    .Cells(3).Style.BackColor = Color.Red
                    .Cells(3).Style.SelectionBackColor = Color.Red
                End If
                .Cells(3).Style.ForeColor = Color.White
            End With
        End With
    End Sub

    ''' <summary>
    ''' Same layout as CaricaProg, but for grdEPrif and the rif_y arrays. Its colours still compare
    ''' the project values against the reference ones, so the H, C and GL verdict cells always match
    ''' those of grdEp.
    ''' </summary>
    Private Sub CaricaRif()
        With grdEPrif
            With .Rows(0)
                .Cells(0).Value = cert.EPHndRif.ToString("0.00")
                .Cells(1).Value = cert.EPHrenRif.ToString("0.00")
                .Cells(2).Value = cert.EPHnrenRif.ToString("0.00")

                rif_y_ren(0) = cert.EPHrenRif.ToString("0.00")
                rif_y_nren(0) = cert.EPHnrenRif.ToString("0.00")
                .Cells(3).Value = cert.EPHrif.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRHrif).ToString("0.00")
                If cert.EPHnd < cert.EPHndRif Then
                    .Cells(0).Style.BackColor = Color.Green
                    .Cells(0).Style.SelectionBackColor = Color.Green
                Else
                    .Cells(0).Style.BackColor = Color.Red
                    .Cells(0).Style.SelectionBackColor = Color.Red
                End If
                .Cells(0).Style.ForeColor = Color.White
            End With
            With .Rows(1)
                .Cells(0).Value = cert.EPCndRif.ToString("0.00")
                .Cells(1).Value = cert.EPCrenRif.ToString("0.00")
                .Cells(2).Value = cert.EPCnrenRif.ToString("0.00")

                rif_y_ren(1) = cert.EPCrenRif.ToString("0.00")
                rif_y_nren(1) = cert.EPCnrenRif.ToString("0.00")
                .Cells(3).Value = cert.EPCrif.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRCrif).ToString("0.00")
                If cert.EPCnd < cert.EPCndRif Then
                    .Cells(0).Style.BackColor = Color.Green
                    .Cells(0).Style.SelectionBackColor = Color.Green
                Else
                    .Cells(0).Style.BackColor = Color.Red
                    .Cells(0).Style.SelectionBackColor = Color.Red
                End If
                .Cells(0).Style.ForeColor = Color.White
            End With
            With .Rows(2)
                .Cells(1).Value = cert.EPWrenRif.ToString("0.00")
                .Cells(2).Value = cert.EPWnrenRif.ToString("0.00")

                rif_y_ren(2) = cert.EPWrenRif.ToString("0.00")
                rif_y_nren(2) = cert.EPWnrenRif.ToString("0.00")
                .Cells(3).Value = cert.EPWrif.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRWrif).ToString("0.00")
            End With
            With .Rows(3)
                .Cells(1).Value = cert.EPVrenRif.ToString("0.00")
                .Cells(2).Value = cert.EPVnrenRif.ToString("0.00")

                rif_y_ren(3) = cert.EPVrenRif.ToString("0.00")
                rif_y_nren(3) = cert.EPVnrenRif.ToString("0.00")
                .Cells(3).Value = cert.EPVrif.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRVrif).ToString("0.00")
            End With
            With .Rows(4)
                .Cells(1).Value = cert.EPLrenRif.ToString("0.00")
                .Cells(2).Value = cert.EPLnrenRif.ToString("0.00")

                rif_y_ren(4) = cert.EPLrenRif.ToString("0.00")
                rif_y_nren(4) = cert.EPLnrenRif.ToString("0.00")
                .Cells(3).Value = cert.EPLrif.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRLrif).ToString("0.00")
            End With
            With .Rows(5)
                .Cells(1).Value = cert.EPTrenRif.ToString("0.00")
                .Cells(2).Value = cert.EPTnrenRif.ToString("0.00")

                rif_y_ren(5) = cert.EPTrenRif.ToString("0.00")
                rif_y_nren(5) = cert.EPTnrenRif.ToString("0.00")
                .Cells(3).Value = cert.EPTrif.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRTrif).ToString("0.00")
            End With
            With .Rows(6)
                .Cells(1).Value = cert.EPrenRif.ToString("0.00")
                .Cells(2).Value = cert.EPnrenRif.ToString("0.00")

                rif_y_ren(6) = cert.EPrenRif.ToString("0.00")
                rif_y_nren(6) = cert.EPnrenRif.ToString("0.00")
                ' Raises x_max only if the reference global bar is longer than the one already
                ' recorded.
                If cert.EPrenRif + cert.EPnrenRif > x_max Then
                    x_max = cert.EPrenRif + cert.EPnrenRif
                End If
                .Cells(3).Value = cert.EPtotRif.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRrif).ToString("0.00")
                If cert.EPtot < cert.EPtotRif Then
                    .Cells(3).Style.BackColor = Color.Green
                    .Cells(3).Style.SelectionBackColor = Color.Green
                Else
                    .Cells(3).Style.BackColor = Color.Red
                    .Cells(3).Style.SelectionBackColor = Color.Red
                End If
                .Cells(3).Style.ForeColor = Color.White
            End With
        End With
    End Sub
    ''' <summary>
    ''' Same layout again, for grdEPclass and the clas_y arrays, with no colouring. Only its GL row
    ''' can raise x_max.
    ''' </summary>
    Private Sub CaricaClass()
        With grdEPclass
            With .Rows(0)
                .Cells(0).Value = cert.EPHndClass.ToString("0.00")
                .Cells(1).Value = cert.EPHrenClass.ToString("0.00")
                .Cells(2).Value = cert.EPHnrenClass.ToString("0.00")

                clas_y_ren(0) = cert.EPHrenClass.ToString("0.00")
                clas_y_nren(0) = cert.EPHnrenClass.ToString("0.00")
                .Cells(3).Value = cert.EPHclass.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRHclass).ToString("0.00")
            End With
            With .Rows(1)
                .Cells(0).Value = cert.EPCndClass.ToString("0.00")
                .Cells(1).Value = cert.EPCrenClass.ToString("0.00")
                .Cells(2).Value = cert.EPCnrenClass.ToString("0.00")

                clas_y_ren(1) = cert.EPCrenClass.ToString("0.00")
                clas_y_nren(1) = cert.EPCnrenClass.ToString("0.00")
                .Cells(3).Value = cert.EPCclass.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRCclass).ToString("0.00")
            End With
            With .Rows(2)
                .Cells(1).Value = cert.EPWrenClass.ToString("0.00")
                .Cells(2).Value = cert.EPWnrenClass.ToString("0.00")

                clas_y_ren(2) = cert.EPWrenClass.ToString("0.00")
                clas_y_nren(2) = cert.EPWnrenClass.ToString("0.00")
                .Cells(3).Value = cert.EPWclass.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRWclass).ToString("0.00")
            End With
            With .Rows(3)
                .Cells(1).Value = cert.EPVrenClass.ToString("0.00")
                .Cells(2).Value = cert.EPVnrenClass.ToString("0.00")

                clas_y_ren(3) = cert.EPVrenClass.ToString("0.00")
                clas_y_nren(3) = cert.EPVnrenClass.ToString("0.00")
                .Cells(3).Value = cert.EPVclass.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRVclass).ToString("0.00")
            End With
            With .Rows(4)
                .Cells(1).Value = cert.EPLrenClass.ToString("0.00")
                .Cells(2).Value = cert.EPLnrenClass.ToString("0.00")

                clas_y_ren(4) = cert.EPLrenClass.ToString("0.00")
                clas_y_nren(4) = cert.EPLnrenClass.ToString("0.00")
                .Cells(3).Value = cert.EPLclass.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRLclass).ToString("0.00")
            End With
            With .Rows(5)
                .Cells(1).Value = cert.EPTrenClass.ToString("0.00")
                .Cells(2).Value = cert.EPTnrenClass.ToString("0.00")

                clas_y_ren(5) = cert.EPTrenClass.ToString("0.00")
                clas_y_nren(5) = cert.EPTnrenClass.ToString("0.00")
                .Cells(3).Value = cert.EPTclass.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRTclass).ToString("0.00")
            End With
            With .Rows(6)
                .Cells(1).Value = cert.EPrenClass.ToString("0.00")
                .Cells(2).Value = cert.EPnrenClass.ToString("0.00")

                clas_y_ren(6) = cert.EPrenClass.ToString("0.00")
                clas_y_nren(6) = cert.EPnrenClass.ToString("0.00")
                If cert.EPrenClass + cert.EPnrenClass > x_max Then
                    x_max = cert.EPrenClass + cert.EPnrenClass
                End If
                .Cells(3).Value = cert.EPtotClass.ToString("0.00")
                .Cells(4).Value = (100 * cert.QRclass).ToString("0.00")
            End With
        End With
    End Sub

    ''' <summary>
    ''' Fills only columns 0 and 2 of the four-row GrdEP199. Column 0 shows the classification nd
    ''' values for H and C. Each non-renewable value also goes to qr_y_nren at the row's index,
    ''' matching x_199, while the chart's renewable series keeps the zeros of qr_y_ren.
    ''' </summary>
    Private Sub Carica199()
        With GrdEP199
            With .Rows(0)
                .Cells(0).Value = cert.EPHndClass.ToString("0.00")
                .Cells(2).Value = cert.EPHnren199.ToString("0.00")

                qr_y_nren(0) = cert.EPHnren199.ToString("0.00")
            End With
            With .Rows(1)
                .Cells(0).Value = cert.EPCndClass.ToString("0.00")
                .Cells(2).Value = cert.EPCnren199.ToString("0.00")

                qr_y_nren(1) = cert.EPCnren199.ToString("0.00")
            End With
            With .Rows(2)
                .Cells(2).Value = cert.EPWnren199.ToString("0.00")

                qr_y_nren(2) = cert.EPWnren199.ToString("0.00")
            End With
            With .Rows(3)
                .Cells(2).Value = cert.EPnren199.ToString("0.00")

                qr_y_nren(3) = cert.EPnren199.ToString("0.00")
                ' In this panel the global bar is the non-renewable value alone, since its
                ' renewable part is always zero.
                If cert.EPnren199 > x_max Then
                    x_max = cert.EPnren199
                End If
            End With
        End With
    End Sub
    ''' <summary>
    ''' Order matters: x_max must be zeroed first, and all four loaders must run before the charts,
    ''' because they fill the y arrays and x_max that the charts read. For example, global bars of
    ''' 115, 100, 108 and 90 leave x_max at 115, and all four Y axes end there.
    ''' </summary>
    Private Sub Carica()
        x_max = 0

        CaricaProg()
        CaricaRif()
        CaricaClass()
        Carica199()

        ' * * * * * * CHART
        Try

            CreateIndiciGraph(chProg, x, prog_y_ren, prog_y_nren, palette)
            CreateIndiciGraph(chRif, x, rif_y_ren, rif_y_nren, palette)
            CreateIndiciGraph(chClas, x, clas_y_ren, clas_y_nren, palette)
            CreateIndiciGraph(Ch199, x_199, qr_y_ren, qr_y_nren, palette)

            ' The shared maximum is applied after each chart is rebuilt, because CreateIndiciGraph
            ' leaves the axis maximum untouched.
            chProg.ChartAreas(0).AxisY.Maximum = x_max


            chRif.ChartAreas(0).AxisY.Maximum = x_max


            chClas.ChartAreas(0).AxisY.Maximum = x_max


            Ch199.ChartAreas(0).AxisY.Maximum = x_max

        Catch ex As Exception
            ' Any error while drawing the charts is shown in a message box, and the grids filled
            ' above stay as they are.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds a chart as two stacked bar series, EPren then EPnren. At each label the
    ''' non-renewable bar continues where the renewable one ends, so the bar length is their sum.
    ''' The length of x sets the number of points, so y_ren and y_nren need at least that many
    ''' elements. Values arrive as text and pass through VirgPunto before SetValueXY.
    ''' </summary>
    Public Sub CreateIndiciGraph(ByVal chart As DataVisualization.Charting.Chart, ByVal x() As String, ByVal y_ren() As String, ByVal y_nren() As String, ByVal palette() As Color)

        chart.PaletteCustomColors = palette

        ' Clearing first keeps repeated calls from piling up series. The code below addresses the
        ' two new series by index 0 and 1.
        chart.Series.Clear()

        chart.Series.Add("EPren")

        With chart.Series(0)
            .ChartType = DataVisualization.Charting.SeriesChartType.StackedBar
        End With

        chart.Series.Add("EPnren")

        With chart.Series(1)
            .ChartType = DataVisualization.Charting.SeriesChartType.StackedBar
        End With

        chart.Series(0).IsValueShownAsLabel = True
        chart.Series(1).IsValueShownAsLabel = True
        ' le seguenti istruzioni devono seguire la definizione della "series" in quanto senza series non è possibile accedere al suo "chartarea" ecc.
        ' infatti nella versione originale (Cartesian chart) l'ordine era questo
        With chart.ChartAreas(0)
            .AxisX.IsLabelAutoFit = False
            ' In a bar chart the X axis is vertical, so reversing it puts the first label, H, at
            ' the top, in the same order as the grid rows.
            .AxisX.IsReversed = True
            .AxisY.IsLabelAutoFit = False
            .AxisX.MajorGrid.Enabled = False
            .AxisY.MajorGrid.Enabled = False
        End With

        Dim i As Integer
        For i = 0 To x.Length - 1
            Dim dp As New DataVisualization.Charting.DataPoint
            dp.SetValueXY(x(i), VirgPunto(y_ren(i)))
            chart.Series(0).Points.Add(dp)
        Next

        For i = 0 To x.Length - 1
            Dim dp As New DataVisualization.Charting.DataPoint
            dp.SetValueXY(x(i), VirgPunto(y_nren(i)))
            chart.Series(1).Points.Add(dp)
        Next

        'now, let's apply the data manipulator.
        chart.DataManipulator.FilterSetEmptyPoints = True
        ' Points equal to 0 match the filter and, with FilterSetEmptyPoints, are marked empty
        ' rather than removed. A zero segment thus draws no bar and no label. In Ch199 this
        ' empties the whole EPren series.
        chart.DataManipulator.FilterMatchedPoints = True
        For Each serie As DataVisualization.Charting.Series In chart.Series
            chart.DataManipulator.Filter(DataVisualization.Charting.CompareMethod.EqualTo, 0, serie)
        Next
    End Sub

    ''' <summary>
    ''' Creates the fixed rows of the four grids once. The loaders write to rows by index, so these
    ''' counts (7, 7, 7 and 4) and the row order must stay in step with x, x_199 and the y arrays.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        Prog.ColForm(Me)

        MdiParent = FrmMainLeto
        Size = FrmMainLeto.MisuraInt
        ' Pannello indici progetto
        With grdEp
            .Rows.Add(7)
            .Rows(0).HeaderCell.Value = "H - Riscaldamento"
            .Rows(1).HeaderCell.Value = "C - Raffrescamento"
            .Rows(2).HeaderCell.Value = "W - Acqua calda sanitaria"
            .Rows(3).HeaderCell.Value = "V - Ventilazione"
            .Rows(4).HeaderCell.Value = "L - Illuminazione"
            .Rows(5).HeaderCell.Value = "T - Trasporto"
            .Rows(6).HeaderCell.Value = "GL - GLOBALE"
            ' Shades the GL row. The green or red that the loaders set on its total cell is a cell
            ' style, so it takes precedence over this row default.
            .Rows(6).DefaultCellStyle.BackColor = Color.LightGray
            .TopLeftHeaderCell.Value = "Edificio di progetto"
        End With

        ' Pannello indici riferimento
        With grdEPrif
            .Rows.Add(7)
            .Rows(0).HeaderCell.Value = "H - Riscaldamento"
            .Rows(1).HeaderCell.Value = "C - Raffrescamento"
            .Rows(2).HeaderCell.Value = "W - Acqua calda sanitaria"
            .Rows(3).HeaderCell.Value = "V - Ventilazione"
            .Rows(4).HeaderCell.Value = "L - Illuminazione"
            .Rows(5).HeaderCell.Value = "T - Trasporto"
            .Rows(6).HeaderCell.Value = "GL - GLOBALE"
            .Rows(6).DefaultCellStyle.BackColor = Color.LightGray
            .TopLeftHeaderCell.Value = "Edificio di riferimento"
        End With

        With grdEPclass
            .Rows.Add(7)
            .Rows(0).HeaderCell.Value = "H - Riscaldamento"
            .Rows(1).HeaderCell.Value = "C - Raffrescamento"
            .Rows(2).HeaderCell.Value = "W - Acqua calda sanitaria"
            .Rows(3).HeaderCell.Value = "V - Ventilazione"
            .Rows(4).HeaderCell.Value = "L - Illuminazione"
            .Rows(5).HeaderCell.Value = "T - Trasporto"
            .Rows(6).HeaderCell.Value = "GL - GLOBALE"
            .Rows(6).DefaultCellStyle.BackColor = Color.LightGray
            .TopLeftHeaderCell.Value = "Edificio per la classificazione"
        End With

        With GrdEP199
            .Rows.Add(4)
            .Rows(0).HeaderCell.Value = "H - Riscaldamento"
            .Rows(1).HeaderCell.Value = "C - Raffrescamento"
            .Rows(2).HeaderCell.Value = "W - Acqua calda sanitaria"
            .Rows(3).HeaderCell.Value = "GL - GLOBALE"
            .Rows(3).DefaultCellStyle.BackColor = Color.LightGray
            .TopLeftHeaderCell.Value = "Edificio deroga quota rinnovabile"
        End With

        ' The print handler is attached here, once, when the form is constructed, rather than
        ' through a Handles clause.
        AddHandler btnStampa.Click, AddressOf BtnStampa_Click
    End Sub

    ''' <summary>
    ''' Opens a new report window on every click, built from the cert currently held.
    ''' </summary>
    Private Sub BtnStampa_Click(sender As Object, e As EventArgs)
        Dim f As New FrmRtfRep
        f.Mostra(CreaStampaIndici(cert))
        f.Show()
    End Sub

    ''' <summary>
    ''' Opens FrmZone, then rebuilds the combo list and idUI as Activated does. It does not reselect
    ''' an entry or recalculate, so Carica redraws from the cert already held.
    ''' </summary>
    Private Sub BtnCert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCert.Click

        FrmZone.Show()

        With cboCertif.Items
            .Clear()
            .Add("Intero edificio")
        End With
        idUI = New List(Of Integer) From {0}

        Dim i As Integer
        For i = 0 To Prog.edif.UnitImm.Count - 1
            If Prog.edif.UnitImm(i).indZone.Count > 0 Then ' aggiunto per non mostrare le unità immobiliari senza zone, che quindi non fanno parte dell'edificio
                idUI.Add(i + 1)
                If Prog.edif.UnitImm(i).Descr = "" Then
                    cboCertif.Items.Add("Certificato " & (i + 1).ToString)
                Else
                    cboCertif.Items.Add(Prog.edif.UnitImm(i).Descr)
                End If
            End If
        Next

        Carica()

    End Sub

    Private Sub CboCertif_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCertif.SelectedIndexChanged
        ' Skips the work when no entry is selected, as happens once the list has been cleared.
        If cboCertif.SelectedIndex >= 0 Then
            ' Remembered so that Activated can restore the same entry after rebuilding the list.
            IDcert = idUI(cboCertif.SelectedIndex)
            If IDcert > 0 Then
                ' Item 0 is the whole building; the others give the unit's number, counted from 1,
                ' shifted down by one to address UnitImm.
                cert = Prog.edif.UnitImm(IDcert - 1)
            Else
                cert = Prog.edif.certEdif
                ' Overwrites the building certificate's own description with the label of combo
                ' entry 0.
                cert.Descr = "Intero edificio"
            End If
            ' Recalculates the chosen certificate before Carica reads its values.
            cert.Calcola()
            Carica()
        End If
    End Sub

End Class
