' Lists saved windows in grdFin, filtered by txtFiltro, and lets the user tick rows in the colChk
' column to delete them, open them all, or open one. Every reload goes through Carica, after which
' GrdFin_DataBindingComplete clears all ticks and disables the three action buttons. Ticking rows
' re-enables the buttons according to how many rows are ticked. Opening needs the caller to set
' CallNewFinestra, which creates each ClsInvolucro. Opening many passes each window to
' CallAddFinestra, while opening one returns it through Tag with DialogResult OK.
Imports System.Windows.Forms

Public Class FrmApriFin
    Public CallNewFinestra As Func(Of ClsInvolucro)
    Public CallAddFinestra As Action(Of ClsInvolucro)
    Private Sub FrmApriFin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Carica()
    End Sub

    Private Sub Carica()
        ' Rebinding the grid here fires GrdFin_DataBindingComplete, so every reload, including one
        ' on each filter keystroke, discards the current ticks.
        ZenvozoIO.CaricaFinestre(grdFin, txtFiltro.Text)
    End Sub

    Private Sub BtnElim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElim.Click
        ' Any answer except No goes ahead, which with YesNo buttons means only Yes.
        If MessageBox.Show("Eliminare gli elementi selezionati?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
            For Each r As DataGridViewRow In grdFin.Rows.Cast(Of DataGridViewRow).Where(Function(x) CBool(x.Cells("colChk").Value))
                ' The id is the first column of the bound row, so that value must
                ' convert to Integer.
                Dim id As Integer = CInt(DirectCast(r.DataBoundItem, DataRowView).Row(0))
                Dim fin As New ClsFinestra(ZenvozoIO.Prog.Clima)
                fin.Elimina(ZenvozoIO.connUte, id, "", "")
            Next
            ' The grid is reloaded once, after all the ticked rows are processed, so it stops
            ' listing the deleted entries.
            Carica()
        End If
    End Sub

    Private Sub BtnApriMany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApriMany.Click
        Cursor.Current = Cursors.WaitCursor
        For Each r As DataGridViewRow In grdFin.Rows.Cast(Of DataGridViewRow).Where(Function(x) CBool(x.Cells("colChk").Value))
            Dim id As Integer = CInt(DirectCast(r.DataBoundItem, DataRowView).Row(0))
            Dim fin As ClsInvolucro = CallNewFinestra?.Invoke()
            fin.Apri(ZenvozoIO.connUte, id)
            CallAddFinestra?.Invoke(fin)
        Next
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnApri1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApri1.Click
        ' Takes the first ticked row. The button is enabled only when exactly one row is ticked.
        Dim r As DataGridViewRow = grdFin.Rows.Cast(Of DataGridViewRow).Where(Function(x) CBool(x.Cells("colChk").Value)).FirstOrDefault
        ' The header cell holds the first column's value as text, written by
        ' GrdFin_CellFormatting, so it converts to the same id that the other handlers read from
        ' Row(0).
        Dim id As Integer = r.HeaderCell.Value
        Dim fin As ClsInvolucro = CallNewFinestra?.Invoke()
        fin.Apri(ZenvozoIO.connUte, id)
        ' After OK, the caller reads the opened window from Tag.
        Me.Tag = fin
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub


    Public Sub New()
        MyBase.New
        InitializeComponent

        ZenvozoIO.Prog.ColForm(Me)
    End Sub

    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        Carica()
    End Sub

    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged
        For Each r As DataGridViewRow In grdFin.Rows
            r.Cells("colChk").Value = ChkSel.Checked
        Next
        ' Clearing the current cell leaves no checkbox cell in edit mode after the values are set
        ' in code.
        grdFin.CurrentCell = Nothing
        Dim ct As Integer = grdFin.Rows.Count
        btnApriMany.Enabled = ChkSel.Checked AndAlso ct > 0
        ' Select-all enables single open only when the grid has exactly one row. For example,
        ' ticking all of 3 rows enables open-many and delete but not open-one.
        btnApri1.Enabled = ChkSel.Checked AndAlso ct = 1
        btnElim.Enabled = ChkSel.Checked AndAlso ct > 0
    End Sub

    Private Sub GrdFin_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles grdFin.ColumnWidthChanged
        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, grdFin, 0)
    End Sub

    Private Sub FrmApriFin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, grdFin, 0)
    End Sub

    Private Sub GrdFin_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles grdFin.CurrentCellDirtyStateChanged
        If Me.grdFin.CurrentCell.RowIndex >= 0 AndAlso
           Me.grdFin.CurrentCell.ColumnIndex >= Me.grdFin.Columns.IndexOf(Me.grdFin.Columns("colChk")) AndAlso
          Me.grdFin.IsCurrentCellDirty Then
            If Me.grdFin.CurrentCell.ColumnIndex = Me.grdFin.Columns.IndexOf(Me.grdFin.Columns("colChk")) Then
                ' Commits the checkbox at once, because a ticked cell's Value is only updated
                ' after the edit is committed. For example, with 2 rows already ticked, ticking a
                ' third gives tot = 3, which disables btnApri1.
                Me.grdFin.CommitEdit(DataGridViewDataErrorContexts.Commit)
                Dim tot As Integer = grdFin.Rows.Cast(Of DataGridViewRow).Count(Function(x) Convert.ToBoolean(x.Cells("colChk").Value))
                btnApriMany.Enabled = tot > 0
                btnApri1.Enabled = tot = 1
                btnElim.Enabled = tot > 0
            End If
        End If
    End Sub

    Private Sub GrdFin_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles grdFin.DataBindingComplete
        btnApriMany.Enabled = False
        btnApri1.Enabled = False
        btnElim.Enabled = False
        ' If ChkSel was ticked, unticking it here runs ChkSel_CheckedChanged, which clears every
        ' row's tick.
        ChkSel.Checked = False
    End Sub

    Private Sub GrdFin_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdFin.CellFormatting
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = grdFin.Rows(e.RowIndex)
            Dim drv As DataRowView = TryCast(row.DataBoundItem, DataRowView)
            If drv IsNot Nothing Then
                Dim idName As String = drv.Row(0).ToString()
                ' The header is written only when it differs from the id, so repeated formatting
                ' passes leave it unchanged.
                If row.HeaderCell.Value Is Nothing OrElse row.HeaderCell.Value.ToString() <> idName Then
                    row.HeaderCell.Value = idName
                End If
            End If
        End If
    End Sub
End Class
