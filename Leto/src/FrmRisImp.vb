' Each time the form is activated, it reruns Prog.edif.Calcola until EPtot settles, then refills
' four combo boxes from the plant and Fotovolt collections and calls the Scrivi routines to write
' the results. The combo boxes are rebuilt from scratch on every activation, so their contents
' always match the current model. CreateImpiantiGraph is a separate helper that turns parallel
' string arrays into a two-series chart labelled Prog and Rif.
Imports System.Data.SQLite
Imports torvemex.base
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing

Partial Public Class FrmRisImp
    Inherits System.Windows.Forms.Form

    Friend WithEvents CboRisc As System.Windows.Forms.ComboBox
    Friend WithEvents CboRaffr As System.Windows.Forms.ComboBox
    Friend WithEvents CboAcs As System.Windows.Forms.ComboBox
    Friend WithEvents CboElettr As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn74 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Calcola runs again on every activation, so edits made on other forms show up when the user
    ''' returns here.
    ''' </summary>
    Private Sub FrmRisImp_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        Dim EPold, errore_last As Double
        EPold = Prog.edif.EPtot
        ' Starting the error at 1 forces at least one Calcola call. The loop stops once two
        ' consecutive EPtot values differ by less than 0.0001. For example, 100.0 to 100.5 gives a
        ' difference of 0.5 and the loop continues; 100.5 to 100.50005 gives 0.00005 and the loop
        ' ends.
        errore_last = 1
        While errore_last > 0.0001
            Call Prog.edif.Calcola()
            errore_last = Math.Abs(Prog.edif.EPtot - EPold)
            EPold = Prog.edif.EPtot
        End While

        With Me.CboRisc
            ' Items are cleared first because this handler runs on every activation and would
            ' otherwise append duplicates.
            .Items.Clear()
            ' A selector is shown only when there are at least two plants. Item 0 is the aggregate
            ' entry, and item k is the k-th plant in enumeration order. With zero or one plant the
            ' box stays hidden and empty.
            If Prog.edif.impRisc.Count > 1 Then
                .Items.Add("Tutti gli impianti")
                For Each imp As ClsImpianto In Prog.edif.impRisc
                    .Items.Add(imp.descr)
                Next
                .SelectedIndex = 0
                .Visible = True
            Else
                .Visible = False
            End If
            ' Totals are written whether or not the combo box is visible, so the form still shows
            ' data for a single plant.
            Call Me.ScriviImp(0, Prog.edif.impRiscTot)
        End With

        With Me.CboRaffr
            .Items.Clear()
            ' Same layout as the combo box above, applied to the impRaffr collection.
            If Prog.edif.impRaffr.Count > 1 Then
                .Items.Add("Tutti gli impianti")
                For Each imp As ClsImpianto In Prog.edif.impRaffr
                    .Items.Add(imp.descr)
                Next
                .SelectedIndex = 0
                .Visible = True
            Else
                .Visible = False
            End If
            Call Me.ScriviImp(3, Prog.edif.impRaffrTot)
        End With

        With Me.CboAcs
            .Items.Clear()
            ' Same layout again, applied to the impAcs collection.
            If Prog.edif.impAcs.Count > 1 Then
                .Items.Add("Tutti gli impianti")
                For Each imp As ClsImpianto In Prog.edif.impAcs
                    .Items.Add(imp.descr)
                Next
                .SelectedIndex = 0
                .Visible = True
            Else
                .Visible = False
            End If
            Call Me.ScriviImp(1, Prog.edif.impAcsTot)
        End With

        Call Me.ScriviVent()
        Call Me.ScriviIll()
        Call Me.ScriviTrasp()

        With Me.CboElettr
            .Items.Clear()
            ' The global entry is always added, so this box never ends up empty. With N Fotovolt
            ' entries it holds N + 2 items: the global entry, each description, and the
            ' uncovered-demand entry last. With none, the box keeps its one item and is hidden.
            .Items.Add("Bilancio globale energia elettrica")
            If Prog.edif.Fotovolt.Count > 0 Then
                For Each fv As ClsFotovolt In Prog.edif.Fotovolt
                    .Items.Add(fv.descr)
                Next
                'aggiungi anche voce fabbisogno elettrico non coperto
                .Items.Add("Fabbisogni elettrici non coperti da fotovoltaico")
                .SelectedIndex = 0
                .Visible = True
            Else
                .Visible = False
            End If
            ' Index 0, the global entry, is always written, matching the initial selection.
            Call Me.ScriviElettr(0)

        End With


    End Sub

    ''' <summary>
    ''' Builds one Prog and one Rif data point per element of x, taking y_prog(i) and y_rif(i) as
    ''' the values for label x(i). Both y arrays must have at least x.Length elements, or an
    ''' IndexOutOfRangeException is raised. Any existing series and chart areas are discarded.
    ''' </summary>
    Public Sub CreateImpiantiGraph(ByVal chart As Chart, ByVal x() As String, ByVal y_prog() As String, ByVal y_rif() As String)

        ' The two custom colours are assigned to the series in the order they are added: the first
        ' to Prog, the second to Rif.
        Dim colors(1) As Color
        colors(0) = Color.FromArgb(166, 166, 166)
        colors(1) = Color.FromArgb(228, 108, 11)
        chart.PaletteCustomColors = colors

        Dim serieProg, serieRif As DataVisualization.Charting.Series
        ' Clearing first guarantees the new series sit at indexes 0 and 1, which the Item calls
        ' depend on.
        chart.Series.Clear()
        chart.Series.Add("Prog")
        serieProg = chart.Series.Item(0)
        chart.Series.Add("Rif")
        serieRif = chart.Series.Item(1)
        serieProg.IsValueShownAsLabel = True
        serieRif.IsValueShownAsLabel = True


        chart.ChartAreas.Clear()
        chart.ChartAreas.Add("ImpiantiChartArea")

        Dim area As ChartArea = chart.ChartAreas(0)
        area.AxisX.IsLabelAutoFit = True
        ' An interval of 1 keeps a label under every category instead of letting the axis skip
        ' some.
        area.AxisX.Interval = 1
        area.AxisY.IsLabelAutoFit = True
        area.AxisX.MajorGrid.Enabled = False
        area.AxisY.MajorGrid.Enabled = False

        For i As Integer = 0 To x.Length - 1
            Dim newpt As New DataPoint
            ' The y value comes from a string passed through ZenvozoUtil.VirgPunto. The x value is
            ' a string, so points are placed by position and labelled with x(i).
            newpt.SetValueXY(x(i), ZenvozoUtil.VirgPunto(y_prog(i)))
            serieProg.Points.Add(newpt)
        Next

        For i As Integer = 0 To x.Length - 1
            Dim newpt As New DataPoint
            newpt.SetValueXY(x(i), ZenvozoUtil.VirgPunto(y_rif(i)))
            serieRif.Points.Add(newpt)
        Next
    End Sub
End Class
