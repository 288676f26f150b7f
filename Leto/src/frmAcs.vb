' Lists the zones in edif.zoneH and the ClsImpianto entries in edif.impAcs in two grids, and lets
' the user add, duplicate, delete and edit entries through frmAssocZone. Aggiorna recalculates
' through edif, refills both grids and then has frmMainLeto rebuild its ACS nodes, and every
' change ends by calling it. The selected entry is kept in indImp as a 1-based position, with 0
' meaning none, and the button handlers check it before indexing edif.impAcs.
Imports torvemex.base

Public Class FrmAcs
    ''' <summary>
    ''' 1-based position of the selected row in edif.impAcs, 0 when nothing is selected; it is set
    ''' by grid clicks and by duplication, and cleared after a deletion.
    ''' </summary>
    Dim indImp As Integer
    Private Sub FrmAcs_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Refreshing on every activation picks up changes made in frmAssocZone, which btnMod shows
        ' while this form is hidden.
        Aggiorna()
    End Sub
    Private Sub Aggiorna()
        ' Recalculation runs first so the totals read below are current.
        edif.CalcQimpHacs()
        With grdZoneAcs
            .Rows.Clear()
            If edif.zoneH.Count > 0 Then
                ' All rows are added in one call and then filled by index, with a 1-based row
                ' header.
                .Rows.Add(edif.zoneH.Count)
                For i As Integer = 0 To edif.zoneH.Count - 1
                    Dim zona As ClsZona = edif.zoneH(i)
                    .Rows(i).HeaderCell.Value = (i + 1).ToString
                    .Rows(i).Cells(0).Value = zona.descr
                    .Rows(i).Cells(1).Value = zona.QhwTot.ToString("0.0")
                    ' An IDimpAcs of 0 shows as "-"; other values show as they stand.
                    If zona.IDimpAcs = 0 Then
                        .Rows(i).Cells(2).Value = "-"
                    Else
                        .Rows(i).Cells(2).Value = zona.IDimpAcs.ToString
                    End If
                Next
            End If
        End With
        With grdImpAcs
            .Rows.Clear()
            If edif.impAcs.Count > 0 Then
                .Rows.Add(edif.impAcs.Count)
                For i As Integer = 0 To edif.impAcs.Count - 1
                    Dim imp As ClsImpianto = edif.impAcs(i)
                    .Rows(i).HeaderCell.Value = (i + 1).ToString
                    .Rows(i).Cells(0).Value = imp.descr
                    .Rows(i).Cells(1).Value = imp.QoutTot.ToString("0.0")
                    .Rows(i).Cells(2).Value = imp.generazione.QinTot.ToString("0.0")
                    .Rows(i).Cells(3).Value = imp.Eta.ToString("0.000")
                    .Rows(i).Cells(4).Value = imp.QpNrenTot.ToString("0.0")
                    .Rows(i).Cells(5).Value = imp.QpRenTot.ToString("0.0")
                Next
            End If
        End With
        ' The main form's ACS nodes are rebuilt on each refresh, after the recalculation above.
        frmMainLeto.InitNodiAcs()


    End Sub

    Private Sub frmAcs_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ZenvozoForm.ColForm(Me, My.Resources.leto, applCol)

        ' The form takes the main form's size and becomes its MDI child, so frmMainLeto must
        ' already be an MDI container.
        Size = frmMainLeto.Size
        Me.MdiParent = frmMainLeto

    End Sub

    Private Sub btnAgg_Click(sender As Object, e As EventArgs) Handles btnAgg.Click
        edif.AggNuovoImp(1)
        Aggiorna()
    End Sub

    Private Sub grdImpAcs_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdImpAcs.CellClick
        ' A header click gives RowIndex -1, so indImp becomes 0 and the buttons are disabled; a
        ' row past the end of edif.impAcs disables them too.
        indImp = e.RowIndex + 1
        If indImp > 0 And indImp <= edif.impAcs.Count Then
            btnMod.Enabled = True
            btnDupl.Enabled = True
            btnElim.Enabled = True
            btnZone.Enabled = True

        Else
            btnMod.Enabled = False
            btnDupl.Enabled = False
            btnElim.Enabled = False
            btnZone.Enabled = False
        End If

    End Sub

    Private Sub grdImpAcs_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdImpAcs.CellContentClick

    End Sub

    Private Sub btnMod_Click(sender As Object, e As EventArgs) Handles btnMod.Click
        ' Only the no-selection case is checked; frmAssocZone opens modeless with tipoAss 0 while
        ' this form hides.
        If indImp = 0 Then
            MessageBox.Show("Selezionare l'impianto da modificare")
        Else
            With frmAssocZone
                .tipoAss = 0
                .IDimp = indImp

                .WindowState = FormWindowState.Maximized
                Me.Hide()
                .Show()
            End With
        End If
    End Sub

    Private Sub btnDupl_Click(sender As Object, e As EventArgs) Handles btnDupl.Click
        If indImp < 1 OrElse indImp > edif.impAcs.Count Then
            MsgBox("Selezionare l'impianto da duplicare")
            Exit Sub
        End If
        ' The clone gets a free name before it is appended, and indImp moves to the new last
        ' position: 3 entries become 4 and indImp becomes 4.
        Dim imp As ClsImpianto = edif.impAcs(indImp - 1).Clone
        imp.descr = nomeImp(imp.descr)
        edif.impAcs.Add(imp)
        indImp = edif.impAcs.Count
        With frmAssocZone
            .IDimp = indImp
            .txtDescr.Text = imp.descr
            ' An MDI child cannot be shown with ShowDialog, so the parent link is cleared first.
            .MdiParent = Nothing
            .ShowDialog()
            ' An empty description on return discards the copy; otherwise its input is
            ' recalculated and the grids refreshed.
            If .txtDescr.Text = "" Then
                edif.impAcs.Remove(imp)
            Else
                edif.CalcQinAcs(indImp)
                Aggiorna()
            End If
        End With
    End Sub

    Private Sub btnElim_Click(sender As Object, e As EventArgs) Handles btnElim.Click
        If indImp < 1 OrElse indImp > edif.impAcs.Count Then
            MsgBox("Selezionare l'impianto da eliminare")
        Else
            If MessageBox.Show("Eliminare l'impianto " & edif.impAcs(indImp - 1).descr & "?", "Elimina", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' RemoveAt takes the 0-based index, while AggZoneAcs receives the 1-based position
                ' that was removed.
                edif.impAcs.RemoveAt(indImp - 1)
                edif.AggZoneAcs(indImp)
                indImp = 0
                Aggiorna()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns base(n) for the smallest n from 1 that no entry uses. A trailing "(digit)" is
    ''' stripped first: "Boiler(2)" loses three characters to become "Boiler", and "Boiler(12)"
    ''' loses "12)" and then the leftover "(". With "Boiler(1)" and "Boiler(2)" present, duplicating
    ''' "Boiler(2)" yields "Boiler(3)".
    ''' </summary>
    Private Function nomeImp(ByVal base As String) As String
        Dim i As Integer = 0
        Dim nom As String = base
        Dim trov As Boolean = True
        If base.EndsWith(")") AndAlso Char.IsDigit(base.Substring(base.Length - 2)) Then
            base = base.Substring(0, base.Length - 3)
            If base.EndsWith("(") Then base = base.Substring(0, base.Length - 1)
        End If

        ' Any match restarts the scan with the next n.
        While trov
            i += 1
            nom = base & "(" & i & ")"
            trov = False
            For Each imp As ClsImpianto In edif.impAcs
                If imp.descr = nom Then
                    trov = True
                    Exit For
                End If
            Next
        End While

        Return nom

    End Function

    Private Sub btnZone_Click(sender As Object, e As EventArgs) Handles btnZone.Click
        If indImp < 1 OrElse indImp > edif.impAcs.Count Then
            MsgBox("Selezionare l'impianto a cui associare le zone")
        Else
            With frmAssocZone
                .IDimp = indImp
                .txtDescr.Text = edif.impAcs(indImp - 1).descr
                .MdiParent = Nothing
                .ShowDialog()
                ' An empty description leaves the entry unchanged; otherwise the new name is
                ' stored and its input recalculated.
                If Not .txtDescr.Text = "" Then
                    edif.impAcs(indImp - 1).descr = .txtDescr.Text
                    edif.CalcQinAcs(indImp)
                    Aggiorna()
                End If
            End With
        End If
    End Sub

    Private Sub grdZoneAcs_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdZoneAcs.CellContentClick

    End Sub
End Class
