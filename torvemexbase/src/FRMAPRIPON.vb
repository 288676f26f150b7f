' Lists records in GrdPon, filtered by the category in CboCat and the text in TxtFiltro, and lets
' the user tick rows to open or delete them. Every reload goes through ZenvozoIO.CaricaPonti, and
' each rebind clears the ticks and disables both action buttons. Open and delete turn each row's
' catDescr back into a category key with a reverse lookup. They build an object through
' CallNewPonte, and opened objects are passed to CallAddPonte. The owner assigns the two
' delegates, and may set cat, before the form loads.
Imports System.Data.OleDb
Public Class FrmApriPon

    ''' <summary>
    ''' Factory from category key to ClsInvolucro, used by both open and delete, so it must be
    ''' assigned before those buttons are used.
    ''' </summary>
    Public CallNewPonte As Func(Of String, ClsInvolucro)
    Public CallAddPonte As Action(Of ClsInvolucro)


    ''' <summary>
    ''' Category code used as the grid filter; empty means every category. A value set before Load
    ''' locks CboCat to that one category, and otherwise combo selection rewrites it.
    ''' </summary>
    Public cat As String = ""


    ''' <summary>
    ''' Fills cbo with "cat - descr" entries from the catPon rows whose bModAgg matches, ordered by
    ''' ID. CboCat_SelectedIndexChanged parses that " - " format back.
    ''' </summary>
    Private Sub CaricaCatPon(ByRef cbo As ComboBox, ByVal BmodAgg As Byte)

        cbo.Items.Clear()
        Dim cmd As New OleDbCommand(String.Format("SELECT * FROM catPon WHERE bModAgg={0} ORDER BY ID", BmodAgg), ZenvozoIO.conn)

        Dim rdr As OleDbDataReader = cmd.ExecuteReader
        While rdr.Read
            cbo.Items.Add(rdr("cat").ToString & " - " & rdr("descr").ToString)
        End While
        rdr.Close()

    End Sub

    Private Sub FrmApriPon_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        If cat = "" Then
            CaricaCatPon(CboCat, 0)
            ' This entry has no "-", so the parse in CboCat_SelectedIndexChanged throws and cat
            ' becomes "", which loads all categories.
            CboCat.Items.Insert(0, "Tutti i ponti")
            CboCat.SelectedIndex = 0
            CboCat.Enabled = True
        Else
            CboCat.Items.Clear()
            ' Item1 of the categoriePonti value is the description, kept in the same "cat - descr"
            ' form so the parse still yields cat.
            CboCat.Items.Add(cat & " - " & ZenvozoStringhe.categoriePonti(cat).Item1)
            CboCat.SelectedIndex = 0
            CboCat.Enabled = False
        End If
    End Sub

    Private Sub BtnElim_Click(sender As Object, e As EventArgs) Handles BtnElim.Click
        If MessageBox.Show("Eliminare gli elementi selezionati?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Reverse map from description to key. If several keys share a description, FirstOrDefault
        ' takes the first one, and an unknown description gives Nothing.
        Dim lkp = ZenvozoStringhe.categoriePonti.ToLookup(Function(x) x.Value.Item1, Function(x) x.Key)

        For Each r As DataGridViewRow In GrdPon.Rows.Cast(Of DataGridViewRow).Where(Function(x) CBool(x.Cells("colChk").Value))
            Dim iID As Integer = CInt(DirectCast(r.DataBoundItem, DataRowView).Row(0))
            Dim dataItem As DataRowView = TryCast(r.DataBoundItem, DataRowView)
            Dim key As String = lkp(dataItem.Row("catDescr").ToString).FirstOrDefault
            CallNewPonte?.Invoke(key).Elimina(ZenvozoIO.connUte, iID, "", "")

        Next

        ' Rebinding fires DataBindingComplete, which resets the buttons and ChkSel.
        ZenvozoIO.CaricaPonti(GrdPon, cat, TxtFiltro.Text)

    End Sub

    Private Sub BtnApriMany_Click(sender As Object, e As EventArgs) Handles BtnApriMany.Click
        Cursor.Current = Cursors.WaitCursor

        'Prima apriamo tutti i ponti
        Dim lkp = ZenvozoStringhe.categoriePonti.ToLookup(Function(x) x.Value.Item1, Function(x) x.Key)
        For Each r As DataGridViewRow In GrdPon.Rows.Cast(Of DataGridViewRow).Where(Function(x) CBool(x.Cells("colChk").Value))


            Dim iID As Integer = CInt(DirectCast(r.DataBoundItem, DataRowView).Row(0))

            Dim dataItem As DataRowView = TryCast(r.DataBoundItem, DataRowView)
            Dim key As String = lkp(dataItem.Row("catDescr").ToString).FirstOrDefault

            Dim element = CallNewPonte?.Invoke(key)
            element.Apri(ZenvozoIO.connUte, iID)
            ' Each opened object is handed on only after Apri has loaded it from connUte.
            CallAddPonte?.Invoke(element)


        Next
        Cursor.Current = Cursors.Default
    End Sub

    Public Sub New()
        InitializeComponent()
        ZenvozoIO.Prog.ColForm(Me)
    End Sub

    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles TxtFiltro.TextChanged
        ZenvozoIO.CaricaPonti(GrdPon, cat, TxtFiltro.Text)
    End Sub

    Private Sub CboCat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCat.SelectedIndexChanged
        If CboCat.SelectedIndex >= 0 Then
            Try
                ' For "A1 - Descr", IndexOf("-") is 3, so Substring(0, 2) gives "A1" and the space
                ' before the dash is dropped.
                cat = CboCat.SelectedItem.ToString.Substring(0, CboCat.SelectedItem.ToString.IndexOf("-") - 1)
            Catch ex As Exception
                cat = ""
            End Try
            ZenvozoIO.CaricaPonti(GrdPon, cat, TxtFiltro.Text)
        End If
    End Sub

    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged
        For Each r As DataGridViewRow In GrdPon.Rows
            r.Cells("colChk").Value = ChkSel.Checked
        Next
        ' Clears the current cell, so no checkbox stays in edit mode with a stale value.
        GrdPon.CurrentCell = Nothing
        Dim sel As Integer = GrdPon.Rows.Count
        ' Buttons are enabled only when everything is ticked and the grid has rows.
        BtnApriMany.Enabled = ChkSel.Checked() AndAlso sel > 0
        BtnElim.Enabled = ChkSel.Checked() AndAlso sel > 0
    End Sub

    Private Sub GrdPon_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles GrdPon.ColumnWidthChanged
        ' Keeps ChkSel drawn over the header of column 0 as widths change.
        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdPon, 0)
    End Sub

    Private Sub FrmApriPon_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdPon, 0)
    End Sub

    Private Sub GrdPon_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles GrdPon.CurrentCellDirtyStateChanged
        If GrdPon.CurrentCell.RowIndex < 0 Then Exit Sub
        ' Ignores edits in columns before the checkbox column.
        If GrdPon.CurrentCell.ColumnIndex < GrdPon.Columns.IndexOf(GrdPon.Columns("colChk")) Then Exit Sub

        If GrdPon.IsCurrentCellDirty AndAlso GrdPon.CurrentCell.ColumnIndex = GrdPon.Columns.IndexOf(GrdPon.Columns("colChk")) Then
            ' Commits the checkbox at once; until then Value keeps its old state and the count
            ' below would lag one click behind.
            GrdPon.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Dim sel As Integer = GrdPon.Rows.Cast(Of DataGridViewRow).Count(Function(x) Convert.ToBoolean(x.Cells("colChk").Value))
            BtnApriMany.Enabled = sel > 0
            BtnElim.Enabled = sel > 0
        End If
    End Sub

    Private Sub GrdPon_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdPon.DataBindingComplete
        ' New rows arrive unticked, so both actions are disabled. Clearing ChkSel also fires its
        ' handler, which unticks any rows.
        BtnApriMany.Enabled = False
        BtnElim.Enabled = False
        ChkSel.Checked = False
    End Sub

    Private Sub GrdPon_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles GrdPon.CellFormatting
        If e.RowIndex < 0 Then Exit Sub

        Dim row As DataGridViewRow = GrdPon.Rows(e.RowIndex)
        Dim dataItem As DataRowView = TryCast(row.DataBoundItem, DataRowView)

        If dataItem IsNot Nothing Then
            Dim expected As String = dataItem.Row(0).ToString()
            ' Compared first, so the header is written only when it differs from the row ID.
            If row.HeaderCell.Value Is Nothing OrElse row.HeaderCell.Value.ToString() <> expected Then
                ' The header cell carries column 0 of the bound row, the record ID.
                row.HeaderCell.Value = expected
            End If
        End If

    End Sub
End Class
