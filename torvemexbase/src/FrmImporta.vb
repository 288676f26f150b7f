''' <summary>
''' Shows candidate records in GrdImp and passes the ticked ones on to the caller. On load, `item`
''' fills the grid using `cmd`, so the caller must assign both before the form is shown. The user
''' ticks rows in column 0, one by one or all at once through the ChkSel checkbox drawn over that
''' column's header. The import button hands each result of `item.Importa(GrdImp)` to `CallAddItem`,
''' then closes the form.
''' </summary>
Public Class FrmImporta

    Public item As ClsInvolucro
    Public cmd As IDbCommand
    Public CallAddItem As Action(Of ClsInvolucro)

    Public Sub New()

        InitializeComponent()
        Prog.ColForm(Me)

    End Sub

    Private Sub FrmImporta_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The handler is detached while resetting the checkbox, so the row loop in
        ' ChkSel_CheckedChanged does not run during setup.
        RemoveHandler ChkSel.CheckedChanged, AddressOf ChkSel_CheckedChanged

        ChkSel.Checked = False
        AddHandler ChkSel.CheckedChanged, AddressOf ChkSel_CheckedChanged

        btnImporta.Enabled = True
        EnableDoubleBuffered(GrdImp)

        item.LoadDgv(cmd, GrdImp)

    End Sub

    Private Sub BtnImporta_Click(sender As Object, e As EventArgs) Handles btnImporta.Click

        Cursor.Current = Cursors.WaitCursor
        Dim iter As IEnumerable(Of ClsInvolucro) = item.Importa(GrdImp)

        For Each involucro As ClsInvolucro In iter

            ' If no callback is assigned, the results are still enumerated but go nowhere.
            CallAddItem?.Invoke(involucro)

        Next
        Cursor.Current = Cursors.Default

        MessageBox.Show("Importazione completata")

        Me.Close()

    End Sub

    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged


        For Each row As DataGridViewRow In GrdImp.Rows

            row.Cells(0).Value = ChkSel.Checked

        Next
        ' Clearing the current cell ends any edit in progress.
        GrdImp.CurrentCell = Nothing


        ' Unticking the header always disables import, and so does an empty grid.
        btnImporta.Enabled = ChkSel.Checked AndAlso GrdImp.Rows.OfType(Of DataGridViewRow).Any

    End Sub

    Private Sub GrdImp_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles GrdImp.CurrentCellDirtyStateChanged
        ' Committing at once makes the checkbox's new value visible to the `Any` check below.
        If GrdImp.CurrentCell.RowIndex >= 0 AndAlso GrdImp.CurrentCell.ColumnIndex <= 0 AndAlso GrdImp.IsCurrentCellDirty _
         AndAlso GrdImp.CurrentCell.ColumnIndex = 0 Then

            GrdImp.CommitEdit(DataGridViewDataErrorContexts.Commit)
            btnImporta.Enabled = GrdImp.Rows.Cast(Of DataGridViewRow).Any(Function(x) Convert.ToBoolean(x.Cells(0).Value))

        End If
    End Sub

    Private Sub GrdImp_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles GrdImp.ColumnWidthChanged
        ' Keeps the header checkbox aligned over column 0.
        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdImp, 0)
    End Sub

    Private Sub FrmImporta_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdImp, 0)
    End Sub


    Private Sub GrdImp_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles GrdImp.CellFormatting
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = GrdImp.Rows(e.RowIndex)
            Dim rowView As DataRowView = TryCast(row.DataBoundItem, DataRowView)
            If rowView IsNot Nothing Then
                ' The row header shows the bound row's first field, for example "42", and is only
                ' rewritten when it differs.
                Dim intero As String = rowView.Row(0).ToString()
                If row.HeaderCell.Value Is Nothing OrElse row.HeaderCell.Value.ToString() <> intero Then
                    row.HeaderCell.Value = intero
                End If
            End If
        End If
    End Sub

End Class
