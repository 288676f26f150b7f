' Edits the flow-rate inputs of a ClsCarico load object and shows the flows it computes, in m³/h.
' The caller assigns the public carico field before the form is activated. Each activation runs
' Carica, which copies carico into the text boxes, radio buttons and transfer grid. Edits flow
' back through the change handlers: each one writes a single carico field and calls Aggiorna,
' which reruns CalcCarico and refreshes the result grids. The transfer grid keeps one row per
' two-element entry of carico.QvTransfer, in the same order, followed by a read-only total row.
Imports torvemex.base

Public Class FrmCalcPortate
    ''' <summary>
    ''' The caller must set this before the form is shown, because Activated, every change handler
    ''' and Aggiorna read it without a null check.
    ''' </summary>
    Public carico As ClsCarico
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ColForm(Me, My.Resources.leto, applCol)
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        With GrdQvOpen
            ' Aggiorna fills these three fixed rows by index 0 to 2, so it relies on this row
            ' count.
            .Rows.Add(3)
            .Rows(0).HeaderCell.Value = "attraverso facciata 1"
            .Rows(1).HeaderCell.Value = "attraverso facciata 2"
            .Rows(2).HeaderCell.Value = "tra facciata 1 e facciata 2"
            .TopLeftHeaderCell.Value = "Portate [m³/h]"
            .ClearSelection()

        End With
        CaricaGrdQv(Me.GrdQv)
    End Sub

    Private Sub RbtPerm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtPerm1.CheckedChanged, RbtPerm2.CheckedChanged, RbtPerm3.CheckedChanged
        Dim bx As RadioButton = sender
        ' Unchecking the previously selected button also raises CheckedChanged, so only the newly
        ' checked button writes to carico.
        If bx.Checked Then
            ' Carica maps Perm values 1, 2 and 3 back to RbtPerm1 to RbtPerm3, so each button's
            ' Tag must convert to its own value for the round trip to hold.
            carico.Perm = bx.Tag
            Aggiorna()
        End If
    End Sub

    Private Sub RbtScherm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtScherm1.CheckedChanged, RbtScherm2.CheckedChanged, RbtScherm3.CheckedChanged
        Dim bx As RadioButton = sender
        If bx.Checked Then
            ' The Tags follow the same convention as the RbtPerm buttons, with Scherm values 1 to
            ' 3 matching RbtScherm1 to RbtScherm3.
            carico.Scherm = bx.Tag
            Aggiorna()
        End If
    End Sub

    Private Sub RbtEspUna_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtEspUna.CheckedChanged, RbtEspMult.CheckedChanged
        Dim bx As RadioButton = sender
        If bx.Checked Then
            carico.BespMult = bx.Tag
            ' The facade 2 panels appear only when BespMult is 1. Carica checks RbtEspMult for
            ' that value, so RbtEspMult's Tag must convert to 1.
            PnlAreaFacc2.Visible = carico.BespMult = 1
            PnlAltFacc2.Visible = carico.BespMult = 1
            If carico.BespMult = 1 Then
                ' Ab, Ac and Ad are resynced from the current box text before recalculating.
                carico.Ab = Val(VirgPunto(TxtAreaB.Text))
                carico.Ac = Val(VirgPunto(TxtAreaC.Text))
                carico.Ad = Val(VirgPunto(TxtAreaD.Text))
            End If
            Aggiorna()
        End If
    End Sub

    Private Sub FrmCalcPortate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Setting Text and Checked here raises the TextChanged and CheckedChanged handlers. Each field
    ''' is therefore written back through Val, and CalcCarico runs once per raised handler before
    ''' the final Aggiorna.
    ''' </summary>
    Private Sub Carica()
        With carico
            TxtAreaA.Text = .Aa.ToString
            TxtAreaB.Text = .Ab.ToString
            TxtAreaC.Text = .Ac.ToString
            TxtAreaD.Text = .Ad.ToString
            TxtH1.Text = .H1.ToString
            TxtH2.Text = .H2.ToString
            TxtH12.Text = .H12.ToString
            Select Case .Scherm
                Case 1
                    RbtScherm1.Checked = True
                Case 2
                    RbtScherm2.Checked = True
                Case 3
                    RbtScherm3.Checked = True
            End Select
            Select Case .Perm
                Case 1
                    RbtPerm1.Checked = True
                Case 2
                    RbtPerm2.Checked = True
                Case 3
                    RbtPerm3.Checked = True
            End Select
            If .BespMult = 1 Then
                RbtEspMult.Checked = True
            Else
                RbtEspUna.Checked = True
            End If
        End With
        TxtHg.Text = carico.Hgz.ToString
        GrpQvSupExh.Visible = carico.TipoVent > 0
        ' These two boxes update carico only on KeyUp, so setting their Text here writes nothing
        ' back.
        TxtQveSup.Text = carico.QvSup.ToString
        TxtQveExt.Text = carico.QvExh.ToString
        With GrdQvTransf

            ' The rows are rebuilt as one per QvTransfer entry plus the total row. Any exception
            ' from clearing or adding rows is swallowed, and the fill below still runs.
            Try
                .Rows.Clear()
                .Rows.Add(carico.QvTransfer.Count + 1)
            Catch
            End Try
            ' Example: with two entries, rows 0 and 1 hold the pairs and row 2 becomes the total
            ' row. Column 2 shows "-" as the delete cell that GrdQvTransf_CellClick handles.
            For i As Integer = 0 To carico.QvTransfer.Count - 1
                With .Rows(i)
                    .HeaderCell.Value = (i + 1).ToString
                    .Cells(0).Value = carico.QvTransfer(i)(0).ToString("0.0")
                    .Cells(1).Value = carico.QvTransfer(i)(1).ToString("0.0")
                    .Cells(2).Value = "-"
                End With
            Next

            ' The row index equals the entry count, which makes this the last row. Only column 0
            ' shows the total.
            With .Rows(carico.QvTransfer.Count)
                .HeaderCell.Value = "Totale"
                .Cells(0).Value = carico.QvTransferTot.ToString("0.0")
                .DefaultCellStyle.BackColor = Color.White
                .ReadOnly = True
            End With
            BtnAddTransf.Width = .RowHeadersWidth
            .ClearSelection()
        End With
        Aggiorna()

    End Sub
    ''' <summary>
    ''' CalcCarico is rerun and every computed flow is pushed to the grids. This needs the three
    ''' GrdQvOpen rows created in the constructor.
    ''' </summary>
    Private Sub Aggiorna()
        carico.CalcCarico()
        With GrdQvOpen
            .Rows(0).Cells(0).Value = carico.QvOpenFac1th.ToString("0.0")
            .Rows(0).Cells(1).Value = carico.QvOpenFac1w.ToString("0.0")
            .Rows(0).Cells(2).Value = carico.QvOpenFac1.ToString("0.0")
            .Rows(1).Cells(0).Value = carico.QvOpenFac2th.ToString("0.0")
            .Rows(1).Cells(1).Value = carico.QvOpenFac2w.ToString("0.0")
            .Rows(1).Cells(2).Value = carico.QvOpenFac2.ToString("0.0")
            .Rows(2).Cells(0).Value = carico.QvOpenFac12th.ToString("0.0")
            .Rows(2).Cells(1).Value = carico.QvOpenFac12w.ToString("0.0")
            .Rows(2).Cells(2).Value = carico.QvOpenFac12.ToString("0.0")
            .ClearSelection()
        End With
        AggiornaGrdQv(Me.GrdQv, carico)
        ' Carica sets the text boxes before it rebuilds the transfer grid, so Aggiorna can run
        ' while this grid is still empty. The guard skips the total cell in that case.
        If GrdQvTransf.Rows.Count > 0 Then
            GrdQvTransf.Rows(GrdQvTransf.Rows.Count - 1).Cells(0).Value = carico.QvTransferTot.ToString("0.0")
        End If
    End Sub

    Private Sub TxtAreaA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAreaA.TextChanged
        ' Val reads only the leading number of what VirgPunto returns and gives 0 when there is
        ' none.
        carico.Aa = Val(VirgPunto(TxtAreaA.Text))
        Aggiorna()
    End Sub

    Private Sub TxtAreaB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAreaB.TextChanged
        carico.Ab = Val(VirgPunto(TxtAreaB.Text))
        Aggiorna()
    End Sub

    Private Sub TxtAreaC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAreaC.TextChanged
        carico.Ac = Val(VirgPunto(TxtAreaC.Text))
        Aggiorna()
    End Sub

    Private Sub TxtAreaD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAreaD.TextChanged
        carico.Ad = Val(VirgPunto(TxtAreaD.Text))
        Aggiorna()
    End Sub

    Private Sub TxtArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAreaA.KeyPress, TxtAreaB.KeyPress, TxtAreaC.KeyPress, TxtAreaD.KeyPress
        ' Each typed character is replaced by whatever Reali returns before it reaches the box.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtQvComb.KeyPress, TxtHg.KeyPress, TxtQveExt.KeyPress, TxtQveSup.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' The form is hidden instead of closed, so the instance and its carico reference survive.
        ' Showing it again raises Activated and reloads the controls.
        Me.Hide()
    End Sub

    Private Sub TxtH1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtH1.TextChanged
        carico.H1 = Val(VirgPunto(TxtH1.Text))
        Aggiorna()
    End Sub

    Private Sub TxtH2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtH2.TextChanged
        carico.H2 = Val(VirgPunto(TxtH2.Text))
        Aggiorna()
    End Sub

    Private Sub TxtH12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtH12.TextChanged
        carico.H12 = Val(VirgPunto(TxtH12.Text))
        Aggiorna()
    End Sub

    Private Sub TxtH_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtH1.KeyPress, TxtH2.KeyPress, TxtH12.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub FrmCalcPortate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation, not only the first, so changes made to carico elsewhere
        ' are picked up whenever the form regains focus.
        Carica()
    End Sub

    Private Sub TxtQvComb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQvComb.TextChanged
        carico.QvComb = Val(VirgPunto(TxtQvComb.Text))
        Aggiorna()
    End Sub

    Private Sub TxtHg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHg.TextChanged
        carico.Hgz = Val(VirgPunto(TxtHg.Text))
        Aggiorna()
    End Sub

    Private Sub BtnAddTransf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddTransf.Click
        ' New Double(1) {} is a zero-filled pair with indices 0 and 1, matching grid columns 0 and
        ' 1.
        carico.QvTransfer.Add(New Double(1) {})
        ' Inserting at Rows.Count - 1 puts the new row above the total row. Example: with two
        ' entries the total sits at row 2; after the add the list holds three, the new row takes
        ' index 2 (Count - 1) and the total moves to row 3. No recalculation runs here.
        GrdQvTransf.Rows.Insert(GrdQvTransf.Rows.Count - 1)
        With GrdQvTransf.Rows(carico.QvTransfer.Count - 1)
            .HeaderCell.Value = carico.QvTransfer.Count
            .Cells(0).Value = "0,0"
            .Cells(1).Value = "0,0"
            .Cells(2).Value = "-"
        End With
    End Sub

    Private Sub GrdQvTransf_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdQvTransf.CellClick
        ' This acts only on the "-" column of a data row: RowIndex -1 is the column header and the
        ' last row is the total.
        If e.ColumnIndex = 2 And e.RowIndex >= 0 And e.RowIndex <> GrdQvTransf.Rows.Count - 1 Then
            If MessageBox.Show("Eliminare il flusso " & e.RowIndex + 1 & "?", "Elimina", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
            ' The list entry and the grid row are removed at the same index so they stay aligned,
            ' and the loop then renumbers the headers from that index on. Example: deleting row 1
            ' of three moves the old row 2 to index 1, shown as "2".
            carico.QvTransfer.RemoveAt(e.RowIndex)
            GrdQvTransf.Rows.RemoveAt(e.RowIndex)
            For i As Integer = e.RowIndex To carico.QvTransfer.Count - 1
                GrdQvTransf.Rows(i).HeaderCell.Value = (i + 1).ToString
            Next
            Aggiorna()
        End If


    End Sub

    Private Sub GrdQvTransf_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdQvTransf.CellEndEdit
        ' Only the two value columns of data rows map to QvTransfer, so the row and column indexes
        ' address the pair directly.
        If e.ColumnIndex < 0 Or e.ColumnIndex > 1 Or e.RowIndex = GrdQvTransf.Rows.Count - 1 Then Exit Sub
        Dim cella As DataGridViewCell = GrdQvTransf.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ValCella(cella.Value, 0, -1, 0)
        ' The value is reread from the cell after ValCella runs, so what is stored is whatever the
        ' cell holds at that point.
        Dim valNew As Double = Val(VirgPunto(GrdQvTransf.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
        carico.QvTransfer(e.RowIndex)(e.ColumnIndex) = valNew
        Aggiorna()
    End Sub

    ''' <summary>
    ''' QvSup is updated in TxtQveSup_KeyUp, not here.
    ''' </summary>
    Private Sub TxtQveSup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQveSup.TextChanged
    End Sub

    Private Sub TxtQveSup_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQveSup.KeyUp
        ' KeyUp fires only for keyboard input, so Text set by Carica never reaches carico through
        ' this path.
        carico.QvSup = Val(VirgPunto(TxtQveSup.Text))
        Aggiorna()
    End Sub

    Private Sub TxtQveExt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQveExt.TextChanged
    End Sub

    Private Sub TxtQveExt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQveExt.KeyUp
        ' As with TxtQveSup, only keystrokes update QvExh.
        carico.QvExh = Val(VirgPunto(TxtQveExt.Text))
        Aggiorna()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PnlAreaFacc2.Paint

    End Sub

    Private Sub PnlQvComb_Paint(sender As Object, e As PaintEventArgs) Handles PnlQvComb.Paint

    End Sub
End Class
