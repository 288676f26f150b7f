' Edits the lighting data of one building zone. On activation it picks that zone's lighting object
' and redraws three grids from it: sample rooms, the share given to each heated zone, and monthly
' energy. Room edits open the FrmLocIllum dialog and keep its result only when it has a positive
' area. Every change to rooms ends in Aggiorna, which recalculates the energy before anything is
' shown. Share toggles recompute the shares through the building object.
Option Explicit On

Imports System.Windows.Forms.DataVisualization.Charting
Imports Leto.modDB
Imports Leto.modCalcolo
Imports Leto.modLeto
Imports torvemex.base

Public Class FrmIllum
    ''' <summary>
    ''' One-based index over all zones: heated zones come first, then unheated zones.
    ''' </summary>
    Public indZona As Integer
    ''' <summary>
    ''' Placeholder until Activated replaces it with the selected zone's lighting object.
    ''' </summary>
    Dim illum As New ClsIllum

    ''' <summary>
    ''' Runs on every activation, including the return from a room dialog, so the grids are
    ''' recalculated each time.
    ''' </summary>
    Private Sub FrmIllum_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        ' With 3 heated zones, indZona 5 selects zoneU(1), the second unheated zone; indZona 2
        ' selects zoneH(1).
        If indZona > Prog.edif.zoneH.Count Then
            illum = Prog.edif.zoneU(indZona - Prog.edif.zoneH.Count - 1).illum
        Else
            illum = Prog.edif.zoneH(indZona - 1).illum
        End If
        ' Setting the text raises TxtAnno_TextChanged, which writes the same year back.
        txtAnno.Text = illum.Anno.ToString
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Rebuilds all three grids, so every change must go through here for the grids to match the
    ''' data.
    ''' </summary>
    Private Sub Aggiorna()
        Dim ii, jj As Integer

        ' Recalculates the monthly quantities before they are read into GrdQ.
        illum.CalcQ()

        With GrdLocali.Rows
            .Clear()
            jj = 0
            For Each locale As ClsLocIllum In illum.locali
                .Add()
                With .Item(jj)
                    ' The header holds the room's one-based position in illum.locali, and
                    ' GrdLocali_CellClick relies on it.
                    .HeaderCell.Value = (jj + 1).ToString
                    .Cells(0).Value = locale.descr
                    .Cells(1).Value = locale.area.ToString("0.00")
                    .Cells(2).Value = (locale.Pn * 1000).ToString
                    .Cells(3).Value = locale.Fo.ToString("0.00")
                    .Cells(4).Value = locale.FdAnno.ToString("0.00")
                End With
                jj += 1
            Next
            ' The last row shows the area no room covers and has no edit or delete buttons.
            .Add()

            With .Item(jj)
                .Cells(0).Value = "Area non illuminata"
                ' With Area 120 and AreaIll 100 this shows 20.00, and btnAggiungi stays enabled.
                .Cells(1).Value = (illum.Area - illum.AreaIll).ToString("0.00")
                .Cells(5).Value = ""
                .Cells(6).Value = ""
            End With
        End With

        GrdLocali.ClearSelection()
        If illum.Area - illum.AreaIll > 0 Then
            btnAggiungi.Enabled = True
        Else
            btnAggiungi.Enabled = False
        End If

        ' The heated-zone assignment grid is shown only for unheated zones (DestUso 0); a heated zone
        ' whose use is not chosen yet has DestUso 0 too but no share per heated zone.
        If illum.DestUso = 0 AndAlso indZona > Prog.edif.zoneH.Count Then
            GrdZone.Visible = True
            With GrdZone
                .Rows.Clear()
                .Rows.Add(Prog.edif.zoneH.Count)
                For ii = 1 To Prog.edif.zoneH.Count
                    .Rows(ii - 1).HeaderCell.Value = ii.ToString
                    .Rows(ii - 1).Cells(0).Value = Prog.edif.zoneH(ii - 1).Descr
                    If illum.pZonaH(ii - 1) > 0 Then
                        .Rows(ii - 1).Cells(1).Value = True
                    Else
                        .Rows(ii - 1).Cells(1).Value = False
                    End If
                    .Rows(ii - 1).Cells(2).Value = (100 * illum.pZonaH(ii - 1)).ToString("0.00")
                Next
                .ClearSelection()
            End With
        Else
            GrdZone.Visible = False
        End If

        ' Rows 0 to 11 hold months 1 to 12 and row 12 holds the totals; the constructor sets up
        ' the rows with MesiGrd.
        With GrdQ
            For ii = 1 To 12
                .Rows(ii - 1).Cells(0).Value = illum.Qill(ii).ToString("0.0")
                .Rows(ii - 1).Cells(1).Value = illum.QillP(ii).ToString("0.0")
                .Rows(ii - 1).Cells(2).Value = illum.Qel(ii).ToString("0.0")
                .Rows(ii - 1).Cells(3).Value = illum.QpNren(ii).ToString("0.0")
                .Rows(ii - 1).Cells(4).Value = illum.QpRen(ii).ToString("0.0")
            Next
            .Rows(12).Cells(0).Value = illum.QillTot.ToString("0.0")
            .Rows(12).Cells(1).Value = illum.QillPtot.ToString("0.0")
            .Rows(12).Cells(2).Value = illum.QelTot.ToString("0.0")
            .Rows(12).Cells(3).Value = illum.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(4).Value = illum.QpRenTot.ToString("0.0")
            .ClearSelection()
        End With

    End Sub


    ''' <summary>
    ''' Inizializza and MesiGrd run once here, before any Activated event.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Inizializza(Me)

        ZenvozoForm.MesiGrd(GrdQ, 1)


    End Sub

    Private Sub GrdZone_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdZone.CellClick
        Dim ii, iz As Integer
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 1 Then
                ' A checked box sets this heated zone's share to 0 and an unchecked one sets it to
                ' 1, before the shares are recomputed.
                If CType(GrdZone.Rows(e.RowIndex).Cells(1), DataGridViewCheckBoxCell).Value Then
                    illum.pZonaH(e.RowIndex) = 0
                Else
                    illum.pZonaH(e.RowIndex) = 1
                End If
                ' Converts the zone to its one-based index among unheated zones: with 3 heated
                ' zones, indZona 5 gives 2.
                Prog.edif.CalcPillZonaU(indZona - Prog.edif.zoneH.Count)
                iz = Prog.edif.zoneH.Count
                ' Only the percentage column is refreshed; the check boxes keep their state.
                For ii = 1 To iz
                    GrdZone.Rows(ii - 1).Cells(2).Value = (100 * illum.pZonaH(ii - 1)).ToString("0.00")
                Next
            End If
        End If
    End Sub

    Private Sub GrdLocali_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdLocali.CellClick
        Dim indLoc As Integer
        Dim locale As ClsLocIllum
        Dim msg As String

        If e.RowIndex >= 0 Then
            If e.RowIndex < GrdLocali.Rows.Count - 1 Then ' l'ultima riga non è selezionabile
                If e.ColumnIndex >= 5 Then ' modifica e cancellazione
                    ' Converts the header text back to the room's one-based index.
                    indLoc = GrdLocali.Rows(e.RowIndex).HeaderCell.Value

                    Select Case e.ColumnIndex
                        Case 5 'modifica locale
                            With FrmLocIllum
                                .indLoc = indLoc
                                .indZona = indZona
                                .ShowDialog()
                                ' A room is stored only when the dialog returns a positive area,
                                ' and a clone is stored, not the dialog's own object.
                                If .locale.area > 0 Then
                                    illum.locali(indLoc - 1) = .locale.Clone
                                End If
                                ' Closing and disposing the default dialog instance makes the next
                                ' use create a fresh form.
                                .Close()
                                .Dispose()
                            End With
                        Case 6 ' elimina locale campione
                            msg = String.Format("Eliminare il locale '{0}'?", illum.locali(indLoc - 1).descr)
                            If MessageBox.Show(msg, "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                illum.locali.RemoveAt(indLoc - 1)
                            End If
                    End Select
                    ' Also runs when the dialog or the confirmation is cancelled.
                    Aggiorna()
                End If
            End If
        End If
    End Sub

    Private Sub BtnAggiungi_Click(sender As Object, e As System.EventArgs) Handles btnAggiungi.Click
        Dim locale1 As ClsLocIllum

        With FrmLocIllum
            .indZona = indZona
            ' Index 0 is passed to the dialog instead of a room number.
            .indLoc = 0
            .ShowDialog()
            If .locale.area > 0 Then
                locale1 = .locale.Clone
                illum.locali.Add(locale1)
                Aggiorna()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnno.KeyPress
        ' Each typed character goes through ZenvozoUtil.Interi before it reaches the box.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub TxtAnno_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAnno.TextChanged
        Dim anno As Integer
        ' An empty or non-numeric text leaves illum.Anno unchanged.
        If Integer.TryParse(txtAnno.Text, anno) Then
            illum.Anno = anno
        End If
    End Sub

    Private Sub grdQ_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdQ.CellContentClick

    End Sub

    Private Sub grdLocali_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdLocali.CellContentClick

    End Sub

    Private Sub grdZone_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdZone.CellContentClick

    End Sub

    Private Sub grdZone_CurrentCellDirtyStateChanged(sender As System.Object, e As System.EventArgs) Handles GrdZone.CurrentCellDirtyStateChanged
        ' Commits the check box as soon as it is clicked, so its value changes without the user
        ' leaving the cell.
        GrdZone.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

End Class
