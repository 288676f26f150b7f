' Shows monthly climate data in an editable grid bound to ZenvozoIO.Prog.Clima.Mesi, wiring fixed
' column positions to that data's properties when loaded at run time. After each binding, row 0 is
' hidden and rows 1 to 12 are labelled with month names. Typed numbers accept either a comma or a
' dot as the decimal mark, and a bad value shows a message and resets the cell to 0. The grid's
' background switches colour with its ReadOnly state.
Imports System.ComponentModel
Imports System.Globalization

Public Class UcClima

    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub
    Private Sub UcClima_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips binding in the designer, where the program data is not loaded.
        If LicenseManager.UsageMode <> LicenseUsageMode.Designtime Then
            If Not ZenvozoIO.Prog Is Nothing AndAlso Not ZenvozoIO.Prog.Clima Is Nothing Then

                ZenvozoForm.ColControlli(Controls, ZenvozoIO.Prog.ApplCol)

                With grdIrr
                    .AutoGenerateColumns = False
                    .DataSource = ZenvozoIO.Prog.Clima.Mesi

                    .Columns(0).DataPropertyName = "Te"
                    .Columns(1).DataPropertyName = "Press"
                    .Columns(2).DataPropertyName = "Urel"

                    ' Columns 3 to 11 take Irr0 to Irr8, so the grid needs at least 14 columns in
                    ' this order.
                    For c As Integer = 0 To 8
                        .Columns(c + 3).DataPropertyName = $"Irr{c}"
                    Next

                    .Columns(12).DataPropertyName = "IrrDiff"
                    .Columns(13).DataPropertyName = "Tsky"
                End With
            End If
        End If
    End Sub

    Private Sub GrdIrr_ReadOnlyChanged(sender As Object, e As EventArgs) Handles grdIrr.ReadOnlyChanged
        ' White marks a read-only grid and light yellow an editable one.
        Dim clr As Color = If(grdIrr.ReadOnly, Color.White, Color.LightYellow)
        grdIrr.DefaultCellStyle.BackColor = clr
        For Each r As DataGridViewRow In grdIrr.Rows
            For Each c As DataGridViewCell In r.Cells
                ' Each cell gets the colour too, so every cell matches the new default.
                c.Style.BackColor = clr
            Next
        Next
    End Sub

    Private Sub GrdIrr_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles grdIrr.DataBindingComplete
        With grdIrr
            ' Moves the current cell off row 0 first, since the grid cannot hide the row holding
            ' it; this needs at least two rows.
            .CurrentCell = .Rows(1).Cells(0)
            .Rows(0).Visible = False
            ' Row r gets month r as its header, and rows that don't exist are skipped.
            For r As Integer = 1 To 12
                If r < .Rows.Count Then
                    .Rows(r).HeaderCell.Value = ZenvozoUtil.Mese(r)
                End If
            Next
            If Not .Focused Then
                .CurrentCell = Nothing
            End If
        End With
    End Sub

    Private Sub GrdIrr_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) Handles grdIrr.CellParsing
        If e.RowIndex >= 0 Then
            If e.DesiredType.Name = "Double" Then
                Dim v As Double

                ' Commas become dots first, so "1,5" parses as 1.5.
                If Double.TryParse(e.Value.ToString.Replace(",", "."), NumberStyles.Any,
          CultureInfo.InvariantCulture, v) OrElse Double.TryParse(e.Value.ToString.Replace(".", ","), NumberStyles.Any,
          CultureInfo.InvariantCulture, v) Then
                    e.ParsingApplied = True
                    e.Value = v
                Else
                    ' Leaves the grid's own parsing in charge, which can end in DataError.
                    e.ParsingApplied = False
                End If
            End If
        End If
    End Sub

    Private Sub GrdIrr_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdIrr.DataError
        MessageBox.Show("Inserisci un valore numerico")
        e.Cancel = True
        ' Cancels the error and puts 0 in the cell.
        grdIrr.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
        If grdIrr.IsCurrentCellDirty Then grdIrr.CancelEdit()
    End Sub
End Class
