''' <summary>
''' Shows the building's transport items in a grid and lets the user add, edit, clone or delete
''' them. Carica rebuilds the grid from Prog.edif.trasporti each time the form is activated, so
''' returning from an editor form shows its changes. The combo box sets the type letter that the add
''' button uses. Each row header holds the item's 1-based list position, which CellClick uses to
''' find the item.
''' </summary>
Public Class FrmTrasporto
    Private Sub FrmTrasporto_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Carica()
    End Sub
    Private Sub Carica()
        With grdTrasporto.Rows
            .Clear()
            ' Rows.Add(count) rejects a count of zero, so an empty list leaves the grid cleared.
            If Prog.edif.trasporti.Count > 0 Then
                .Add(Prog.edif.trasporti.Count)
                For i As Integer = 0 To Prog.edif.trasporti.Count - 1
                    Dim tr As ClsTrasporto = Prog.edif.trasporti.Item(i)
                    ' CellClick reads this number back as id and uses id - 1 as the list index.
                    .Item(i).HeaderCell.Value = (i + 1).ToString
                    .Item(i).Cells(0).Value = tr.Tipo
                    .Item(i).Cells(1).Value = tr.descr
                    .Item(i).Cells(2).Value = tr.QelTot.ToString("0.0")
                    ' Both totals scale QelTot by the first element of an array, e.g. 10 × 2.5
                    ' shows "25.0".
                    .Item(i).Cells(3).Value = (tr.QelTot * fPnr(0)).ToString("0.0")
                    .Item(i).Cells(4).Value = (tr.QelTot * fPr(0)).ToString("0.0")
                Next
            End If
        End With
    End Sub
    Dim tipo As String = ""

    Public Sub New()

        InitializeComponent()
        Prog.ColForm(Me)
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt()
    End Sub

    Private Sub CboTrasp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTrasp.SelectedIndexChanged
        If cboTrasp.SelectedIndex < 0 Then
            btnAgg.Enabled = False
            tipo = ""
        Else
            btnAgg.Enabled = True
            ' Only the first character of the item's text is kept, e.g. "S…" gives "S".
            tipo = cboTrasp.SelectedItem.ToString.Substring(0, 1)
        End If
    End Sub

    Private Sub BtnAgg_Click(sender As Object, e As EventArgs) Handles btnAgg.Click
        Dim ogg As New ClsTrasporto(tipo)
        ogg.descr = "Nuovo " & Strasp(tipo)
        Prog.edif.trasporti.Add(ogg)
        Carica()
    End Sub

    Private Sub GrdTrasporto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdTrasporto.CellClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 5 Then
            Dim id As Integer = CInt(grdTrasporto.Rows(e.RowIndex).HeaderCell.Value)

            Select Case e.ColumnIndex
                Case 5
                    ' Types "S" and "M" open FrmScalaMob and all others open FrmAscens.
                    If (Prog.edif.trasporti(id - 1).Tipo = "S") Or (Prog.edif.trasporti(id - 1).Tipo = "M") Then
                        FrmScalaMob.IDtrasp = id
                        Me.Hide()
                        FrmScalaMob.Show()
                    Else
                        FrmAscens.IDtrasp = id
                        Me.Hide()
                        FrmAscens.Show()
                    End If

                Case 6
                    Dim trasp As ClsTrasporto = Prog.edif.trasporti(id - 1).Clone
                    Prog.edif.trasporti.Add(trasp)

                Case 7
                    If MessageBox.Show("Eliminare " & Prog.edif.trasporti(id - 1).descr & "?", "Elimina",
                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Prog.edif.trasporti.RemoveAt(id - 1)
                    End If
            End Select
            ' Clone appends and delete shifts later positions, so the grid is rebuilt to keep
            ' header ids in step with the list.
            If e.ColumnIndex > 5 Then Carica()
        End If
    End Sub
End Class
