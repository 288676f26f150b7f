' A modal dialog for choosing or entering one ClsGiunto record (category, description and linear
' transmittance Psi) and returning it through the public ponte field with DialogResult.OK. In the
' "certified" mode the user types the category, description and Psi. In the "calculated" mode the
' user picks a row from the SQLite table ponti and chooses its internal or external Psi. Category
' lists come from the OleDb table catPon. An optional percentage factor scales the displayed Psi,
' and it is applied to ponte.Psi only once, when OK is pressed.
Imports torvemex.base
Imports System.Data.SQLite

Public Class FrmArchPon
    Public ponte As New ClsGiunto
    Dim cat$
    Dim psiE#, psiI#
    ''' <summary>
    ''' Multiplier applied to Psi; it stays 1 while the split checkbox is off, and a typed 50 gives
    ''' 0.5.
    ''' </summary>
    Dim fattRip# = 1
    Private Sub TxtPsiP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPsiP.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtPsiP_KeyUp(sender As Object, e As EventArgs) Handles txtPsiP.KeyUp
        ' Psi is updated on every key release, so BtnOK_Click sees the typed value without the
        ' field losing focus.
        ponte.Psi = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPsiP.Text))
    End Sub
    Sub New()
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
        ' Only categories with bModAgg=0 are loaded, each listed as "cat - descr" in both combos.
        Dim rd As OleDb.OleDbDataReader, cmd As New OleDb.OleDbCommand("SELECT * FROM catPon WHERE bModAgg=0 ORDER BY ID", conn)
        rd = cmd.ExecuteReader
        Do While rd.Read
            cboCat.Items.Add(rd("cat").ToString & " - " & rd("descr").ToString)
            CboCatDN.Items.Add(rd("cat").ToString & " - " & rd("descr").ToString)
        Loop
        ' This entry has no "-", so the parsing in CboCat_SelectedIndexChanged throws, and its
        ' Catch turns it into an empty category filter.
        cboCat.Items.Add("Tutti i ponti")
        rd.Close()
        ZenvozoIO.CaricaPonti(grdPon, cat, txtFiltro.Text)
        Panel1.BringToFront()
    End Sub
    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub FrmArchPon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both mode options are cleared first, so a new record opens with no panel chosen.
        ' Checking option 0 for an existing record fires RbtDato_CheckedChanged, which fills the
        ' certified fields.
        GrpDato.Controls.OfType(Of RadioButton).ToList.ForEach(
                    Sub(x)
                        x.Checked = False
                    End Sub)
        If Not String.IsNullOrEmpty(ponte.Descr) Then
            GrpDato.Controls.OfType(Of RadioButton).Where(Function(x) x.TabIndex = 0).ToList.ForEach(
                        Sub(x)
                            x.Checked = True
                        End Sub)
        End If
        lblPsi.Text = (ponte.Psi * fattRip).ToString("0.000")
    End Sub

    Private Sub TxtDescrPon_KeyUp(sender As Object, e As EventArgs) Handles txtDescrPon.KeyUp
        ponte.Descr = txtDescrPon.Text
    End Sub
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If ponte.Descr = "" Then
            MessageBox.Show("Inserire la descrizione", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescrPon.Focus()
            Exit Sub
        End If
        If ponte.Psi = 0 Then
            MessageBox.Show("Inserire la trasmittanza lineare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPsiP.Focus()
            Exit Sub
        End If
        ' ponte.Psi holds the unscaled value until this point, so the factor is applied exactly
        ' once. For example, 0.200 at 50% is returned as 0.100.
        ponte.Psi *= fattRip
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub RbtDato_CheckedChanged(sender As Object, e As EventArgs) Handles rbtDatoCalc.CheckedChanged, rbtDatoCert.CheckedChanged
        Dim rb As RadioButton = sender
        If rb.Checked Then
            If Convert.ToByte(rb.TabIndex) = 0 Then
                'certificato
                grpDatoNoto.BringToFront()
                CboCatDN.SelectedIndex = -1
                For i = 0 To CboCatDN.Items.Count - 1
                    Dim s As Object = CboCatDN.Items(i)
                    ' This cuts the item text before " - ". For "A - descr", IndexOf gives 2, so
                    ' the length is 1 and the result is "A".
                    If s.ToString.Substring(0, s.ToString.IndexOf("-") - 1) = ponte.Cat Then
                        CboCatDN.SelectedIndex = i
                        Exit For
                    End If
                Next
                txtDescrPon.Text = ponte.Descr
                txtPsiP.Text = ponte.Psi.ToString("0.000")
            Else
                'calcolato
                grpDatoCalc.BringToFront()
                grpPsi.Controls.OfType(Of RadioButton).ToList.ForEach(
                            Sub(x) x.Checked = False)
                ' The internal/external option whose TabIndex equals Prog.edif.bMisInt is checked,
                ' which fires RbtPsi_CheckedChanged.
                grpPsi.Controls.OfType(Of RadioButton).Where(Function(x) x.TabIndex = Prog.edif.bMisInt).ToList.ForEach(
                            Sub(x) x.Checked = True)
                ' Clearing the current cell leaves no grid row looking selected after a mode
                ' switch.
                grdPon.CurrentCell = Nothing
            End If
        End If
    End Sub
    Private Sub CboCat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCat.SelectedIndexChanged
        If cboCat.SelectedIndex >= 0 Then
            Try
                ' An item without "-" makes the length negative, so Substring throws and the Catch
                ' sets cat to empty.
                cat = cboCat.SelectedItem.ToString.Substring(0, cboCat.SelectedItem.ToString.IndexOf("-") - 1)
            Catch
                cat = ""
            End Try
            ZenvozoIO.CaricaPonti(grdPon, cat, txtFiltro.Text)
        End If
    End Sub

    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ZenvozoIO.CaricaPonti(grdPon, cat, txtFiltro.Text)
    End Sub

    Private Sub RbtPsi_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPsiI.CheckedChanged, rbtPsiE.CheckedChanged

        Dim rb As RadioButton = sender
        If rb.Checked Then
            ' TabIndex 1 means internal, anything else external. psiI and psiE are the values from
            ' the last grid click and stay 0 before any click.
            ponte.Psi = If(Convert.ToByte(rb.TabIndex) = 1, psiI, psiE)
            lblPsi.Text = (ponte.Psi * fattRip).ToString("0.000")
        End If
    End Sub

    Private Sub GrdPon_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdPon.CellClick
        If e.RowIndex >= 0 Then
            ' The row ID comes from the header cell, which GrdPon_CellFormatting fills from the
            ' bound row's first column.
            Dim id% = grdPon.Rows(e.RowIndex).HeaderCell.Value
            Dim rd As SQLiteDataReader, cmd As New SQLiteCommand("SELECT * FROM ponti WHERE ID=@id", connUte)
            cmd.Parameters.AddWithValue("@id", id)
            rd = cmd.ExecuteReader
            ' The ID is expected to match exactly one row, and the result of Read is not checked.
            rd.Read() 'una riga sola
            ponte.Cat = rd("cat").ToString
            ponte.Descr = rd("descr").ToString
            psiE = CDbl(rd("PsiEst"))
            psiI = CDbl(rd("PsiInt"))
            rd.Close()
            cmd.Dispose()
            ' With neither coefficient chosen, Psi is set to 0, so BtnOK_Click will refuse to
            ' close until a choice is made.
            If Not (rbtPsiE.Checked Or rbtPsiI.Checked) Then
                MessageBox.Show("Selezionare il coefficiente lineare esterno o interno", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ponte.Psi = 0
                rbtPsiE.Focus()
            Else
                ponte.Psi = If(rbtPsiI.Checked, psiI, psiE)
            End If
            ' A zero Psi shows a blank label rather than 0.000.
            lblPsi.Text = If(ponte.Psi = 0, "", (ponte.Psi * fattRip).ToString("0.000"))

        End If

    End Sub
    Private Sub ChkRipart_CheckedChanged(sender As Object, e As EventArgs) Handles chkRipart.CheckedChanged
        If chkRipart.Checked Then
            pnlFattRip.Visible = True
            ' The factor defaults to 50%, so a Psi of 0.200 is displayed as 0.100.
            If txtFattRip.Text = "" Then txtFattRip.Text = "50"
            fattRip = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtFattRip.Text)) / 100
        Else
            pnlFattRip.Visible = False
            fattRip = 1
        End If
        lblPsi.Text = (ponte.Psi * fattRip).ToString("0.000")
    End Sub
    Private Sub TxtFattRip_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFattRip.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub CboCatDN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCatDN.SelectedIndexChanged
        If CboCatDN.SelectedIndex >= 0 Then
            Try
                ponte.Cat = CboCatDN.SelectedItem.ToString.Substring(0, CboCatDN.SelectedItem.ToString.IndexOf("-") - 1)
            Catch
                ponte.Cat = ""
            End Try
            ' The reference value shown is looked up from the parsed category, which is empty when
            ' parsing failed.
            LblPsiRif.Text = Prog.PsiRif(ponte.Cat).ToString
        End If
    End Sub

    Private Sub TxtFattRip_TextChanged(sender As Object, e As EventArgs) Handles txtFattRip.TextChanged
        ' The percentage is recomputed on every edit, and the label is refreshed to the scaled
        ' Psi.
        fattRip = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtFattRip.Text)) / 100
        lblPsi.Text = (ponte.Psi * fattRip).ToString("0.000")
    End Sub

    Private Sub GrdPon_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdPon.CellFormatting
        If e.RowIndex >= 0 Then
            Dim dgrRow As DataGridViewRow = grdPon.Rows(e.RowIndex)
            Dim dataRow As System.Data.DataRowView = TryCast(dgrRow.DataBoundItem, System.Data.DataRowView)
            If dataRow IsNot Nothing Then
                Dim valorViewer As String = dataRow.Row.Item(0).ToString()
                ' The header is written only when it differs, which avoids redundant assignments
                ' on each formatting pass.
                If dgrRow.HeaderCell.Value Is Nothing OrElse dgrRow.HeaderCell.Value.ToString <> valorViewer Then
                    dgrRow.HeaderCell.Value = valorViewer ' Asignar el valor obtenido al HeaderCell de la fila actual
                End If
            End If
        End If
    End Sub

End Class
