' Shows the design heating load of the project's building in one of three views picked by the
' radio buttons: one GrdZone row per heated zone, one per unit in UnitImm, or a single row for the
' whole building. Two fields carry state between handlers: TipoCalc holds the view and IDcalc the
' 1-based item picked in the grid, with 0 meaning none. Activating the form, changing the view or
' typing a new Tprog recomputes the loads through Prog.edif and refills GrdZone. A click on a
' row's Dettagli or Grafico cell then fills the breakdown grids or the chart for that row. The
' export button writes all three views to an Excel workbook through ClosedXML.
Imports torvemex.base
Imports System.Windows.Forms.DataVisualization.Charting
Imports torvemex.base.ZenvozoUtil
Imports ClosedXML.Excel

Public Class FrmCarico
    ''' <summary>
    ''' View selector, read from the checked radio button's Tag: 2 is the whole building, 1 the
    ''' units, and any other value the heated zones. DisegnaPhi and TxtTprog_KeyUp branch on it,
    ''' with 0 standing for the zone view.
    ''' </summary>
    Private TipoCalc As Byte
    ''' <summary>
    ''' 1-based number of the selected zone or unit, so every use subtracts 1 to index zoneH,
    ''' CarichiZo or UnitImm. 0 means nothing is selected, and the whole-building row also yields 0.
    ''' It is set from the clicked row's header cell and reset whenever a view is rebuilt.
    ''' </summary>
    Private IDcalc As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Inizializza(Me)
        ' Each detail grid gets exactly one row here, because CaricaPhiV, CaricaPhiHU and
        ' CaricaPhiGain overwrite Rows(0) on every call and never add rows themselves.
        GrdPhiV.Rows.Add()
        GrdPhiHU.Rows.Add()
        GrdPhiGain.Rows.Add()
        ' The row order is fixed and CaricaPhi relies on it: 0 transmission, 1 ventilation, 2
        ' intermittence, 3 internal gains, 4 the design load.
        GrdPhi.Rows.Add(5)
        GrdPhi.Rows(0).Cells(0).Value = "Carichi per trasmissione"
        GrdPhi.Rows(1).Cells(0).Value = "Carichi per ventilazione"
        GrdPhi.Rows(2).Cells(0).Value = "Carichi per intermittenza"
        GrdPhi.Rows(3).Cells(0).Value = "Apporti interni"
        GrdPhi.Rows(4).Cells(0).Value = "Carico di progetto"
        ' The design-load row is drawn in bold as the total of the table.
        Dim fnt As New Font(GrdPhi.DefaultCellStyle.Font,
                                FontStyle.Bold)
        GrdPhi.Rows(4).DefaultCellStyle.Font = fnt
    End Sub

    ''' <summary>
    ''' Shared handler for all three radio buttons. FrmCarico_Activated and TxtTprog_KeyUp also call
    ''' it directly to rebuild the current view. CheckedChanged fires on both the button being
    ''' cleared and the one being set, and the Checked test lets only the newly set button do the
    ''' work, so each switch rebuilds once.
    ''' </summary>
    Private Sub RbtCarico_CheckedChanged(sender As Object, e As EventArgs) Handles RbtCaricoEdif.CheckedChanged, RbtCaricoBE.CheckedChanged, RbtCaricoZona.CheckedChanged
        Dim RbtCarico As RadioButton
        RbtCarico = CType(sender, RadioButton)
        If RbtCarico.Checked Then
            ' Detail panels and the chart belong to a row of the previous view, so they are hidden
            ' until a new row is clicked.
            PnlDescr.Visible = False
            ChrPhi.Visible = False
            GrdPhiT.Visible = False
            PnlPhi.Visible = False
            ' CByte throws if a button's Tag holds something that does not convert to a byte.
            TipoCalc = CByte(RbtCarico.Tag)
            If TipoCalc = 2 Then
                ' The building is a single item with no index of its own, so no selection is
                ' carried over.
                IDcalc = 0
                ' The building covers every heated zone, as in ClsEdificio.Calcola, which a project
                ' computing only the loads never runs.
                Prog.edif.certEdif.indZone.Clear()
                ' The list is cleared first so that repeated visits to this view do not append the
                ' zones again. With three heated zones the list becomes 1, 2, 3.
                Prog.edif.certEdif.indZone.AddRange(Enumerable.Range(1, Prog.edif.zoneH.Count))
                Prog.edif.CalcCaricoUI(0)
                ' The building row has no zone, no detail breakdown, no zone-to-zone or
                ' unit-to-unit transmission and no HV or ΔT column. The Grafico button is hidden
                ' too, because the chart is drawn right away below.
                GrdZone.Columns("ColZona").Visible = False
                GrdZone.Columns("ColDett").Visible = False
                GrdZone.Columns("ColGraf").Visible = False
                GrdZone.Columns("ColPhiTia").Visible = False
                GrdZone.Columns("ColPhiTiaBE").Visible = False
                GrdZone.Columns("ColHV").Visible = False
                GrdZone.Columns("ColDeltaT").Visible = False
                With GrdZone
                    .Rows.Clear()
                    ' CaricaCarUI(0) writes into grid row 0 and leaves its header empty, so a
                    ' click on this row gives IDcalc 0.
                    .Rows.Add()
                    CaricaCarUI(0)
                    .ClearSelection()
                End With
                ' With only one item to show, the building chart appears without a click.
                DisegnaPhi()
            ElseIf TipoCalc = 1 Then
                CaricaCarUI()
            Else
                ' Any Tag other than 1 or 2 lands here, in the per-zone view.
                CaricaCarZone()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills chart series 0 with one point per load component of the selected zone, the selected
    ''' unit or the building. Each legend percentage is the component over PhiT + PhiV + PhiHU, so
    ''' gains are left out of the base. In the zone and unit views, a component that is zero or
    ''' negative still gets a zero-valued point hidden from labels and legend, keeping the point
    ''' count at 10 for zones and 9 for units. The building view simply skips such components,
    ''' giving at most 8 points.
    ''' </summary>
    Private Sub DisegnaPhi()
        ' Points from an earlier click are removed, so that redrawing does not stack series on top
        ' of each other.
        ChrPhi.Series(0).Points.Clear()
        Dim DataPoint As DataPoint
        Select Case TipoCalc
            Case 0
                ' A zone must be picked first; leaving here keeps the chart hidden, as the callers
                ' hid it.
                If IDcalc = 0 Then
                    MessageBox.Show("Selezionare la zona termica")
                    Exit Sub
                Else
                    Dim Calc As ClsCarico
                    ' CarichiZo and zoneH are read with the same index, so the code takes entry k
                    ' of each as the same zone.
                    Calc = Prog.edif.CarichiZo(IDcalc - 1)
                    PnlDescr.Visible = True
                    LblDescr.Text = Prog.edif.zoneH(IDcalc - 1).Descr
                    If Calc.PhiTiePar > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiePar)
                        ' Worked example: PhiTiePar 400 with PhiT 800, PhiV 150 and PhiHU 50 gives
                        ' 100 × 400 / 1000 = 40, shown as "(40%)"; format "0" rounds to a whole
                        ' percent.
                        DataPoint.LegendText =
                            "Φ_T,ie,op (" & (100.0# * Calc.PhiTiePar /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        ' Placeholder point: value 0, with neither a label nor a legend entry, so
                        ' that the remaining points keep their position in the series.
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTieFin > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTieFin)
                        DataPoint.LegendText =
                            "Φ_T,ie,w (" & (100.0# * Calc.PhiTieFin /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTiePon > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiePon)
                        DataPoint.LegendText =
                            "Φ_T,ie,pon (" & (100.0# * Calc.PhiTiePon /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    ' Only the zone view has this point, for transmission toward other zones of
                    ' the same unit; units and the building do not chart it.
                    If Calc.PhiTia > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTia)
                        DataPoint.LegendText =
                            "Φ_T,ia (" & (100.0# * Calc.PhiTia /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTiaBE > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiaBE)
                        DataPoint.LegendText =
                            "Φ_T,iaBE (" & (100.0# * Calc.PhiTiaBE /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTiaeA > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiaeA)
                        DataPoint.LegendText =
                            "Φ_T,iae,A (" & (100.0# * Calc.PhiTiaeA /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTiaeU > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiaeU)
                        DataPoint.LegendText =
                            "Φ_T,iae,U (" & (100.0# * Calc.PhiTiaeU /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTig > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTig)
                        DataPoint.LegendText =
                            "Φ_T,ig (" & (100.0# * Calc.PhiTig /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiV > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiV)
                        DataPoint.LegendText =
                            "Φ_V (" & (100.0# * Calc.PhiV /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiHU > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiHU)
                        DataPoint.LegendText =
                            "Φ_HU (" & (100.0# * Calc.PhiHU /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If
                End If
            ' Unit view. The values come from the unit's certificate as last computed by
            ' CalcCaricoUI, which CaricaCarUI runs when it fills the grid.
            Case 1
                If IDcalc = 0 Then
                    MessageBox.Show("Selezionare l'unità immobiliare")
                    Exit Sub
                Else
                    Dim Calc As ClsCertificato
                    Calc = Prog.edif.UnitImm(IDcalc - 1)
                    PnlDescr.Visible = True
                    LblDescr.Text = Calc.Descr
                    If Calc.PhiTiePar > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiePar)
                        DataPoint.LegendText =
                            "Φ_T,ie,op (" & (100.0# * Calc.PhiTiePar /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTieFin > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTieFin)
                        DataPoint.LegendText =
                            "Φ_T,ie,w (" & (100.0# * Calc.PhiTieFin /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTiePon > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiePon)
                        DataPoint.LegendText =
                            "Φ_T,ie,pon (" & (100.0# * Calc.PhiTiePon /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTiaBE > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiaBE)
                        DataPoint.LegendText =
                            "Φ_T,iaBE (" & (100.0# * Calc.PhiTiaBE /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTiaeA > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiaeA)
                        DataPoint.LegendText =
                            "Φ_T,iae,A (" & (100.0# * Calc.PhiTiaeA /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTiaeU > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTiaeU)
                        DataPoint.LegendText =
                            "Φ_T,iae,U (" & (100.0# * Calc.PhiTiaeU /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiTig > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiTig)
                        DataPoint.LegendText =
                            "Φ_T,ig (" & (100.0# * Calc.PhiTig /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiV > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiV)
                        DataPoint.LegendText =
                            "Φ_V (" & (100.0# * Calc.PhiV /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If

                    If Calc.PhiHU > 0.0# Then
                        DataPoint = New DataPoint(0, Calc.PhiHU)
                        DataPoint.LegendText =
                            "Φ_HU (" & (100.0# * Calc.PhiHU /
                            (Calc.PhiT + Calc.PhiV + Calc.PhiHU)).ToString("0") & "%)"
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    Else
                        DataPoint = New DataPoint(0, 0.0#)
                        DataPoint.IsValueShownAsLabel = False
                        DataPoint.IsVisibleInLegend = False
                        ChrPhi.Series(0).Points.Add(DataPoint)
                    End If
                End If
            ' Building view: certEdif is always present, so no selection is needed. Components at
            ' or below zero add no point at all, and there are no points for PhiTia or PhiTiaBE.
            Case 2
                If Prog.edif.certEdif.PhiTiePar > 0.0# Then
                    DataPoint = New DataPoint(0, Prog.edif.certEdif.PhiTiePar)
                    DataPoint.LegendText =
                        "Φ_T,ie,op (" & (100.0# * Prog.edif.certEdif.PhiTiePar /
                        (Prog.edif.certEdif.PhiT + Prog.edif.certEdif.PhiV + Prog.edif.certEdif.PhiHU)).ToString("0") & "%)"
                    ChrPhi.Series(0).Points.Add(DataPoint)
                End If

                If Prog.edif.certEdif.PhiTieFin > 0.0# Then
                    DataPoint = New DataPoint(0, Prog.edif.certEdif.PhiTieFin)
                    DataPoint.LegendText =
                        "Φ_T,ie,w (" & (100.0# * Prog.edif.certEdif.PhiTieFin /
                        (Prog.edif.certEdif.PhiT + Prog.edif.certEdif.PhiV + Prog.edif.certEdif.PhiHU)).ToString("0") & "%)"
                    ChrPhi.Series(0).Points.Add(DataPoint)
                End If

                If Prog.edif.certEdif.PhiTiePon > 0.0# Then
                    DataPoint = New DataPoint(0, Prog.edif.certEdif.PhiTiePon)
                    DataPoint.LegendText =
                        "Φ_T,ie,pon (" & (100.0# * Prog.edif.certEdif.PhiTiePon /
                        (Prog.edif.certEdif.PhiT + Prog.edif.certEdif.PhiV + Prog.edif.certEdif.PhiHU)).ToString("0") & "%)"
                    ChrPhi.Series(0).Points.Add(DataPoint)
                End If

                If Prog.edif.certEdif.PhiTiaeA > 0.0# Then
                    DataPoint = New DataPoint(0, Prog.edif.certEdif.PhiTiaeA)
                    DataPoint.LegendText =
                        "Φ_T,iae,A (" & (100.0# * Prog.edif.certEdif.PhiTiaeA /
                        (Prog.edif.certEdif.PhiT + Prog.edif.certEdif.PhiV + Prog.edif.certEdif.PhiHU)).ToString("0") & "%)"
                    ChrPhi.Series(0).Points.Add(DataPoint)
                End If

                If Prog.edif.certEdif.PhiTiaeU > 0.0# Then
                    DataPoint = New DataPoint(0, Prog.edif.certEdif.PhiTiaeU)
                    DataPoint.LegendText =
                        "Φ_T,iae,U (" & (100.0# * Prog.edif.certEdif.PhiTiaeU /
                        (Prog.edif.certEdif.PhiT + Prog.edif.certEdif.PhiV + Prog.edif.certEdif.PhiHU)).ToString("0") & "%)"
                    ChrPhi.Series(0).Points.Add(DataPoint)
                End If

                If Prog.edif.certEdif.PhiTig > 0.0# Then
                    DataPoint = New DataPoint(0, Prog.edif.certEdif.PhiTig)
                    DataPoint.LegendText =
                        "Φ_T,ig (" & (100.0# * Prog.edif.certEdif.PhiTig /
                        (Prog.edif.certEdif.PhiT + Prog.edif.certEdif.PhiV + Prog.edif.certEdif.PhiHU)).ToString("0") & "%)"
                    ChrPhi.Series(0).Points.Add(DataPoint)
                End If

                If Prog.edif.certEdif.PhiV > 0.0# Then
                    DataPoint = New DataPoint(0, Prog.edif.certEdif.PhiV)
                    DataPoint.LegendText =
                        "Φ_V (" & (100.0# * Prog.edif.certEdif.PhiV /
                        (Prog.edif.certEdif.PhiT + Prog.edif.certEdif.PhiV + Prog.edif.certEdif.PhiHU)).ToString("0") & "%)"
                    ChrPhi.Series(0).Points.Add(DataPoint)
                End If

                If Prog.edif.certEdif.PhiHU > 0.0# Then
                    DataPoint = New DataPoint(0, Prog.edif.certEdif.PhiHU)
                    DataPoint.LegendText =
                        "Φ_HU (" & (100.0# * Prog.edif.certEdif.PhiHU /
                        (Prog.edif.certEdif.PhiT + Prog.edif.certEdif.PhiV + Prog.edif.certEdif.PhiHU)).ToString("0") & "%)"
                    ChrPhi.Series(0).Points.Add(DataPoint)
                End If
        End Select
        ' Also reached when the building has no positive component, in which case an empty chart
        ' is shown.
        ChrPhi.Visible = True
    End Sub

    ''' <summary>
    ''' Fills GrdZone with one row per heated zone and recomputes every zone load on the way. The
    ''' CalcBtr loop over unheated zones runs before any CalcCarico, so each zone load reads divisor
    ''' quantities that are already updated.
    ''' </summary>
    Private Sub CaricaCarZone()
        With GrdZone
            .Rows.Clear()
            ' With no heated zones the grid stays empty, and column visibility is left as the
            ' previous view set it.
            If Prog.edif.zoneH.Count = 0 Then
                Exit Sub
            Else
                ' All rows are created before the loop because CaricaCarZona writes into an
                ' existing row by its index.
                .Rows.Add(Prog.edif.zoneH.Count)
                ' These columns are hidden by the unit and building views, so they are shown again
                ' here.
                GrdZone.Columns("ColZona").Visible = True
                GrdZone.Columns("ColDett").Visible = True
                GrdZone.Columns("ColGraf").Visible = True
                GrdZone.Columns("ColPhiTia").Visible = True
                GrdZone.Columns("ColPhiTiaBE").Visible = True
                GrdZone.Columns("ColHV").Visible = True
                GrdZone.Columns("ColDeltaT").Visible = True
                'calcolo delle quantità relative ai divisori
                '(b_trx altra UI e scambi con le altre zone)
                For i As Integer = 0 To Prog.edif.zoneU.Count - 1
                    ' The loop covers zoneU, the unheated zones, and passes a 0-based index.
                    Prog.edif.CalcBtr(i)
                Next

                For i As Integer = 0 To Prog.edif.zoneH.Count - 1
                    Prog.edif.CarichiZo(i).CalcCarico()
                    ' CaricaCarZona picks the zone from IDcalc rather than from its argument, so
                    ' IDcalc is stepped here to match: row i shows zone i + 1.
                    IDcalc = i + 1
                    CaricaCarZona(i)
                Next
                ' After the refill no row is selected, so IDcalc goes back to 0 and detail or
                ' chart requests will ask for a zone.
                IDcalc = 0
                .ClearSelection()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes the loads of zone IDcalc into grid row IndRiga; the row and the zone need not share
    ''' an index. The header cell receives the zone number as text, and GrdZone_CellClick reads it
    ''' back to restore IDcalc, so the header is what links a row to its zone.
    ''' </summary>
    Private Sub CaricaCarZona(IndRiga As Integer)
        Dim Calc As ClsCarico
        Calc = Prog.edif.CarichiZo(IDcalc - 1)
        Dim Riga As DataGridViewRow
        Riga = GrdZone.Rows(IndRiga)
        Riga.HeaderCell.Value = IDcalc.ToString
        ' IDcert 0 means the zone belongs to no unit. Otherwise IDcert is a 1-based index into
        ' UnitImm.
        If Prog.edif.zoneH(IDcalc - 1).IDcert = 0 Then
            Riga.Cells("ColUI").Value = "-"
        Else
            Riga.Cells("ColUI").Value = Prog.edif.UnitImm(Prog.edif.zoneH(IDcalc - 1).IDcert - 1).Descr
        End If
        Riga.Cells("ColZona").Value = Prog.edif.zoneH(IDcalc - 1).Descr
        Riga.Cells("ColPhiTpar").Value = Calc.PhiTiePar
        Riga.Cells("ColPhiTfin").Value = Calc.PhiTieFin
        Riga.Cells("ColPhiTpon").Value = Calc.PhiTiePon
        Riga.Cells("ColPhiTie").Value = Calc.PhiTie
        Riga.Cells("ColPhiTia").Value = Calc.PhiTia
        Riga.Cells("ColPhiTiaBE").Value = Calc.PhiTiaBE
        Riga.Cells("ColPhiTiaeA").Value = Calc.PhiTiaeA
        Riga.Cells("ColPhiTiaeU").Value = Calc.PhiTiaeU
        Riga.Cells("ColPhiTig").Value = Calc.PhiTig
        Riga.Cells("ColHV").Value = Calc.HV
        Riga.Cells("ColDeltaT").Value = Calc.DeltaT
        Riga.Cells("ColPhiT").Value = Calc.PhiT
        Riga.Cells("ColPhiV").Value = Calc.PhiV
        Riga.Cells("ColPhiHU").Value = Calc.PhiHU
        Riga.Cells("ColPhiGain").Value = Calc.PhiGain
        Riga.Cells("ColPhiHL").Value = Calc.PhiHL
        Riga.Cells("ColA").Value = Prog.edif.zoneH(IDcalc - 1).AreaN
        ' The specific load in W/m² is written only for a positive area, otherwise the cell is
        ' left as it was. For example, PhiHL 3000 W over AreaN 120 m² gives 25.
        If Prog.edif.zoneH(IDcalc - 1).AreaN > 0 Then
            Riga.Cells("ColPhiSpc").Value = Calc.PhiHL / Prog.edif.zoneH(IDcalc - 1).AreaN
        End If
        ' These cells only carry the button text; GrdZone_CellClick dispatches on the column name,
        ' not on this text.
        Riga.Cells("ColDett").Value = "Dettagli"
        Riga.Cells("ColGraf").Value = "Grafico"
        Riga = Nothing
    End Sub

    ''' <summary>
    ''' Fills GrdZone with one row per unit. ColDett is hidden, so only the chart is available per
    ''' unit, while ColPhiTiaBE stays visible for transmission toward other units. The overload is
    ''' called with i + 1 because index 0 is reserved for the whole building.
    ''' </summary>
    Private Sub CaricaCarUI()
        With GrdZone
            .Rows.Clear()
            ' An empty unit list leaves the grid empty.
            If Prog.edif.UnitImm.Count <= 0 Then
                Exit Sub
            Else
                .Rows.Add(Prog.edif.UnitImm.Count)
                GrdZone.Columns("ColZona").Visible = False
                GrdZone.Columns("ColDett").Visible = False
                GrdZone.Columns("ColGraf").Visible = True
                GrdZone.Columns("ColPhiTia").Visible = False
                GrdZone.Columns("ColPhiTiaBE").Visible = True
                GrdZone.Columns("ColHV").Visible = False
                GrdZone.Columns("ColDeltaT").Visible = False
                For i As Integer = 0 To Prog.edif.UnitImm.Count - 1
                    CaricaCarUI(i + 1)
                Next
                .ClearSelection()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Index 0 addresses the building certificate and grid row 0, and gets no header. Index k ≥ 1
    ''' addresses unit k in row k − 1 with header k. CalcCaricoUI(Index) runs first so that the
    ''' certificate values written below are fresh.
    ''' </summary>
    Private Sub CaricaCarUI(Index As Integer)
        Prog.edif.CalcCaricoUI(Index)
        Dim CertUI As ClsCertificato
        If Index = 0 Then
            CertUI = Prog.edif.certEdif
        Else
            CertUI = Prog.edif.UnitImm(Index - 1)
        End If
        Dim Riga As DataGridViewRow
        If Index = 0 Then
            Riga = GrdZone.Rows(0)
        Else
            Riga = GrdZone.Rows(Index - 1)
        End If
        With Riga
            If Index = 0 Then
                .Cells("ColUI").Value = "Intero edificio"
            Else
                .HeaderCell.Value = Index.ToString
                .Cells("ColUI").Value = CertUI.Descr
            End If
            ' Certificates fill no ColPhiTia, ColHV or ColDeltaT cell; both callers hide those
            ' columns.
            .Cells("ColPhiTpar").Value = CertUI.PhiTiePar
            .Cells("ColPhiTfin").Value = CertUI.PhiTieFin
            .Cells("ColPhiTpon").Value = CertUI.PhiTiePon
            .Cells("ColPhiTie").Value = CertUI.PhiTie
            .Cells("ColPhiTiaBE").Value = CertUI.PhiTiaBE
            .Cells("ColPhiTiaeA").Value = CertUI.PhiTiaeA
            .Cells("ColPhiTiaeU").Value = CertUI.PhiTiaeU
            .Cells("ColPhiTig").Value = CertUI.PhiTig
            .Cells("ColPhiT").Value = CertUI.PhiT
            .Cells("ColPhiV").Value = CertUI.PhiV
            .Cells("ColPhiHU").Value = CertUI.PhiHU
            .Cells("ColPhiGain").Value = CertUI.PhiGain
            .Cells("ColPhiHL").Value = CertUI.PhiHL
            .Cells("ColA").Value = CertUI.AreaN
            ' Same area guard as for zones: with zero area the specific-load cell stays empty.
            If CertUI.AreaN > 0 Then
                .Cells("ColPhiSpc").Value = CertUI.PhiHL / CertUI.AreaN
            End If
            .Cells("ColGraf").Value = "Grafico"
        End With
        Riga = Nothing
    End Sub

    ''' <summary>
    ''' Detail view for the selected zone. The panels are shown, the zone load is recomputed, and
    ''' then the five breakdown grids are filled. CalcCarico must come before the fills, since every
    ''' fill reads the ClsCarico values it leaves behind.
    ''' </summary>
    Private Sub CaricaZona()
        If IDcalc = 0 Then
            MessageBox.Show("Selezionare la zona termica")
            Exit Sub
        Else
            Dim Calc As ClsCarico
            Calc = Prog.edif.CarichiZo(IDcalc - 1)
            PnlDescr.Visible = True
            GrdPhiT.Visible = True
            PnlPhi.Visible = True
            GrdPhi.Visible = True
            LblDescr.Text = Prog.edif.zoneH(IDcalc - 1).Descr
            ' The transmission grid is rebuilt from scratch; the ventilation, intermittence, gains
            ' and summary grids overwrite fixed rows.
            Calc.CalcCarico()
            CaricaPhiT()
            CaricaPhiV()
            CaricaPhiHU()
            CaricaPhiGain()
            CaricaPhi()
        End If
    End Sub

    ''' <summary>
    ''' Column 1 holds watts and column 2 the share of PhiHL. For example, PhiT 2000 with PhiHL 2800
    ''' gives 0.714. A zero PhiHL makes these Double divisions yield Infinity or NaN rather than
    ''' raise an error.
    ''' </summary>
    Private Sub CaricaPhi()
        Dim Calc As ClsCarico
        Calc = Prog.edif.CarichiZo(IDcalc - 1)
        With GrdPhi
            .Rows(0).Cells(1).Value = Calc.PhiT
            .Rows(0).Cells(2).Value = Calc.PhiT / Calc.PhiHL
            .Rows(1).Cells(1).Value = Calc.PhiV
            .Rows(1).Cells(2).Value = Calc.PhiV / Calc.PhiHL
            .Rows(2).Cells(1).Value = Calc.PhiHU
            .Rows(2).Cells(2).Value = Calc.PhiHU / Calc.PhiHL
            ' Gains lower the load, so both the value and its share are shown negative; the total
            ' row's share is fixed at 1.
            .Rows(3).Cells(1).Value = -Calc.PhiGain
            .Rows(3).Cells(2).Value = -Calc.PhiGain / Calc.PhiHL
            .Rows(4).Cells(1).Value = Calc.PhiHL
            .Rows(4).Cells(2).Value = 1
            GrdPhi.ClearSelection()
        End With
    End Sub

    ''' <summary>
    ''' Single-row gains table for the selected zone. Unlike row 3 of GrdPhi, the gains and their
    ''' share of PhiHL are shown positive here.
    ''' </summary>
    Private Sub CaricaPhiGain()
        Dim Zona As ClsZona
        Dim Calc As ClsCarico
        Zona = Prog.edif.zoneH(IDcalc - 1)
        Calc = Prog.edif.CarichiZo(IDcalc - 1)
        With GrdPhiGain
            Dim Riga As DataGridViewRow
            Riga = .Rows(0)
            Riga.Cells(0).Value = Zona.Descr
            Riga.Cells(1).Value = Calc.PhiGain
            Riga.Cells(2).Value = Calc.PhiGain / Calc.PhiHL
            Riga = Nothing
            GrdPhiGain.ClearSelection()
        End With
    End Sub

    Private Sub CaricaPhiHU()
        Dim Zona As ClsZona
        Dim Calc As ClsCarico
        Zona = Prog.edif.zoneH(IDcalc - 1)
        Calc = Prog.edif.CarichiZo(IDcalc - 1)
        With GrdPhiHU
            Dim Riga As DataGridViewRow
            Riga = .Rows(0)
            Riga.Cells(0).Value = Zona.Descr
            ' Shows 0.5 when Nsb is exactly 1.0 and 0.1 for every other value.
            Riga.Cells(1).Value = If(Calc.Nsb = 1.0#, 0.5, 0.1)
            Riga.Cells(2).Value = Calc.Thu
            Riga.Cells(3).Value = Calc.PhiSpecHu
            Riga.Cells(4).Value = Zona.AreaN
            Riga.Cells(5).Value = Calc.PhiHU
            Riga.Cells(6).Value = Calc.PhiHU / Calc.PhiHL
            Riga = Nothing
            GrdPhiHU.ClearSelection()
        End With
    End Sub

    ''' <summary>
    ''' Single-row ventilation table for the selected zone. Cell 1 is 3600 times the reference flow
    ''' over the net volume: QveRif 0.05 and VolN 300 give 0.6. A VolN of 0 gives Infinity or NaN.
    ''' </summary>
    Private Sub CaricaPhiV()
        Dim Zona As ClsZona
        Zona = Prog.edif.zoneH(IDcalc - 1)
        With GrdPhiV
            Dim Riga As DataGridViewRow
            Riga = .Rows(0)
            Riga.Cells(0).Value = Zona.Descr
            Riga.Cells(1).Value = 3600 * Zona.vent.QveRif / Zona.VolN
            Riga.Cells(2).Value = Zona.VolN
            ' A fixed text, not a number like the neighbouring cells.
            Riga.Cells(3).Value = "0.33"
            Riga.Cells(4).Value = Zona.HV
            ' The same inside-minus-design temperature difference that CaricaPhiT uses for every
            ' transmission row.
            Riga.Cells(5).Value = Zona.TintC - Prog.edif.Tprog
            Riga.Cells(6).Value = Prog.edif.CarichiZo(IDcalc - 1).PhiV
            Riga.Cells(7).Value = Prog.edif.CarichiZo(IDcalc - 1).PhiV / Prog.edif.CarichiZo(IDcalc - 1).PhiHL
            Riga = Nothing
            GrdPhiV.ClearSelection()
        End With
    End Sub

    ''' <summary>
    ''' Rewrites the GrdZone row of the selected zone. The row is found by matching the second
    ''' cell's text against the zone description, and the first match wins when descriptions repeat.
    ''' The search has no bound, so when no row matches, Rows(i) eventually throws, and an empty
    ''' cell throws on ToString.
    ''' </summary>
    Private Sub AggiornaZona()
        If IDcalc = 0 Then
            Exit Sub
        End If
        Dim Calc As ClsCarico
        Calc = Prog.edif.CarichiZo(IDcalc - 1)
        Dim i As Integer = 0
        Do Until GrdZone.Rows(i).Cells(1).Value.ToString = Prog.edif.zoneH(IDcalc - 1).Descr
            i += 1
        Loop
        CaricaCarZona(i)
        Calc = Nothing
    End Sub

    ''' <summary>
    ''' Builds the transmission breakdown of the selected zone. There is one row per element and
    ''' orientation, or per neighbour, followed by a bold total. Each block adds a row, advances
    ''' Indice and has ScriviRigaT fill that row by index, so Rows.Add and Indice += 1 must stay
    ''' paired. Phi first holds the coefficient H (U × area × b_tr) and the power is H × DeltaIn_x.
    ''' The total row shows Calc.PhiT as computed by CalcCarico, not a sum of these rows.
    ''' </summary>
    Private Sub CaricaPhiT()
        Dim Calc As ClsCarico
        If IDcalc = 0 Then
            Exit Sub
        Else
            Calc = Prog.edif.CarichiZo(IDcalc - 1)
            GrdPhiT.Rows.Clear()
            Dim Indice, Rag As Integer
            Dim DeltaIn_x, b_tr, Phi As Double

            ' Starts at −1 so that the first added row gets index 0.
            Indice = -1 'righe con i carichi

            ' For example, TintC 20 °C and Tprog −5 °C give 25 K. Every row uses this full
            ' difference, and any reduction is carried by the b_tr factor instead.
            DeltaIn_x = (Calc.zona.TintC - Prog.edif.Tprog)

            ' External walls are spread over nine orientation slots, 0 to 8, labelled by Sorient,
            ' and only slots with area get a row. For example, U 0.3 over 40 m² gives H 12 and 12
            ' × 25 = 300 W.
            For Each p As ClsPareteLeto In Calc.zona.struttEst.pareti
                For i As Integer = 0 To 8
                    If p.AreeOrient(i) > 0 Then
                        GrdPhiT.Rows.Add()
                        Indice += 1
                        Phi = p.U * p.AreeOrient(i)
                        ScriviRigaT(Indice, "H_T,ie", p.Descr, Sorient(i), p.U, p.AreeOrient(i), 1.0#, Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                    End If
                Next
            Next

            ' Nr(i) counts windows per orientation and Area is one window's area, so H is Ucorr ×
            ' count × area and the area column shows the total.
            For Each inf As ClsFinestra In Calc.zona.struttEst.finestre
                For i As Integer = 0 To 8
                    If inf.Nr(i) > 0 Then
                        GrdPhiT.Rows.Add()
                        Indice += 1
                        Phi = inf.Ucorr * inf.Nr(i) * inf.Area
                        ScriviRigaT(Indice, "H_T,ie", inf.Descr, Sorient(i), inf.Ucorr, inf.Area * inf.Nr(i), 1.0#, Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                    End If
                Next
            Next

            ' Thermal bridges put Psi in the U column and the effective length, Lungh × Perc, in
            ' the area column.
            For Each p As ClsGiunto In Calc.zona.struttEst.ponti
                For i As Integer = 0 To 8
                    If p.Lungh(i) > 0 Then
                        GrdPhiT.Rows.Add()
                        Indice += 1
                        Phi = p.Psi * p.Lungh(i) * p.Perc(i)
                        ScriviRigaT(Indice, "H_T,ie", p.Descr, Sorient(i), p.Psi, p.Lungh(i) * p.Perc(i), 1.0#, Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                    End If
                Next
            Next

            ' When BsemplTerr is 1, ground-contact elements use fixed factors: 0.45 for struttTerr
            ' walls and 0.8 for struttVesp walls. Elements with zero area are skipped.
            If Calc.zona.BsemplTerr = 1 Then
                Dim b_trx As Double
                b_trx = 0.45
                For Each p As ClsPareteLeto In Calc.zona.struttTerr.pareti
                    If p.Area > 0 Then
                        GrdPhiT.Rows.Add()
                        Indice += 1
                        Phi = p.U * p.Area * b_trx
                        ScriviRigaT(Indice, "H_T,ig", p.Descr, "terreno", p.U, p.Area, b_trx, Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                    End If
                Next
                b_trx = 0.8
                For Each p As ClsPareteLeto In Calc.zona.struttVesp.pareti
                    If p.Area > 0 Then
                        GrdPhiT.Rows.Add()
                        Indice += 1
                        Phi = p.U * p.Area * b_trx
                        ScriviRigaT(Indice, "H_T,ig", p.Descr, "terreno", p.U, p.Area, b_trx, Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                    End If
                Next
            Else
                For Each ct As ClsTerra In Calc.zona.controterra
                    ' When Bvesp is 1, H is taken directly as ct.Ls, and the b_tr shown is worked
                    ' back so that U × area × b_tr equals Ls. For example, Ls 30, U 0.5 and area
                    ' 100 give b_tr 0.6.
                    If ct.Bvesp = 1 Then
                        If ct.Pavimento.Area > 0 Then
                            GrdPhiT.Rows.Add()
                            Indice += 1
                            Dim HgT As Double
                            HgT = ct.Ls
                            b_tr = HgT / (ct.PavSosp.U * ct.Pavimento.Area)
                            ScriviRigaT(Indice, "H_T,ig", ct.PavSosp.Descr, "terreno", ct.PavSosp.U, ct.Pavimento.Area, b_tr,
                                        HgT, DeltaIn_x, HgT * DeltaIn_x, Calc.PhiHL)
                        End If
                    Else
                        ' Otherwise, Ugt spreads 1.45 × Ls over the floor and the walls in
                        ' proportion to their U·A. For example, floor 0.4 × 100 = 40 and wall 0.5
                        ' × 20 × 2 = 20 give uA 60 and, with Ls 30, Ugt 0.725. The rows then show
                        ' H 29 and 14.5, which sum to 43.5 = 1.45 × 30. A zero uA makes Ugt
                        ' Infinity or NaN.
                        Dim uA As Double
                        Dim Ugt As Double
                        uA = ct.Pavimento.U * ct.Pavimento.Area
                        For Each m As ClsElemTerra In ct.Muri
                            uA = uA + m.U * m.P * m.Z
                        Next
                        Ugt = 1.45 * ct.Ls / uA
                        If ct.Pavimento.Area > 0 Then
                            GrdPhiT.Rows.Add()
                            Indice += 1
                            Phi = ct.Pavimento.U * ct.Pavimento.Area * Ugt
                            ScriviRigaT(Indice, "H_T,ig", ct.Pavimento.Descr, "terreno", ct.Pavimento.U, ct.Pavimento.Area, Ugt,
                                        Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                        End If
                        For Each m As ClsElemTerra In ct.Muri
                            If m.P * m.Z > 0 Then
                                GrdPhiT.Rows.Add()
                                Indice += 1
                                Phi = m.U * m.P * m.Z * Ugt
                                ScriviRigaT(Indice, "H_T,ig", ct.Pavimento.Descr, "terreno", m.U, m.P * m.Z, Ugt,
                                            Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                            End If
                        Next
                    End If
                Next
            End If

            'altre zone riscaldate della stessa UI
            For i As Integer = 1 To IDcalc - 1
                ' For a lower-numbered zone of the same unit, the shared partitions are read from
                ' that zone's divInt under this zone's number. The loop over higher-numbered zones
                ' reads this zone's divInt under theirs. So each pair is looked up on its
                ' lower-numbered zone.
                If Prog.edif.zoneH(i - 1).IDcert = Calc.zona.IDcert Then
                    For Each p As ClsPareteLeto In Prog.edif.zoneH(i - 1).divInt(IDcalc).pareti
                        GrdPhiT.Rows.Add()
                        Indice += 1
                        ' For example, this zone at 20 °C, the neighbour at 18 °C and Tprog −5 °C
                        ' give 2 / 25 = 0.08. A warmer neighbour makes b_tr and the row negative,
                        ' and TintC equal to Tprog divides by zero.
                        b_tr = (Calc.zona.TintC - Prog.edif.zoneH(i - 1).TintC) / (Calc.zona.TintC - Prog.edif.Tprog)
                        Phi = p.U * p.Area * b_tr
                        ScriviRigaT(Indice, "H_T,ia", p.Descr, Prog.edif.zoneH(i - 1).Descr, p.U, p.Area, b_tr,
                                        Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                    Next
                End If
            Next
            For Rag = IDcalc + 1 To Prog.edif.zoneH.Count
                If Prog.edif.zoneH(Rag - 1).IDcert = Calc.zona.IDcert Then
                    b_tr = (Calc.zona.TintC - Prog.edif.zoneH(Rag - 1).TintC) / (Calc.zona.TintC - Prog.edif.Tprog)
                    For Each p As ClsPareteLeto In Prog.edif.zoneH(IDcalc - 1).divInt(Rag).pareti
                        GrdPhiT.Rows.Add()
                        Indice += 1
                        Phi = p.U * p.Area * b_tr
                        ScriviRigaT(Indice, "H_T,ia", p.Descr, Prog.edif.zoneH(Rag - 1).Descr, p.U, p.Area, b_tr,
                                        Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                    Next
                End If
            Next

            'locali riscaldati UI diverse dello stesso edificio
            For i As Integer = 1 To IDcalc - 1
                ' Zones of other units use the neighbour zone's own Btr as the factor instead of a
                ' temperature ratio, and are labelled H_T,iaBE.
                If Prog.edif.zoneH(i - 1).IDcert <> Calc.zona.IDcert Then
                    b_tr = Prog.edif.zoneH(i - 1).Btr
                    For Each p As ClsPareteLeto In Prog.edif.zoneH(i - 1).divInt(IDcalc).pareti
                        GrdPhiT.Rows.Add()
                        Indice += 1
                        Phi = p.U * p.Area * b_tr
                        ScriviRigaT(Indice, "H_T,iaBE", p.Descr, Prog.edif.zoneH(i - 1).Descr, p.U, p.Area, b_tr,
                                        Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                    Next
                End If
            Next
            For Rag = IDcalc + 1 To Prog.edif.zoneH.Count
                If Prog.edif.zoneH(Rag - 1).IDcert <> Calc.zona.IDcert Then
                    b_tr = Prog.edif.zoneH(Rag - 1).Btr
                    For Each p As ClsPareteLeto In Calc.zona.divInt(Rag).pareti
                        GrdPhiT.Rows.Add()
                        Indice += 1
                        Phi = p.U * p.Area * b_tr
                        ScriviRigaT(Indice, "H_T,iaBE", p.Descr, Prog.edif.zoneH(Rag - 1).Descr, p.U, p.Area, b_tr,
                                        Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                    Next
                End If
            Next

            'altri edifici
            b_tr = (Calc.zona.TintC - Math.Max(Prog.Clima.Tme, 5.0#)) / (Calc.zona.TintC - Prog.edif.Tprog)

            ' Key 0 of divInt holds partitions toward other buildings. Their temperature is taken
            ' as the climate's Tme but never below 5 °C: with Tme 3, TintC 20 and Tprog −5, b_tr
            ' is (20 − 5) / 25 = 0.6.
            For Each p As ClsPareteLeto In Calc.zona.divInt(0).pareti
                GrdPhiT.Rows.Add()
                Indice += 1
                Phi = p.U * p.Area * b_tr
                ScriviRigaT(Indice, "H_T,iae", p.Descr, "altri edifici", p.U, p.Area, b_tr,
                            Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
            Next

            'locali non riscaldati
            For Rag = 0 To Prog.edif.zoneU.Count - 1
                ' Each unheated zone supplies its own Btr, and struttInt is indexed in the same
                ' 0-based order as zoneU. These rows share the H_T,iae label with the
                ' other-buildings rows.
                b_tr = Prog.edif.zoneU(Rag).Btr
                For Each p As ClsPareteLeto In Calc.zona.struttInt(Rag).pareti
                    GrdPhiT.Rows.Add()
                    Indice += 1
                    Phi = p.U * p.Area * b_tr
                    ScriviRigaT(Indice, "H_T,iae", p.Descr, Prog.edif.zoneU(Rag).Descr, p.U, p.Area, b_tr,
                                Phi, DeltaIn_x, Phi * DeltaIn_x, Calc.PhiHL)
                Next
            Next

            ' Total row: only the description, the power and the share of PhiHL are filled.
            GrdPhiT.Rows.Add()
            Indice += 1
            With GrdPhiT
                With GrdPhiT.Rows(Indice)
                    Dim fnt As New Font(GrdPhiT.DefaultCellStyle.Font,
                                FontStyle.Bold)
                    .DefaultCellStyle.Font = fnt
                    .Cells(0).Value = "Totale"
                    .Cells(7).Value = Calc.PhiT
                    .Cells(8).Value = Calc.PhiT / Calc.PhiHL
                End With
                GrdPhiT.ClearSelection()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills an existing GrdPhiT row; the row must have been added first. Column order:
    ''' description, orientation or neighbour, U or Psi, area or length, b_tr, H, ΔT, power, share
    ''' of phiTot. The header cell holds the category label. A zero phiTot gives Infinity or NaN in
    ''' the last cell.
    ''' </summary>
    Private Sub ScriviRigaT(Index As Integer, head As String, descr As String, vs As String, u As Double, area As Double, btr As Double, h As Double, dt As Double, phi As Double, phiTot As Double)
        Dim Riga As DataGridViewRow = GrdPhiT.Rows(Index)
        Riga.HeaderCell.Value = head
        Riga.Cells(0).Value = descr
        Riga.Cells(1).Value = vs
        Riga.Cells(2).Value = u
        Riga.Cells(3).Value = area
        Riga.Cells(4).Value = btr
        Riga.Cells(5).Value = h
        Riga.Cells(6).Value = dt
        Riga.Cells(7).Value = phi
        Riga.Cells(8).Value = phi / phiTot
    End Sub

    ''' <summary>
    ''' Runs on every activation, including each return from another window. It shows Tprog to one
    ''' decimal, recomputes every heated zone and the building certificate, and then rebuilds the
    ''' view that is currently checked.
    ''' </summary>
    Private Sub FrmCarico_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        TxtTprog.Text = Prog.edif.Tprog.ToString("0.0")
        For i As Integer = 0 To Prog.edif.zoneH.Count - 1
            Prog.edif.CalcQzona(i)
        Next
        Prog.edif.certEdif.Calcola()
        ' The view already chosen is rebuilt, so its table shows the values just computed.
        For Each r As RadioButton In {RbtCaricoZona, RbtCaricoBE, RbtCaricoEdif}
            ' The button passed is already checked, which is the condition the handler needs
            ' before it does anything. If no button is checked yet, no table is built.
            If r.Checked Then RbtCarico_CheckedChanged(r, EventArgs.Empty)
        Next
    End Sub

    Private Sub GrdZone_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdZone.CellClick
        ' Header-row and header-column clicks come with index −1 and are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        Else
            ' CInt turns the header text back into the zone or unit number. The whole-building row
            ' has an empty header, and CInt(Nothing) gives 0.
            IDcalc = CInt(GrdZone.Rows(e.RowIndex).HeaderCell.Value)
            Dim colName As String
            ' Any cell click hides the previous details. A click outside the two button columns
            ' therefore leaves only the new IDcalc set and nothing shown.
            PnlDescr.Visible = False
            GrdPhiT.Visible = False
            PnlPhi.Visible = False
            GrdPhi.Visible = False
            ChrPhi.Visible = False
            ChrPhi.Height = CInt(Me.Height / 2)
            colName = GrdZone.Columns(e.ColumnIndex).Name
            Select Case colName
                Case "ColDett"
                    ' Only reachable in the zone view, the only view that shows ColDett.
                    CaricaZona()
                Case "ColGraf"
                    ' DisegnaPhi branches on TipoCalc, so the same column draws either a zone
                    ' chart or a unit chart.
                    DisegnaPhi()
                Case Else
            End Select
        End If
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtTprog.KeyPress
        ' Each typed character is replaced by whatever Reali returns for it.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Every key release stores the design temperature and rebuilds the current view. In the zone
    ''' view that rebuild recomputes all zone loads. VirgPunto's result goes through Val, which
    ''' reads only the leading number and gives 0 for text with none, such as an empty box.
    ''' </summary>
    Private Sub TxtTprog_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTprog.KeyUp
        Prog.edif.Tprog = Val(VirgPunto(TxtTprog.Text))
        ' A fresh, unchecked button stays in place if TipoCalc is outside 0 to 2, and the handler
        ' ignores unchecked buttons.
        Dim rbtTipo As New RadioButton
        Select Case TipoCalc
            Case 0
                rbtTipo = RbtCaricoZona
            Case 1
                rbtTipo = RbtCaricoBE
            Case 2
                rbtTipo = RbtCaricoEdif
        End Select
        ' The handler never reads its event arguments, so passing Nothing here is harmless.
        RbtCarico_CheckedChanged(rbtTipo, Nothing)
    End Sub

    Private Sub TxtApporti_KeyPress(sender As Object, e As KeyPressEventArgs)
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Exports the loads of all three views to a three-sheet .xlsx file chosen by the user,
    ''' proposing the project's file name without its folders.
    ''' </summary>
    Private Sub BtnExp_Click(sender As Object, e As EventArgs) Handles BtnExp.Click
        Dim dlgSave As SaveFileDialog = New SaveFileDialog()
        Dim sNewFile As String
        dlgSave.Filter = "File Excel (*.xlsx)|*.xlsx"
        ' The start index is IndexOf + 1 and the length is Length - 6 - IndexOf, so everything up
        ' to the first backslash and the last five characters are dropped. "C:\Dati\casa.abcd"
        ' becomes "Dati\casa".
        ' A project not saved yet has no name (sFile ""), so the box starts empty.
        sNewFile = If(Len(sFile) < 6, "", sFile.Substring(sFile.IndexOf("\") + 1, sFile.Length - 6 - sFile.IndexOf("\")))

        ' Seeded with sFile so that the loop runs at least once whenever a name was derived.
        Dim sNewFile2 As String = sFile
        ' Each pass strips everything up to the first backslash, until the text no longer changes.
        ' "Dati\casa" becomes "casa" in the first pass. In the second pass IndexOf gives −1,
        ' Substring(0, 4) returns "casa" unchanged, and the loop ends. Any Substring exception
        ' also ends it.
        Do Until sNewFile = sNewFile2
            Try
                sNewFile2 = sNewFile
                sNewFile = sNewFile.Substring(sNewFile.IndexOf("\") + 1, sNewFile.Length - sNewFile.IndexOf("\") - 1)
            Catch ex As Exception
                Exit Do
            End Try
        Loop

        dlgSave.FileName = sNewFile
        Dim risp As New DialogResult
        risp = dlgSave.ShowDialog(My.Forms.FrmMainLeto)

        ' Any result other than Cancel goes on to the export.
        If risp <> DialogResult.Cancel Then
            Dim Path As String
            Path = dlgSave.FileName
            If Path <> "" Then
                ' DoEvents lets the wait cursor appear before the synchronous workbook build
                ' starts.
                Application.UseWaitCursor = True
                Application.DoEvents()
                ' A new workbook has no sheets, so three are added and then named and filled by
                ' position: zones, units, building.
                Dim wb As New XLWorkbook
                For i As Integer = 1 To 3
                    wb.Worksheets.Add()
                Next i
                Dim ws As IXLWorksheet
                ws = wb.Worksheets(0)
                ws.Name = "Zone termiche"
                ExpCarichi(0, ws)
                ws = wb.Worksheets(1)
                ws.Name = "Unità immobiliari"
                ExpCarichi(1, ws)
                ws = wb.Worksheets(2)
                ws.Name = "Intero edificio"
                ExpCarichi(2, ws)
                ' Save errors, for example a target file held open, are shown as a message, and
                ' the wait cursor is reset either way.
                Try
                    wb.SaveAs(Path)
                    MessageBox.Show("Esportazione effettuata")
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                Application.UseWaitCursor = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the header row of one sheet, then one row per item through ScriviCarichi. The header
    ''' order mirrors the columns ScriviCarichi fills, so a new header needs its value added there
    ''' at the same position. The zone sheet has 19 columns, the unit sheet 16 (with other units)
    ''' and the building sheet 15.
    ''' </summary>
    Private Sub ExpCarichi(bTipo As Byte, ByRef ws As IXLWorksheet)
        Dim Col As Integer
        Col = 0
        Col += 1
        ws.Cell(1, Col).Value = "Unità immobiliare"
        ' Only the zone sheet has the zone-name, inside-temperature and same-unit columns; the
        ' zone and unit sheets both have the other-unit column.
        If bTipo = 0 Then
            Col += 1
            ws.Cell(1, Col).Value = "Zona termica"
        End If
        Col += 1
        ws.Cell(1, Col).Value = "Carico di progetto [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Area calpestabile [m²]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico specifico [W/m²]"
        If bTipo = 0 Then
            Col += 1
            ws.Cell(1, Col).Value = "Temperatura interna [°C]"
        End If
        Col += 1
        ws.Cell(1, Col).Value = "Carico per trasmissione vs. esterno (el. opachi) [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico per trasmissione vs. esterno (el. trasparenti) [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico per trasmissione vs. esterno (ponti termici) [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico per trasmissione vs. esterno [W]"
        If bTipo = 0 Then
            Col += 1
            ws.Cell(1, Col).Value = "Carico per trasmissione vs. altre zone della stessa u.i. [W]"
        End If
        If bTipo < 2 Then
            Col += 1
            ws.Cell(1, Col).Value = "Carico per trasmissione vs. altre u.i. [W]"
        End If
        Col += 1
        ws.Cell(1, Col).Value = "Carico per trasmissione vs. altri edifici [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico per trasmissione vs. locali non riscaldati [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico per trasmissione vs. terrreno [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico per trasmissione totale [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico per ventilazione [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico per riscaldamento intermittente [W]"
        Col += 1
        ws.Cell(1, Col).Value = "Carico apporti [W]"

        Dim iDim As Integer
        Select Case bTipo
            Case 0
                iDim = Prog.edif.zoneH.Count
            Case 1
                iDim = Prog.edif.UnitImm.Count
            Case 2
                iDim = 1
        End Select

        ' Item i goes to sheet row i + 1, below the header.
        For i As Integer = 1 To iDim
            ScriviCarichi(bTipo, i, ws)
        Next

        Dim rangehead As IXLRange
        Select Case bTipo
            Case 0
                rangehead = ws.Range(1, 1, 1, 21)
            Case 1
                rangehead = ws.Range(1, 1, 1, 18)
            Case Else
                rangehead = ws.Range(1, 1, 1, 17)
        End Select
        ' The header is wrapped, top-aligned and bold. The numeric block from row 2 is
        ' right-aligned, starting after the text columns: column 3 for zones and column 2
        ' otherwise.
        rangehead.Style.Alignment.WrapText = True
        rangehead.Style.Alignment.Vertical = XLAlignmentVerticalValues.Top
        rangehead.Style.Font.Bold = True

        Dim range As IXLRange
        Select Case bTipo
            Case 0
                range = ws.Range(2, 3, Prog.edif.zoneH.Count + 1, 21)
            Case 1
                range = ws.Range(2, 2, Prog.edif.UnitImm.Count + 1, 18)
            Case Else
                range = ws.Range(2, 2, 2, 17)
        End Select
        range.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Right
    End Sub

    ''' <summary>
    ''' Writes one sheet row for zone, unit or building number Index. Zone rows read CarichiZo as
    ''' left by the last CalcCarico, while unit and building rows call CalcCaricoUI first. Values
    ''' are turned into text with one decimal by ToString("0.0"), using the current culture's
    ''' decimal separator; only the inside temperature is written as a number.
    ''' </summary>
    Private Sub ScriviCarichi(bTipo As Byte, Index As Integer, ByRef ws As IXLWorksheet)
        Dim Locale As ClsZona
        Dim Calc As ClsCarico
        Dim CertUI As ClsCertificato
        If bTipo = 0 Then
            Locale = Prog.edif.zoneH(Index - 1)
            Calc = Prog.edif.CarichiZo(Index - 1)
        End If
        ' The building certificate is the default and is replaced only for units. The zone branch
        ' below never reads it.
        CertUI = Prog.edif.certEdif
        If bTipo = 1 Then
            CertUI = Prog.edif.UnitImm(Index - 1)
        End If
        If bTipo = 0 Then
            ' IDcert 0 marks a zone with no unit. Otherwise it is a 1-based index into UnitImm.
            If Locale.IDcert = 0 Then
                ws.Cell(Index + 1, 1).Value = "-"
            Else
                ws.Cell(Index + 1, 1).Value = Prog.edif.UnitImm(Locale.IDcert - 1).Descr
            End If
            ws.Cell(Index + 1, 2).Value = Locale.Descr
            ws.Cell(Index + 1, 3).Value = Calc.PhiHL.ToString("0.0")
            ws.Cell(Index + 1, 4).Value = Locale.AreaN.ToString("0.0")
            ' With zero area the specific-load cell stays empty.
            If Locale.AreaN > 0 Then
                ws.Cell(Index + 1, 5).Value = (Calc.PhiHL / Locale.AreaN).ToString("0.0")
            End If
            ws.Cell(Index + 1, 6).Value = Locale.TintC
            ws.Cell(Index + 1, 7).Value = Calc.PhiTiePar.ToString("0.0")
            ws.Cell(Index + 1, 8).Value = Calc.PhiTieFin.ToString("0.0")
            ws.Cell(Index + 1, 9).Value = Calc.PhiTiePon.ToString("0.0")
            ws.Cell(Index + 1, 10).Value = Calc.PhiTie.ToString("0.0")
            ws.Cell(Index + 1, 11).Value = Calc.PhiTia.ToString("0.0")
            ws.Cell(Index + 1, 12).Value = Calc.PhiTiaBE.ToString("0.0")
            ws.Cell(Index + 1, 13).Value = Calc.PhiTiaeA.ToString("0.0")
            ws.Cell(Index + 1, 14).Value = Calc.PhiTiaeU.ToString("0.0")
            ws.Cell(Index + 1, 15).Value = Calc.PhiTig.ToString("0.0")
            ws.Cell(Index + 1, 16).Value = Calc.PhiT.ToString("0.0")
            ws.Cell(Index + 1, 17).Value = Calc.PhiV.ToString("0.0")
            ws.Cell(Index + 1, 18).Value = Calc.PhiHU.ToString("0.0")
            ws.Cell(Index + 1, 19).Value = Calc.PhiGain.ToString("0.0")
            ' Zone rows end here, because the lines below follow the certificate column layout.
            Exit Sub
        ElseIf bTipo = 2 Then
            Prog.edif.CalcCaricoUI(0)
            ws.Cell(Index + 1, 1).Value = "Intero edificio"
        Else
            Prog.edif.CalcCaricoUI(Index)
            ws.Cell(Index + 1, 1).Value = CertUI.Descr
        End If
        ws.Cell(Index + 1, 2).Value = CertUI.PhiHL.ToString("0.0")
        ws.Cell(Index + 1, 3).Value = CertUI.AreaN.ToString("0.0")
        If CertUI.AreaN > 0 Then
            ws.Cell(Index + 1, 4).Value = (CertUI.PhiHL / CertUI.AreaN).ToString("0.0")
        End If
        ws.Cell(Index + 1, 5).Value = CertUI.PhiTiePar.ToString("0.0")
        ws.Cell(Index + 1, 6).Value = CertUI.PhiTieFin.ToString("0.0")
        ws.Cell(Index + 1, 7).Value = CertUI.PhiTiePon.ToString("0.0")
        ws.Cell(Index + 1, 8).Value = CertUI.PhiTie.ToString("0.0")
        ' Column 8 holds the last fixed column. The other-unit value is inserted only for units,
        ' so every later value sits one column further right on the unit sheet than on the
        ' building sheet.
        Dim Col As Integer
        Col = 8
        If bTipo = 1 Then
            Col += 1
            ws.Cell(Index + 1, Col).Value = CertUI.PhiTiaBE.ToString("0.0")
        End If
        Col += 1
        ws.Cell(Index + 1, Col).Value = CertUI.PhiTiaeA.ToString("0.0")
        Col += 1
        ws.Cell(Index + 1, Col).Value = CertUI.PhiTiaeU.ToString("0.0")
        Col += 1
        ws.Cell(Index + 1, Col).Value = CertUI.PhiTig.ToString("0.0")
        Col += 1
        ws.Cell(Index + 1, Col).Value = CertUI.PhiT.ToString("0.0")
        Col += 1
        ws.Cell(Index + 1, Col).Value = CertUI.PhiV.ToString("0.0")
        Col += 1
        ws.Cell(Index + 1, Col).Value = CertUI.PhiHU.ToString("0.0")
        Col += 1
        ws.Cell(Index + 1, Col).Value = CertUI.PhiGain.ToString("0.0")
    End Sub

    Private Sub TableLayoutPanel2_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel2.Paint

    End Sub

    Private Sub GrdZone_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdZone.CellContentClick

    End Sub

    ''' <summary>
    ''' Nothing happens on text change, so setting the box's text in FrmCarico_Activated does not
    ''' recompute anything; Tprog is read only on KeyUp.
    ''' </summary>
    Private Sub TxtTprog_TextChanged(sender As Object, e As EventArgs) Handles TxtTprog.TextChanged

    End Sub

    Private Sub FrmCarico_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
