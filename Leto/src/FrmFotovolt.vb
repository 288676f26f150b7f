' Edits one photovoltaic system and shows its results: its description, year, cadastral text, the
' S value, the share for other uses and its list of panels, plus which building services draw
' electricity from it. Carica fills everything from FV; CaricaPann rebuilds the panel grid, then
' CaricaQfv rebuilds the monthly columns to match the panel count, and Aggiorna recalculates and
' fills them. Each edit handler writes into FV or into the services in Prog.edif and then calls
' Aggiorna or VerFV, so the grids always show values read after the latest change. IDfv ties the
' form to one entry of Prog.edif.Fotovolt and is also the value stored in a service's IDimpFV to
' link it.
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base.ZenvozoForm

Public Class FrmFotovolt

    Private bLoading As Boolean = True

    ''' <summary>
    ''' Working system for the form; on activation it is replaced by the entry of Prog.edif.Fotovolt
    ''' at position IDfv - 1, and all handlers read and write through it.
    ''' </summary>
    Private FV As New ClsFotovolt
    ''' <summary>
    ''' One-based position of the system in Prog.edif.Fotovolt; 0 means none is set, and the
    ''' Activated handler then loads nothing.
    ''' </summary>
    Public IDfv As Integer

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me)

        ' Aggiorna writes the twelve monthly values into rows 0 to 11 of GrdQfv and totals into
        ' row 12, so this grid must end up with at least 13 rows.
        torvemex.base.ZenvozoForm.MesiGrd(GrdQfv, 1)
        ' One row per limit of FV.WpvLim, indexes 0 to 2; VerFV fills and colours cell 0 of each
        ' row.
        With GrdFV
            .Rows.Add(3)
            .Rows(0).HeaderCell.Value = "fino 2016"
            .Rows(1).HeaderCell.Value = "dal 2017"
            .Rows(2).HeaderCell.Value = "dal 2022"
            For i As Integer = 0 To 2
                ' White text stays readable on the green or red backgrounds that VerFV sets.
                .Rows(i).DefaultCellStyle.ForeColor = System.Drawing.Color.White
            Next
        End With
    End Sub
    ''' <summary>
    ''' Reloads on every activation, not only the first, so returning to the form shows the current
    ''' state of the stored system and services.
    ''' </summary>
    Private Sub FrmFotovolt_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If IDfv <> 0 Then
            ' IDfv is one-based, so system 1 is entry 0 of the list.
            FV = Prog.edif.Fotovolt(IDfv - 1)
            Carica()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds one row per panel; the row header holds the one-based panel number, which the
    ''' delete handler later reads back as the index.
    ''' </summary>
    Private Sub CaricaPann()
        With GrdPannelli.Rows
            .Clear()
            ' With no panels, Rows.Add is skipped, since the grid is just left empty.
            If FV.pannelli.Count > 0 Then
                .Add(FV.pannelli.Count)
                For i As Integer = 0 To FV.pannelli.Count - 1
                    .Item(i).HeaderCell.Value = (i + 1).ToString
                    .Item(i).Cells(0).Value = StipoMod(FV.pannelli(i).TipoMod)
                    .Item(i).Cells(1).Value = StipoVent(FV.pannelli(i).TipoVent)
                    .Item(i).Cells(2).Value = FV.pannelli(i).Beta.ToString
                    .Item(i).Cells(3).Value = FV.pannelli(i).Gamma.ToString
                    .Item(i).Cells(4).Value = FV.pannelli(i).Area.ToString
                    ' BcalcWpv = 1 marks Wpv as calculated: the cell is shown with two decimals,
                    ' locked and white; otherwise it is typed by the user, editable and light
                    ' yellow. The same rule is applied again in CellEndEdit for column 6.
                    If FV.pannelli(i).BcalcWpv = 1 Then
                        .Item(i).Cells(5).Value = FV.pannelli(i).Wpv.ToString("0.00")
                        .Item(i).Cells(5).ReadOnly = True
                        .Item(i).Cells(5).Style.BackColor = Color.White
                    Else
                        .Item(i).Cells(5).Value = FV.pannelli(i).Wpv.ToString
                        .Item(i).Cells(5).ReadOnly = False
                        .Item(i).Cells(5).Style.BackColor = Color.LightYellow
                    End If
                    .Item(i).Cells(6).Value = FV.pannelli(i).BcalcWpv
                Next
            End If
        End With
        ' The monthly columns depend on the panel count, so they are rebuilt before Aggiorna
        ' writes into them.
        CaricaQfv()
        Aggiorna()
    End Sub
    ''' <summary>
    ''' Lays out the columns that Aggiorna addresses by position: column 0 is kept, then two per
    ''' panel, an optional total and three fixed columns at the end.
    ''' </summary>
    Private Sub CaricaQfv()
        With GrdQfv.Columns
            ' Removing from the end downward keeps the indexes of the columns still to remove
            ' valid; column 0 is never removed.
            For i As Integer = .Count - 1 To 1 Step -1
                .RemoveAt(i)
            Next
            ' Panel p gets columns 2p-1 (Epv) and 2p (Eel,pv). With 2 panels: columns 1 and 2 for
            ' panel 1, 3 and 4 for panel 2.
            For i As Integer = 1 To FV.pannelli.Count
                .Add("colEpv" & i, i & "-Epv [kWh/m²]")
                .Add("colEel" & i, i & "-Eel,pv [kWh]")
            Next
            For i As Integer = 1 To .Count - 1
                .Item(i).Width = 60
                .Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' A total column appears only with two or more panels, at index 2n+1; with 2 panels
            ' that is column 5, and with one panel there is none and Qel,nd follows at column 3.
            If FV.pannelli.Count > 1 Then
                .Add("colEelTot", "Eel,pv totale [kWh]")
                .Item(.Count - 1).Width = 100
                .Item(.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                .Item(.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
            End If
            ' These three are always last, so Aggiorna finds them at Count-3, Count-2 and Count-1
            ' whatever the panel count.
            .Add("colQnd", "Qel,nd [kWh]")
            .Add("colQused", "Qel,used [kWh]")
            .Add("colQexp", "Qel,exp [kWh]")
            For i As Integer = 1 To 3
                .Item(.Count - i).Width = 80
                .Item(.Count - i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub

    ''' <summary>
    ''' Filling the text boxes can fire their TextChanged handlers, which write the same values back
    ''' into FV; the one for TxtAltriUsi also runs Aggiorna.
    ''' </summary>
    Private Sub Carica()

        ' Runs before CaricaImp, which then shows each service's QelTot as read after this call.
        Prog.edif.CalcQimpHacs()

        TxtDescr.Text = FV.descr

        CaricaImp()
        CaricaPann()

        txtS.Text = FV.S.ToString
        ' The share is stored as a fraction and shown as a percentage: 0.25 shows as 25.
        TxtAltriUsi.Text = (FV.QuotaAltriUsi * 100).ToString
        txtAnno.Text = FV.Anno.ToString
        txtCatasto.Text = FV.catasto
    End Sub

    ''' <summary>
    ''' Fills four grids of services with the same layout: description, a tick when the service is
    ''' linked to this system, QelTot with one decimal, and the number of the linked system or "-"
    ''' when none.
    ''' </summary>
    Private Sub CaricaImp()
        With GrdRisc
            .Rows.Clear()
            If Prog.edif.impRisc.Count > 0 Then
                .Rows.Add(Prog.edif.impRisc.Count)
                For i As Integer = 0 To Prog.edif.impRisc.Count - 1
                    Dim imp As ClsImpianto = Prog.edif.impRisc(i)
                    .Rows(i).HeaderCell.Value = (i + 1).ToString
                    .Rows(i).Cells(0).Value = imp.descr
                    ' A service linked to another system shows no tick here, but column 3 still
                    ' shows that other system's number.
                    If imp.IDimpFV = IDfv Then
                        .Rows(i).Cells(1).Value = True
                    Else
                        .Rows(i).Cells(1).Value = False
                    End If
                    .Rows(i).Cells(2).Value = imp.QelTot.ToString("0.0")
                    If imp.IDimpFV = 0 Then
                        .Rows(i).Cells(3).Value = "-"
                    Else
                        .Rows(i).Cells(3).Value = imp.IDimpFV
                    End If
                Next
            End If
            ' Leaves no cell highlighted after the reload.
            .ClearSelection()
        End With

        With GrdRaffr
            .Rows.Clear()
            If Prog.edif.impRaffr.Count > 0 Then
                .Rows.Add(Prog.edif.impRaffr.Count)
                For i As Integer = 0 To Prog.edif.impRaffr.Count - 1
                    Dim imp As ClsImpianto = Prog.edif.impRaffr(i)
                    .Rows(i).HeaderCell.Value = (i + 1).ToString
                    .Rows(i).Cells(0).Value = imp.descr
                    If imp.IDimpFV = IDfv Then
                        .Rows(i).Cells(1).Value = True
                    Else
                        .Rows(i).Cells(1).Value = False
                    End If
                    .Rows(i).Cells(2).Value = imp.QelTot.ToString("0.0")
                    If imp.IDimpFV = 0 Then
                        .Rows(i).Cells(3).Value = "-"
                    Else
                        .Rows(i).Cells(3).Value = imp.IDimpFV
                    End If
                Next
            End If
            .ClearSelection()
        End With

        With GrdAcs
            .Rows.Clear()
            If Prog.edif.impAcs.Count > 0 Then
                .Rows.Add(Prog.edif.impAcs.Count)
                For i As Integer = 0 To Prog.edif.impAcs.Count - 1
                    Dim imp As ClsImpianto = Prog.edif.impAcs(i)
                    .Rows(i).HeaderCell.Value = (i + 1).ToString
                    .Rows(i).Cells(0).Value = imp.descr
                    If imp.IDimpFV = IDfv Then
                        .Rows(i).Cells(1).Value = True
                    Else
                        .Rows(i).Cells(1).Value = False
                    End If
                    .Rows(i).Cells(2).Value = imp.QelTot.ToString("0.0")
                    If imp.IDimpFV = 0 Then
                        .Rows(i).Cells(3).Value = "-"
                    Else
                        .Rows(i).Cells(3).Value = imp.IDimpFV
                    End If
                Next
            End If
            .ClearSelection()
        End With

        ' Ventilation, lighting and transport each get a row only when their QinTot is above zero,
        ' so a row's index does not say which service it is; each row is appended and then
        ' addressed as the last one.
        With GrdAltri
            .Rows.Clear()
            If Prog.edif.impVent.QinTot > 0 Then
                .Rows.Add()
                .Rows(0).Cells(0).Value = "Ventilazione"
                If Prog.edif.impVent.IDimpFV = IDfv Then
                    .Rows(0).Cells(1).Value = True
                Else
                    .Rows(0).Cells(1).Value = False
                End If
                .Rows(0).Cells(2).Value = Prog.edif.impVent.QelTot.ToString("0.0")
                If Prog.edif.impVent.IDimpFV = 0 Then
                    .Rows(0).Cells(3).Value = "-"
                Else
                    .Rows(0).Cells(3).Value = Prog.edif.impVent.IDimpFV
                End If
            End If
            If Prog.edif.impIll.QinTot > 0 Then
                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = "Illuminazione"
                If Prog.edif.impIll.IDimpFV = IDfv Then
                    .Rows(.Rows.Count - 1).Cells(1).Value = True
                Else
                    .Rows(.Rows.Count - 1).Cells(1).Value = False
                End If
                .Rows(.Rows.Count - 1).Cells(2).Value = Prog.edif.impIll.QelTot.ToString("0.0")
                If Prog.edif.impIll.IDimpFV = 0 Then
                    .Rows(.Rows.Count - 1).Cells(3).Value = "-"
                Else
                    .Rows(.Rows.Count - 1).Cells(3).Value = Prog.edif.impIll.IDimpFV
                End If
            End If
            If Prog.edif.impTrasp.QinTot > 0 Then
                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = "Trasporto"
                If Prog.edif.impTrasp.IDimpFV = IDfv Then
                    .Rows(.Rows.Count - 1).Cells(1).Value = True
                Else
                    .Rows(.Rows.Count - 1).Cells(1).Value = False
                End If
                .Rows(.Rows.Count - 1).Cells(2).Value = Prog.edif.impTrasp.QelTot.ToString("0.0")
                If Prog.edif.impTrasp.IDimpFV = 0 Then
                    .Rows(.Rows.Count - 1).Cells(3).Value = "-"
                Else
                    .Rows(.Rows.Count - 1).Cells(3).Value = Prog.edif.impTrasp.IDimpFV
                End If
            End If
            .ClearSelection()
        End With
    End Sub
    Private Sub FrmFotovolt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bLoading = False
    End Sub

    ''' <summary>
    ''' Recalculates for this system, then fills GrdQfv using the column layout from CaricaQfv and
    ''' refreshes the total Wpv, the area and the limit check.
    ''' </summary>
    Private Sub Aggiorna()
        ' Comes before any value is read from FV, so the grid shows the state this call leaves.
        Prog.edif.CalcQel(IDfv)
        With GrdQfv
            For p As Integer = 1 To FV.pannelli.Count
                Dim pan As ClsPannelloFV = FV.pannelli(p - 1)
                For i As Integer = 1 To 12
                    ' Months run from 1 to 12 in the data and from row 0 to 11 in the grid; for
                    ' panel p the two cells are 2p-1 and 2p, as laid out in CaricaQfv.
                    .Rows(i - 1).Cells(2 * p - 1).Value = pan.Q(i).ToString("0.0")
                    .Rows(i - 1).Cells(2 * p).Value = pan.EelPv(i).ToString("0.0")
                Next
                .Rows(12).Cells(2 * p - 1).Value = pan.Qtot.ToString("0.0")
                .Rows(12).Cells(2 * p).Value = pan.EelPvTot.ToString("0.0")
            Next

            ' Matches the condition in CaricaQfv, so this column exists exactly when it is
            ' written.
            If FV.pannelli.Count > 1 Then
                For i As Integer = 1 To 12
                    .Rows(i - 1).Cells(2 * FV.pannelli.Count + 1).Value = FV.EelPv(i).ToString("0.0")
                Next
                .Rows(12).Cells(2 * FV.pannelli.Count + 1).Value = FV.EelPvTot.ToString("0.0")
            End If

            For i As Integer = 1 To 12
                ' The last three columns are always Qel,nd, Qel,used and Qel,exp, so they are
                ' addressed from the end rather than by a fixed index.
                .Rows(i - 1).Cells(.Columns.Count - 3).Value = FV.Elettr(i).ToString("0.0")
                .Rows(i - 1).Cells(.Columns.Count - 2).Value = FV.Elettr.Qused(i).ToString("0.0")
                .Rows(i - 1).Cells(.Columns.Count - 1).Value = FV.Elettr.Qexp(i).ToString("0.0")
            Next
            .Rows(12).Cells(.Columns.Count - 3).Value = FV.Elettr.QndElTot.ToString("0.0")
            .Rows(12).Cells(.Columns.Count - 2).Value = FV.Elettr.Qusedtot.ToString("0.0")
            .Rows(12).Cells(.Columns.Count - 1).Value = FV.Elettr.QexpTot.ToString("0.0")
        End With

        lblWpv.Text = FV.Wpv.ToString("0.00")
        lblArea.Text = FV.Area.ToString

        VerFV()
    End Sub

    ''' <summary>
    ''' An empty box stores 0; when the text is not a whole number, TryParse leaves iAnno at 0, so
    ''' that is stored too.
    ''' </summary>
    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        If txtAnno.Text = "" Then
            FV.Anno = 0
            Exit Sub
        End If
        Dim iAnno As Integer
        Integer.TryParse(txtAnno.Text, iAnno)
        FV.Anno = iAnno
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        FV.catasto = txtCatasto.Text
    End Sub

    Private Sub TxtS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtS.KeyPress
        ' Every typed character is passed through Reali, and the result replaces the key.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Shows each of the three limits and colours it green when FV.Wpv reaches it, red when below:
    ''' with Wpv 3.00 and a limit of 2.50 the cell is green.
    ''' </summary>
    Private Sub VerFV()
        With GrdFV
            For i As Integer = 0 To 2
                .Rows(i).Cells(0).Value = FV.WpvLim(i).ToString("0.00")
                If FV.Wpv >= FV.WpvLim(i) Then
                    .Rows(i).Cells(0).Style.BackColor = Color.Green
                Else
                    .Rows(i).Cells(0).Style.BackColor = Color.Red
                End If
            Next
            For i As Integer = 0 To 2
                ' Setting the selection colours equal to the normal ones keeps the green or red
                ' visible even when the cell is selected.
                .Rows(i).Cells(0).Style.SelectionBackColor = .Rows(i).Cells(0).Style.BackColor
                .Rows(i).Cells(0).Style.SelectionForeColor = .Rows(i).Cells(0).Style.ForeColor
            Next
            .ClearSelection()
        End With
    End Sub

    ''' <summary>
    ''' Only the limit check is refreshed here, not the monthly grid.
    ''' </summary>
    Private Sub TxtS_TextChanged(sender As Object, e As EventArgs) Handles txtS.TextChanged
        ' Text that Val cannot read as a number gives 0.
        FV.S = Val(VirgPunto(txtS.Text))
        VerFV()
    End Sub

    ''' <summary>
    ''' Adds an empty panel to FV and a matching grid row numbered by the new row count, so grid
    ''' rows and FV.pannelli stay in the same order.
    ''' </summary>
    Private Sub BtnAggGen_Click(sender As Object, e As EventArgs) Handles btnAgg.Click
        Dim Pan As New ClsPannelloFV
        FV.pannelli.Add(Pan)
        GrdPannelli.Rows.Add()
        GrdPannelli.Rows(GrdPannelli.RowCount - 1).HeaderCell.Value = GrdPannelli.RowCount.ToString
        CaricaQfv()
        Aggiorna()
    End Sub

    Private Sub GrdPannelli_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPannelli.CellClick

        If e.RowIndex < 0 Then Exit Sub

        ' The header holds the one-based number written by CaricaPann, the add button or the
        ' renumbering below, so i - 1 is the index in both FV.pannelli and the grid.
        Dim i As Integer = GrdPannelli.Rows(e.RowIndex).HeaderCell.Value
        ' Column 7 is the delete column; clicks on any other column are ignored here.
        If e.ColumnIndex = 7 Then


            If MessageBox.Show(String.Format("Eliminare l'elemento '{0}'?", i), "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The panel and its grid row are removed at the same index so the two lists stay
                ' aligned.
                FV.pannelli.RemoveAt(i - 1)
                GrdPannelli.Rows.RemoveAt(i - 1)
                ' Renumbers all headers so each stays equal to its row index plus one, which the
                ' next delete relies on.
                For r As Integer = 0 To GrdPannelli.Rows.Count - 1
                    GrdPannelli.Rows(r).HeaderCell.Value = (r + 1).ToString
                Next
                CaricaQfv()
                Aggiorna()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Writes the edited cell back into the panel at the same row index and then recalculates; the
    ''' row index must match the position in FV.pannelli.
    ''' </summary>
    Private Sub GrdPannelli_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPannelli.CellEndEdit
        If e.RowIndex < 0 Then Exit Sub

        With FV.pannelli(e.RowIndex)

            Select Case e.ColumnIndex
                Case 0
                    ' Stores the index of the entry of StipoMod, 1 to 6, whose text matches the
                    ' cell; with no match TipoMod is left as it was, and an empty cell is caught
                    ' and skipped.
                    For i As Integer = 1 To 6
                        Try
                            If GrdPannelli.Rows(e.RowIndex).Cells(0).Value.ToString = StipoMod(i) Then .TipoMod = i
                        Catch ex As Exception

                        End Try
                    Next
                    ' A calculated Wpv is refreshed in the locked cell after the type changes.
                    If .BcalcWpv = 1 Then
                        GrdPannelli.Rows(e.RowIndex).Cells(5).Value = .Wpv.ToString("0.00")
                    End If
                Case 1
                    ' Same matching as for column 0, over the three entries of StipoVent.
                    For i As Integer = 1 To 3
                        Try
                            If GrdPannelli.Rows(e.RowIndex).Cells(1).Value.ToString = StipoVent(i) Then .TipoVent = i
                        Catch ex As Exception

                        End Try
                    Next
                Case 2
                    ' ValCella is given the cell value and the bounds used for this column before
                    ' the text is parsed into the panel.
                    With GrdPannelli.Rows(e.RowIndex).Cells(2)
                        ValCella(.Value, 0, 90, 0)
                    End With
                    ' Text that Val cannot read as a number gives 0.
                    .Beta = Val(VirgPunto(GrdPannelli.Rows(e.RowIndex).Cells(2).Value.ToString))

                Case 3
                    With GrdPannelli.Rows(e.RowIndex).Cells(3)
                        ValCella(.Value, 0, 180, -180)
                    End With
                    .Gamma = Val(VirgPunto(GrdPannelli.Rows(e.RowIndex).Cells(3).Value.ToString))

                Case 4
                    With GrdPannelli.Rows(e.RowIndex).Cells(4)
                        ValCella(.Value, 0, -1, 0)
                    End With
                    .Area = Val(VirgPunto(GrdPannelli.Rows(e.RowIndex).Cells(4).Value.ToString))
                    ' A change of area also refreshes a calculated Wpv in the locked cell.
                    If .BcalcWpv = 1 Then
                        GrdPannelli.Rows(e.RowIndex).Cells(5).Value = .Wpv.ToString("0.00")
                    End If
                Case 5
                    With GrdPannelli.Rows(e.RowIndex).Cells(5)
                        ValCella(.Value, 0, -1, 0)
                    End With
                    .Wpv = Val(VirgPunto(GrdPannelli.Rows(e.RowIndex).Cells(5).Value.ToString))
                Case 6
                    ' Ticking locks column 5 and shows the calculated value; unticking makes it
                    ' editable again, keeping the last value shown.
                    If CBool(GrdPannelli.Rows(e.RowIndex).Cells(6).Value) Then
                        .BcalcWpv = 1
                        GrdPannelli.Rows(e.RowIndex).Cells(5).Value = .Wpv.ToString("0.00")
                        GrdPannelli.Rows(e.RowIndex).Cells(5).ReadOnly = True
                        GrdPannelli.Rows(e.RowIndex).Cells(5).Style.BackColor = Color.White
                    Else
                        .BcalcWpv = 0
                        GrdPannelli.Rows(e.RowIndex).Cells(5).ReadOnly = False
                        GrdPannelli.Rows(e.RowIndex).Cells(5).Style.BackColor = Color.LightYellow
                    End If
            End Select
        End With
        ' Runs after every column edit, so the monthly grid and the limit check follow any change.
        Aggiorna()
    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles TxtDescr.TextChanged
        FV.descr = TxtDescr.Text
        ' Keeps the project tree in step: node IDfv - 1 under ndImp and ndFv is renamed to the new
        ' description.
        FrmMainLeto.trvProg.Nodes.Item(0).Nodes("ndImp").Nodes("ndFv").Nodes(IDfv - 1).Text = FV.descr
    End Sub

    ''' <summary>
    ''' Shared by the four service grids; the grid's Tag picks the list in Prog.edif and column 1 is
    ''' the link tick.
    ''' </summary>
    Private Sub GrdRisc_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrdRisc.CellMouseUp, GrdAcs.CellMouseUp, GrdRaffr.CellMouseUp, GrdAltri.CellMouseUp
        Dim grd As DataGridView = sender
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then
            Select Case CInt(grd.Tag)
                Case 0
                    ' The branch treats the cell value as the state before this click: True means
                    ' the tick is being removed, so the link is cleared to 0; otherwise the
                    ' service is linked to this system by setting its IDimpFV to IDfv.
                    If CBool(grd.Rows(e.RowIndex).Cells(1).Value) Then
                        Prog.edif.impRisc(e.RowIndex).IDimpFV = 0
                        grd.Rows(e.RowIndex).Cells(3).Value = "-"
                    Else
                        Prog.edif.impRisc(e.RowIndex).IDimpFV = IDfv
                        grd.Rows(e.RowIndex).Cells(3).Value = IDfv
                    End If
                Case 1
                    If CBool(grd.Rows(e.RowIndex).Cells(1).Value) Then
                        Prog.edif.impAcs(e.RowIndex).IDimpFV = 0
                        grd.Rows(e.RowIndex).Cells(3).Value = "-"
                    Else
                        Prog.edif.impAcs(e.RowIndex).IDimpFV = IDfv
                        grd.Rows(e.RowIndex).Cells(3).Value = IDfv
                    End If
                Case 3
                    If CBool(grd.Rows(e.RowIndex).Cells(1).Value) Then
                        Prog.edif.impRaffr(e.RowIndex).IDimpFV = 0
                        grd.Rows(e.RowIndex).Cells(3).Value = "-"
                    Else
                        Prog.edif.impRaffr(e.RowIndex).IDimpFV = IDfv
                        grd.Rows(e.RowIndex).Cells(3).Value = IDfv
                    End If
                Case 4
                    ' CaricaImp adds a row only for a service above zero, so each row is mapped
                    ' by its own name in the first cell.
                    Select Case grd.Rows(e.RowIndex).Cells(0).Value
                        Case "Ventilazione"
                            If CBool(grd.Rows(e.RowIndex).Cells(1).Value) Then
                                Prog.edif.impVent.IDimpFV = 0
                                grd.Rows(e.RowIndex).Cells(3).Value = "-"
                            Else
                                Prog.edif.impVent.IDimpFV = IDfv
                                grd.Rows(e.RowIndex).Cells(3).Value = IDfv
                            End If
                        Case "Illuminazione"
                            If CBool(grd.Rows(e.RowIndex).Cells(1).Value) Then
                                Prog.edif.impIll.IDimpFV = 0
                                grd.Rows(e.RowIndex).Cells(3).Value = "-"
                            Else
                                Prog.edif.impIll.IDimpFV = IDfv
                                grd.Rows(e.RowIndex).Cells(3).Value = IDfv
                            End If
                        Case "Trasporto"
                            If CBool(grd.Rows(e.RowIndex).Cells(1).Value) Then
                                Prog.edif.impTrasp.IDimpFV = 0
                                grd.Rows(e.RowIndex).Cells(3).Value = "-"
                            Else
                                Prog.edif.impTrasp.IDimpFV = IDfv
                                grd.Rows(e.RowIndex).Cells(3).Value = IDfv
                            End If
                    End Select
            End Select
            ' Recalculates after any change of link, since the totals in GrdQfv depend on which
            ' services draw from this system.
            Aggiorna()
        End If
    End Sub


    Private Sub GrdQfv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdQfv.CellContentClick

    End Sub

    Private Sub GrdRisc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdRisc.CellContentClick

    End Sub

    Private Sub GrdAltri_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdAltri.CellContentClick

    End Sub


    Private Sub TxtAltriUsi_TextChanged(sender As Object, e As EventArgs) Handles TxtAltriUsi.TextChanged
        ' The box holds a percentage and FV holds a fraction: typing 40 stores 0.4.
        FV.QuotaAltriUsi = Val(VirgPunto(TxtAltriUsi.Text)) / 100
        Aggiorna()
    End Sub

    Private Sub TxtAltriUsi_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtAltriUsi.Validating
        ' Values outside 0 to 100 trigger a message and are clamped to the nearer bound; setting
        ' Text fires TextChanged, which stores the clamped share and recalculates.
        If Val(VirgPunto(TxtAltriUsi.Text)) < 0 Or Val(VirgPunto(TxtAltriUsi.Text)) > 100 Then
            MessageBox.Show("Inserire un numero compreso tra 0 e 100")
            If Val(VirgPunto(TxtAltriUsi.Text)) < 0 Then TxtAltriUsi.Text = "0"
            If Val(VirgPunto(TxtAltriUsi.Text)) > 100 Then TxtAltriUsi.Text = "100"
        End If
    End Sub

    Private Sub GrdPannelli_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPannelli.CellContentClick

    End Sub

    Private Sub GrdRisc_AutoGenerateColumnsChanged(sender As Object, e As EventArgs) Handles GrdRisc.AutoGenerateColumnsChanged

    End Sub
End Class
