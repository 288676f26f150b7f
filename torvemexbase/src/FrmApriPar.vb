''' <summary>
''' A dialog form that lists stored wall records in grdPar, filtered by orientation, filter text and
''' a chosen data source, and lets the user inspect, open or delete them. Each action gets a new
''' ClsPareteTermica from the caller's CallNewParete delegate and loads it with Apri, using the
''' table pair chosen by product name and bDB. A clicked row shows its material layers and chart.
''' Checked rows can be deleted, passed one by one to CallAddParete, or, for a single row, returned
''' in Tag with DialogResult OK. The colChk checkbox column decides which buttons are enabled, and
''' every rebind of the grid resets that state.
''' </summary>
Public Class FrmApriPar
    ''' <summary>
    ''' Holds the selected source, copied from the TabIndex of the checked radio button; 1 reads
    ''' table pareti11552 through conn, any other value reads through connUte, and deletion is only
    ''' enabled when it is 2.
    ''' </summary>
    Private bDB As Byte
    Public CallNewParete As Func(Of ClsPareteTermica)
    Public CallAddParete As Action(Of ClsPareteTermica)
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)
        ' If this changes the button's state, the CheckedChanged handler sets bDB from the
        ' button's TabIndex and loads the grid.
        Me.rbtDBute.Checked = True
    End Sub

    Private Sub FrmApriPar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Under Apollo the source choice is hidden, and every load uses the pannelli tables
        ' whatever bDB holds.
        If My.Application.Info.ProductName = "Apollo" Then
            Me.pnlApri.Visible = False
        End If
        Carica()
    End Sub
    Private Sub Carica()
        ' Every change of orientation, filter text or source reloads the grid through this one
        ' call, using the current values of all three.
        CaricaPareti(grdPar, cboOrient.SelectedIndex, txtFiltro.Text, bDB)
    End Sub
    Private Sub CboOrient_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboOrient.SelectedIndexChanged
        ' Index -1 means no orientation is chosen, so the grid is unbound before reloading.
        If cboOrient.SelectedIndex = -1 Then
            grdPar.DataSource = Nothing
        End If
        Carica()
    End Sub
    Private Sub GrdPar_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdPar.CellClick
        If e.RowIndex >= 0 Then
            ' The ID comes from the row header, which the CellFormatting handler fills from the
            ' bound row.
            Dim ID As Integer = CInt(grdPar.Rows(e.RowIndex).HeaderCell.Value)
            Dim p As ClsPareteTermica = CallNewParete?.Invoke()
            If My.Application.Info.ProductName = "Apollo" Then
                ' Apollo passes the ID as the first of the two ID arguments with 0 in the second;
                ' the other sources swap them.
                p.Apri(connUte, "pannelli", "pannelliMat", ID, 0, "")
            Else
                If bDB = 1 Then
                    p.Apri(conn, "pareti11552", "paretiMat", 0, ID, "")
                Else
                    p.Apri(connUte, "pareti", "paretiMat", 0, ID, "")
                End If
            End If
            ' Adds one grid row per material in list order, with headers numbered from 1; clearing
            ' CurrentCell leaves no row highlighted.
            With grdMat
                .Rows.Clear()
                For i As Integer = 0 To p.materiali.Count - 1
                    .Rows.Add()
                    .Rows(i).HeaderCell.Value = (i + 1).ToString
                    .Rows(i).Cells(0).Value = p.materiali(i).cat
                    .Rows(i).Cells(1).Value = p.materiali(i).Descr
                    .Rows(i).Cells(2).Value = p.materiali(i).Spess
                    .Rows(i).Cells(3).Value = p.materiali(i).MassaSup
                    .Rows(i).Cells(4).Value = p.materiali(i).Res
                Next
                .CurrentCell = Nothing
            End With
            p.Grafico(picGraf)
        End If
    End Sub

    Private Sub BtnElim_Click(sender As Object, e As EventArgs) Handles btnElim.Click
        If MessageBox.Show("Eliminare gli elementi selezionati?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
            ' Each checked row is deleted by the ID in the first column of its bound DataRowView,
            ' always through connUte, and the grid is reloaded once after the loop.
            For Each item As DataGridViewRow In grdPar.Rows.Cast(Of DataGridViewRow)().Where(Function(x) CBool(x.Cells("colChk").Value))
                Dim ID As Integer = CInt(DirectCast(item.DataBoundItem, DataRowView).Row(0))
                Dim p As ClsPareteTermica = CallNewParete?.Invoke()
                If My.Application.Info.ProductName = "Apollo" Then
                    p.Elimina(connUte, ID, "pannelli", "ID")
                Else
                    p.Elimina(connUte, ID, "pareti", "IDpar")
                End If
            Next
            Carica()
        End If
    End Sub

    Private Sub BtnApriMany_Click(sender As Object, e As EventArgs) Handles btnApriMany.Click
        Cursor.Current = Cursors.WaitCursor
        ' Each checked row is loaded into its own new object and passed to CallAddParete; the form
        ' stays open, and the wait cursor is reset after the loop.
        For Each item As DataGridViewRow In grdPar.Rows.Cast(Of DataGridViewRow)().Where(Function(x) CBool(x.Cells("colChk").Value))
            Dim ID As Integer = CInt(DirectCast(item.DataBoundItem, DataRowView).Row(0))
            Dim p As ClsPareteTermica = CallNewParete?.Invoke()
            If My.Application.Info.ProductName = "Apollo" Then
                p.Apri(connUte, "pannelli", "pannelliMat", ID, 0, "")
            ElseIf bDB = 1 Then
                p.Apri(conn, "pareti11552", "paretiMat", 0, ID, "")
            Else
                p.Apri(connUte, "pareti", "paretiMat", 0, ID, "")
            End If
            CallAddParete?.Invoke(p)
        Next
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnApri1_Click(sender As Object, e As EventArgs) Handles btnApri1.Click
        ' Takes the header ID of the first checked row; the button is only enabled when exactly
        ' one row is checked.
        Dim ID As Integer = CInt(grdPar.Rows.Cast(Of DataGridViewRow)().Where(Function(x) CBool(x.Cells("colChk").Value)).FirstOrDefault.HeaderCell.Value)
        Dim p As ClsPareteTermica = CallNewParete?.Invoke()
        If My.Application.Info.ProductName = "Apollo" Then
            p.Apri(connUte, "pannelli", "pannelliMat", ID, 0, "")
        Else
            If bDB = 1 Then
                p.Apri(conn, "pareti11552", "paretiMat", 0, ID, "")
            Else
                p.Apri(connUte, "pareti", "paretiMat", 0, ID, "")
            End If
        End If
        ' The caller reads the loaded object from Tag after the dialog returns OK.
        Me.Tag = p

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        Carica()
    End Sub

    Private Sub RbtDBute_CheckedChanged(sender As Object, e As EventArgs) Handles rbtDBute.CheckedChanged, rbtDBtr.CheckedChanged
        Dim rdb As RadioButton = DirectCast(sender, RadioButton)
        If rdb.Checked Then
            ' The button's TabIndex doubles as the source code, so a button with TabIndex 1 sets
            ' bDB to 1. Only the newly checked button acts, because the handler runs for both
            ' buttons.
            bDB = Convert.ToByte(rdb.TabIndex)
            Carica()
        End If
    End Sub

    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged
        Dim r As DataGridViewRow
        ' Checking the header box sets every row, so the buttons follow the total row count. For
        ' example, 1 row enables open-one, while 3 rows enable open-many and, when bDB is 2,
        ' delete.
        For Each r In grdPar.Rows
            r.Cells("colChk").Value = ChkSel.Checked
        Next
        grdPar.CurrentCell = Nothing
        Dim t As Integer = grdPar.Rows.Count
        btnApriMany.Enabled = ChkSel.Checked AndAlso t > 0
        btnApri1.Enabled = ChkSel.Checked AndAlso t = 1
        btnElim.Enabled = bDB = 2 AndAlso ChkSel.Checked AndAlso t > 0
    End Sub

    Private Sub GrdPar_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles grdPar.ColumnWidthChanged
        ' Keeps the header checkbox placed over column 0 when column widths change, and once when
        ' the form is shown.
        DisegnaChkSelInGrd(ChkSel, grdPar, 0)
    End Sub

    Private Sub FrmApriPar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DisegnaChkSelInGrd(ChkSel, grdPar, 0)
    End Sub

    Private Sub GrdPar_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles grdPar.CurrentCellDirtyStateChanged
        If grdPar.CurrentCell.RowIndex >= 0 AndAlso grdPar.CurrentCell.ColumnIndex >= grdPar.Columns.IndexOf(grdPar.Columns("colChk")) AndAlso grdPar.IsCurrentCellDirty AndAlso grdPar.CurrentCell.ColumnIndex = grdPar.Columns.IndexOf(grdPar.Columns("colChk")) Then
            ' Commits the checkbox edit at once so the count below sees the new value. For
            ' example, two checked rows enable open-many and delete but not open-one.
            grdPar.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Dim t As Integer = grdPar.Rows.Cast(Of DataGridViewRow)().Count(Function(x) Convert.ToBoolean(x.Cells("colChk").Value))
            btnApriMany.Enabled = t > 0
            btnApri1.Enabled = t = 1
            btnElim.Enabled = bDB = 2 AndAlso t > 0
        End If
    End Sub

    Private Sub GrdPar_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles grdPar.DataBindingComplete
        ' A rebind drops all earlier selections, so the buttons, the header box, the materials
        ' grid and the chart are reset.
        btnApriMany.Enabled = False
        btnApri1.Enabled = False
        btnElim.Enabled = False
        ChkSel.Checked = False
        grdMat.Rows.Clear()
        picGraf.Image = Nothing
    End Sub
    Private Sub GrdPar_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdPar.CellFormatting
        If e.RowIndex >= 0 Then
            Dim currentRow As DataGridViewRow = grdPar.Rows(e.RowIndex)
            Dim dataCurrentRow As DataRowView = TryCast(currentRow.DataBoundItem, DataRowView)
            If dataCurrentRow IsNot Nothing Then
                ' The first column of the bound row is the record ID; the header is written only
                ' when it is empty or holds a different value.
                Dim dataItem As String = dataCurrentRow.Row(0).ToString()
                If currentRow.HeaderCell.Value Is Nothing OrElse currentRow.HeaderCell.Value.ToString() <> dataItem Then
                    ' The header cell holds the record ID taken from the first column of the bound
                    ' row. The click and open-one handlers read the ID back from here.
                    currentRow.HeaderCell.Value = dataItem
                End If
            End If
        End If
    End Sub
End Class
