''' <summary>
''' Lists the locations in the localita table in a grid with a check column, so the user can delete
''' the checked ones and save imported data through Prog.Clima. Carica is the single load path: it
''' runs on Load, after saving and after deleting. Each new binding raises DataBindingComplete,
''' which disables the delete button and clears the select-all box. Row headers get each location's
''' IDloc during cell formatting rather than at load time. All queries share the open connection
''' Prog.Clima.ConnCliUte.
''' </summary>
Public Class FrmLocUte

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        Prog.ColForm(Me)

    End Sub

    Private Sub FrmLocUte_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Carica()

    End Sub
    Private Sub Carica()

        Try

            Dim tb As New DataTable()
            Using cmd As New OleDb.OleDbCommand("SELECT IDloc,nome FROM localita ORDER BY nome", Prog.Clima.ConnCliUte)
                tb.Load(cmd.ExecuteReader())
            End Using

            Try

                ' The call passing False here is paired with the call passing True in the Finally
                ' block, so the grid is restored even if binding throws.
                ZenvozoForm.SendMessage(GrdLoc.Handle, 11, False, 0)
                GrdLoc.SuspendLayout()

                ' Row auto-sizing and header resizing are turned off while the DataSource is set,
                ' and are turned back on in Finally.
                GrdLoc.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                GrdLoc.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

                GrdLoc.AutoGenerateColumns = False
                GrdLoc.Columns("colChk").DataPropertyName = "chk"
                GrdLoc.Columns("colDescr").DataPropertyName = "nome"

                GrdLoc.DataSource = tb

            Finally

                GrdLoc.ResumeLayout()
                ZenvozoForm.SendMessage(GrdLoc.Handle, 11, True, 0)

                GrdLoc.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
                GrdLoc.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing


                If GrdLoc.Rows.Count > 0 Then GrdLoc.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders) ' Mono throws on an empty grid

                GrdLoc.Refresh()
                ' Clearing the current cell leaves no cell selected after every reload.
                GrdLoc.CurrentCell = Nothing

            End Try


        Catch ex As Exception
            MessageBox.Show("Errore nel caricamento: " & ex.Message)
            ' On a load error the grid is unbound, so it shows no stale rows.
            GrdLoc.DataSource = Nothing
        End Try
        ' Saving is enabled only when IndNorma is negative and Comune is not empty, and this is
        ' checked again after every load.
        btnSalva.Enabled = Prog.Clima.IndNorma < 0 AndAlso Not String.IsNullOrEmpty(Prog.Clima.Comune)
    End Sub

    Private Sub BtnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click

        ' The progress bar and label are created here and never added to a form, so no progress is
        ' shown during the save.
        Prog.Clima.SalvaDatiImport(New ProgressBar, New Label)

        Carica()

    End Sub

    Private Sub BtnElim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElim.Click

        ' Answering No leaves everything unchanged.
        If MessageBox.Show("Eliminare le località selezionate?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Only rows whose colChk value converts to True are deleted.
        For Each r In From x As DataGridViewRow In GrdLoc.Rows Where CBool(x.Cells("colChk").Value)

            ' The location ID is read from IDloc, column 0 of the row's bound data.
            Dim id As Integer = CInt(DirectCast(r.DataBoundItem, DataRowView).Row(0))

            ' One command is reused for the three deletes: the location, then its datiOrari rows,
            ' then its datiMensili rows, all keyed by the same IDloc.
            Using cmd As New OleDb.OleDbCommand(String.Format("DELETE FROM localita WHERE IDloc={0}", id), Prog.Clima.ConnCliUte)

            cmd.ExecuteNonQuery()

            cmd.CommandText = String.Format("DELETE FROM datiOrari WHERE IDloc={0}", id)
            cmd.ExecuteNonQuery()

            cmd.CommandText = String.Format("DELETE FROM datiMensili WHERE IDloc={0}", id)
            cmd.ExecuteNonQuery()
            End Using

        Next

        ' The reload rebinds the grid, and DataBindingComplete then resets the selection controls.
        Carica()

    End Sub

    Private Sub ChkSel_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkSel.CheckedChanged

        For Each r As DataGridViewRow In GrdLoc.Rows
            r.Cells("colChk").Value = ChkSel.Checked
        Next

        GrdLoc.CurrentCell = Nothing

        ' Delete stays disabled when the box is checked on an empty grid.
        btnElim.Enabled = ChkSel.Checked AndAlso GrdLoc.Rows.Cast(Of DataGridViewRow).Any()

    End Sub

    Private Sub GrdLoc_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles GrdLoc.ColumnWidthChanged

        ' ChkSel is drawn again over column 0 whenever a column width changes, and once more when
        ' the form is first shown.
        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdLoc, 0)

    End Sub

    Private Sub FrmLocUte_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdLoc, 0)

    End Sub

    Private Sub GrdLoc_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GrdLoc.CellFormatting

        ' A negative row index means a header cell, which has no bound row.
        If e.RowIndex < 0 Then Exit Sub

        Dim r As DataGridViewRow = GrdLoc.Rows(e.RowIndex)
        Dim rv = TryCast(r.DataBoundItem, DataRowView)
        If rv Is Nothing Then Exit Sub

        ' Column 0 of the query is IDloc, so the header shows each location's ID.
        Dim valIdr As String = rv.Row(0).ToString()

        ' The header is written only when its text differs, which avoids needless writes during
        ' repeated formatting.
        If r.HeaderCell.Value Is Nothing OrElse r.HeaderCell.Value.ToString() <> valIdr Then
            r.HeaderCell.Value = valIdr
        End If

    End Sub
    Private Sub GrdLoc_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles GrdLoc.CurrentCellDirtyStateChanged
        If GrdLoc.CurrentCell IsNot Nothing AndAlso GrdLoc.CurrentCell.ColumnIndex = 1 Then
            If GrdLoc.IsCurrentCellDirty AndAlso GrdLoc.CurrentCell.ColumnIndex = 1 Then
                ' The edit is committed at once, so the Any check below sees the new value.
                GrdLoc.CommitEdit(DataGridViewDataErrorContexts.Commit)
                btnElim.Enabled = GrdLoc.Rows.Cast(Of DataGridViewRow)().Any(Function(x) Convert.ToBoolean(x.Cells(1).Value))
            End If
        End If
    End Sub

    Private Sub GrdLoc_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdLoc.DataBindingComplete
        btnElim.Enabled = False
        ChkSel.Checked = False
    End Sub
End Class
