' Lets the user pick a thermal bridge from the project list in Prog.edif.PonProg and enter its
' lengths and percentages before confirming with OK or Cancel. The field ponte holds the bridge
' being edited. Activated copies ponte into either the nine-row grid (IndConf = 0) or the single
' length/percent text boxes. Every keystroke or cell edit writes back into ponte at once. A row
' click swaps in a clone from the project list but keeps the values already entered, and OK checks
' ponte before closing.
Imports torvemex.base

Public Class FrmPonti
    Public ponte As New ClsGiunto
    Public IndConf As Integer

    ''' <summary>
    ''' Both text boxes replace every typed character with the result of Reali before it reaches the
    ''' box.
    ''' </summary>
    Private Sub TxtLungh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPerc.KeyPress, TxtLungh.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub
    Private Sub TxtLungh_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLungh.KeyUp
        ' Updating ponte on each key release means the check in BtnOK_Click sees the typed length
        ' without any separate save step.
        ponte.Lungh(0) = Val(VirgPunto(TxtLungh.Text))
    End Sub
    Private Sub TxtPerc_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPerc.KeyUp
        ' The percentage is typed as a whole number and stored as a fraction: typing 25 stores
        ' 0.25.
        ponte.Perc(0) = Val(VirgPunto(TxtPerc.Text)) / 100
    End Sub

    Private Sub GrdPon_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdPon.CellClick
        ' Only clicks on data rows in column 2 or beyond select a bridge; the header row (index
        ' -1) and the first two columns are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 2 Then
            ' The row header holds the 1-based position written by CaricaPonProg, so subtracting 1
            ' gives the PonProg index.
            Dim i As Integer = CInt(GrdPon.Rows(e.RowIndex).HeaderCell.Value) - 1
            ponte = Prog.edif.PonProg(i).Clone
            ScriviPon()
            With ponte
                ' The lengths and percentages shown on the form are copied onto the clone, so the
                ' user's input survives a change of bridge.
                If IndConf = 0 Then
                    For j As Integer = 0 To 8
                        .Lungh(j) = Val(VirgPunto(GrdLungh.Rows(j).Cells(0).Value.ToString))
                        .Perc(j) = Val(VirgPunto(GrdLungh.Rows(j).Cells(1).Value.ToString)) / 100
                    Next
                    GrdLungh.CurrentCell = Nothing
                Else
                    .Lungh(0) = Val(VirgPunto(TxtLungh.Text))
                    .Perc(0) = Val(VirgPunto(TxtPerc.Text)) / 100
                End If
            End With
        End If
    End Sub
    Public Sub New()

        InitializeComponent()
        ' Ten rows are added: rows 0–8 map directly to Lungh/Perc indexes 0–8, and row 9 shows the
        ' total.
        Prog.ColForm(Me)
        With GrdLungh
            .Rows.Add(10)
            .Rows(0).HeaderCell.Value = "Orizz."
            .Rows(1).HeaderCell.Value = "Sud"
            .Rows(2).HeaderCell.Value = "SE"
            .Rows(3).HeaderCell.Value = "Est"
            .Rows(4).HeaderCell.Value = "NE"
            .Rows(5).HeaderCell.Value = "Nord"
            .Rows(6).HeaderCell.Value = "NO"
            .Rows(7).HeaderCell.Value = "Ovest"
            .Rows(8).HeaderCell.Value = "SO"
            .Rows(9).HeaderCell.Value = "Totale"
            For i As Integer = 0 To 1
                ' The total row is read-only and painted like ordinary cells, so only code writes
                ' LunghTot there.
                .Rows(9).Cells(i).ReadOnly = True
                .Rows(9).Cells(i).Style.BackColor = .DefaultCellStyle.BackColor
            Next
        End With

    End Sub
    Private Sub FrmPonti_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ponte = ponte.Clone
        CaricaPonProg()
        ScriviPon()
        GrdLungh.Visible = False
        PnlLungh.Visible = False
        With ponte
            If IndConf = 0 Then
                For i As Integer = 0 To 8
                    GrdLungh.Rows(i).Cells(0).Value = .Lungh(i)
                    ' Percentages are shown times 100: a stored 0.5 appears as 50.
                    GrdLungh.Rows(i).Cells(1).Value = 100 * .Perc(i)

                Next
                GrdLungh.Rows(9).Cells(0).Value = .LunghTot
                GrdLungh.CurrentCell = Nothing
                GrdLungh.Visible = True
            Else
                TxtLungh.Text = .Lungh(0).ToString("0.00")
                TxtPerc.Text = (100 * .Perc(0)).ToString("0")
                PnlLungh.Visible = True
            End If
        End With

    End Sub

    Private Sub ScriviPon()
        With ponte
            lblDescr.Text = .Descr
            lblPsi.Text = .Psi.ToString("0.000")
        End With
    End Sub

    Private Sub CaricaPonProg()
        With GrdPon.Rows

            .Clear()
            ' This loop variable shadows the ponte field, so filling the list leaves the bridge
            ' being edited untouched.
            For Each ponte As ClsGiunto In Prog.edif.PonProg
                .Add()
                .Item(.Count - 1).HeaderCell.Value = (Prog.edif.PonProg.IndexOf(ponte) + 1).ToString
                .Item(.Count - 1).Cells(0).Value = ponte.Descr
                .Item(.Count - 1).Cells(1).Value = ponte.Psi
            Next
        End With
        GrdPon.CurrentCell = Nothing
    End Sub

    Private Sub BtnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An empty Descr means no bridge has been chosen yet. A zero total length is checked only
        ' after that.
        If ponte.Descr = "" Then
            MessageBox.Show("Selezionare il ponte termico da inserire", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf ponte.LunghTot = 0 Then
            MessageBox.Show("Inserire la lunghezza del ponte termico", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Only the control that is currently visible can take focus, so just one of these two
            ' calls has any effect.
            TxtLungh.Focus()
            GrdLungh.Focus()
        Else
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub GrdLungh_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdLungh.CellEndEdit
        If e.ColumnIndex = 1 Then
            With GrdLungh.Rows(e.RowIndex).Cells(1)
                Dim valore As Object = .Value
                ' ValCella receives the cell value by reference with the bounds 0 and 100, and its
                ' result is written back to the cell before it is parsed.
                ValCella(valore, 0, 100, 0)
                .Value = valore
            End With
            ' The grid row index is used directly as the Perc index; row 9 never reaches this code
            ' because it is read-only.
            ponte.Perc(e.RowIndex) = Val(VirgPunto(GrdLungh.Rows(e.RowIndex).Cells(1).Value.ToString)) / 100
        Else
            With GrdLungh.Rows(e.RowIndex).Cells(0)
                Dim valore As Object = .Value
                ValCella(valore, 0, -1, 0)
                .Value = valore
            End With
            ponte.Lungh(e.RowIndex) = Val(VirgPunto(GrdLungh.Rows(e.RowIndex).Cells(0).Value.ToString))
        End If
        ' The total is refreshed after every edit, so row 9 always matches ponte.LunghTot.
        GrdLungh.Rows(9).Cells(0).Value = ponte.LunghTot.ToString
    End Sub
End Class
