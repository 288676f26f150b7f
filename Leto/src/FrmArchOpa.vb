' Edits one ClsPareteLeto held in the public field parete, which the caller sets before showing
' the form and reads back after an OK result. Radio buttons in GrpDato choose how the data are
' given, and the chosen button's TabIndex is stored as parete.tipoDato. One mode fills text boxes
' the user types into; the others pick a stored element from grdPareti and show its layers. Each
' control writes its value straight into parete on KeyUp or CheckedChanged, and Carica and
' CaricaParMat refresh the dependent controls. Setting Checked from code raises the handlers, so
' the routines uncheck a group before checking the wanted button.
Imports torvemex.base

Public Class FrmArchOpa
    ''' <summary>
    ''' Must be set before the form loads: Load reads Descr and tipoDato from it, and BtnStrat_Click
    ''' may replace it with another object.
    ''' </summary>
    Public parete As ClsPareteLeto

    Private Sub FrmArchOpa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' All buttons are unchecked first, so checking the one that matches tipoDato is a real
        ' change and raises its handler, which fills the matching panel. With an empty Descr no
        ' button is checked.
        GrpDato.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(ByVal x As RadioButton)
                                                                   x.Checked = False
                                                               End Sub)
        Panel1.BringToFront()
        If Not String.IsNullOrEmpty(parete.Descr) Then
            GrpDato.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(ByVal x As RadioButton)
                                                                       x.Checked = (x.TabIndex = parete.tipoDato)
                                                                   End Sub)
        End If
        Carica()
    End Sub

    ''' <summary>
    ''' Resets the exterior surface controls from Bint. The handler is detached while the box is
    ''' unchecked, so the reset does not write Bint back. Once the handler is reattached, the box
    ''' becomes checked only when Bint is 0, which fires ChkSupEst_CheckedChanged to show grpSupEst
    ''' and load colour and Eps.
    ''' </summary>
    Private Sub Carica()
        RemoveHandler chkSupEst.CheckedChanged, AddressOf ChkSupEst_CheckedChanged
        chkSupEst.Checked = False
        grpSupEst.Visible = False
        ' pnlYie is hidden when Orient is -1, bChius is 1 or Bint is 1; every handler that changes
        ' one of these three repeats the same test.
        pnlYie.Visible = Not (parete.Orient = -1 Or parete.bChius = 1 Or parete.Bint = 1)
        AddHandler chkSupEst.CheckedChanged, AddressOf ChkSupEst_CheckedChanged
        chkSupEst.Checked = Not CType(parete.Bint, Boolean)
        pnlIncl.Visible = False
    End Sub

    Private Sub GrdPareti_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdPareti.CellClick
        If e.RowIndex >= 0 Then
            ' The header holds the column 0 value written by GrdPar_CellFormatting, and it is used
            ' here as the key passed to Apri.
            Dim i As Integer = grdPareti.Rows(e.RowIndex).HeaderCell.Value
            ' tipoDato 1 reads from ZenvozoIO.conn and the pareti11552 table; any other mode reads
            ' from connUte and pareti.
            If parete.tipoDato = 1 Then
                parete.Apri(ZenvozoIO.conn, "pareti11552", "paretiMat", 0, i, "")
            Else
                parete.Apri(ZenvozoIO.connUte, "pareti", "paretiMat", 0, i, "")
            End If
            ' tipoDato is taken again from the checked GrpDato button, so the mode stays the
            ' selected one after Apri loads the record. First needs one button to be checked.
            parete.tipoDato = GrpDato.Controls.OfType(Of RadioButton).Where(Function(x) x.Checked = True).First.TabIndex
            Carica()
            CaricaParMat()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds grdMat with one row per layer of parete.materiali, each headed by its 1-based
    ''' position (the third layer shows 3), then redraws picGraf from parete.
    ''' </summary>
    Private Sub CaricaParMat()
        With grdMat
            .Rows.Clear()
            Dim j As Integer = 0
            For Each m As ClsMateriale In parete.materiali
                .Rows.Add()
                .Rows(j).HeaderCell.Value = (j + 1).ToString
                .Rows(j).Cells(0).Value = m.cat
                .Rows(j).Cells(1).Value = m.Descr
                .Rows(j).Cells(2).Value = m.Spess
                .Rows(j).Cells(3).Value = m.MassaSup
                .Rows(j).Cells(4).Value = m.Res
                j += 1
            Next
            ' Clearing CurrentCell leaves no layer selected after the rebuild.
            .CurrentCell = Nothing
        End With
        parete.Grafico(picGraf)
    End Sub

    Private Sub RbtDatoMis_CheckedChanged(sender As Object, e As EventArgs) Handles rbtDatoMis.CheckedChanged
        If rbtDatoMis.Checked Then
            parete.tipoDato = rbtDatoMis.TabIndex
            grpDatoMis.BringToFront()
            grpSupEst.Visible = False
            pnlIncl.Visible = False
            ' Unchecking first makes the check below a change even if the same button was already
            ' on. Checking a button raises RbtOrient_CheckedChanged, which writes its Tag back
            ' into Orient and so leaves Orient as it was.
            grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(ByVal x As RadioButton)
                                                                         x.Checked = False
                                                                     End Sub)
            grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(ByVal x As RadioButton)
                                                                         x.Checked = (CType(x.Tag, Integer) = If(parete.Orient = -2, 0, parete.Orient))
                                                                     End Sub)
            chkChius.Checked = (parete.bChius = 1)

            ' Carica runs after chkChius and the orientation are set, so its pnlYie test sees the
            ' stored bChius and Orient.
            Carica()

            txtDescrOpa.Text = parete.Descr
            ' Values are shown with fixed decimals: a U of 0.3 becomes 0.300 and a ChiInt of 12
            ' becomes 12.0.
            txtU.Text = parete.U.ToString("0.000")
            TxtChiInt.Text = parete.ChiInt.ToString("0.0")
            txtSpess.Text = parete.Spess.ToString("0.000")
            txtYie.Text = parete.Yie.ToString("0.000")
        End If
    End Sub

    Private Sub RbtDato_CheckedChanged(sender As Object, e As EventArgs) Handles rbtDatoCalc.CheckedChanged, rbtDatoTr.CheckedChanged
        Dim bot As RadioButton = CType(sender, RadioButton)
        If bot.Checked Then
            parete.tipoDato = bot.TabIndex
            grpDatoCalc.BringToFront()
            ' The list is filtered by the orientation index, the filter text and the new mode;
            ' Carica and CaricaParMat then show the element already in parete.
            ZenvozoIO.CaricaPareti(grdPareti, cboOrient.SelectedIndex, txtFiltro.Text, parete.tipoDato)
            Carica()
            CaricaParMat()
        End If
    End Sub

    Private Sub TxtDescr_KeyUp(sender As Object, e As EventArgs) Handles txtDescrOpa.KeyUp
        parete.Descr = txtDescrOpa.Text
    End Sub

    Private Sub TxtU_KeyUp(sender As Object, e As KeyEventArgs) Handles txtU.KeyUp
        ' U, ChiInt and Spess come from the layers whenever any exist, so a typed value replaces
        ' them only after the user agrees and the layers are cleared. Answering No keeps the old
        ' U, and once the layers are cleared later keystrokes no longer ask.
        If parete.materiali.Any Then
            Dim result As DialogResult = MessageBox.Show("La trasmittanza è calcolata a partire dalla stratigrafia. Inserendo una nuova trasmittanza, la stratigrafia andrà persa. Continuare?", "!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If result = System.Windows.Forms.DialogResult.No Then Exit Sub
            parete.materiali.Clear()
        End If
        ' The text goes through VirgPunto and then Val on every key release, so parete.U follows
        ' the box as it is typed.
        parete.U = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtU.Text))
    End Sub

    Private Sub TxtChi_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtChiInt.KeyUp
        ' Same rule as TxtU_KeyUp, applied to ChiInt.
        If parete.materiali.Any Then
            Dim result As DialogResult = MessageBox.Show("La capacità termica è calcolata a partire dalla stratigrafia. Inserendo una nuova capacità, la stratigrafia andrà persa. Continuare?", "!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If result = System.Windows.Forms.DialogResult.No Then Exit Sub
            parete.materiali.Clear()
        End If
        parete.ChiInt = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtChiInt.Text))
    End Sub

    Private Sub TxtSpess_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSpess.KeyUp
        ' Same rule again, for Spess.
        If parete.materiali.Any Then
            Dim result As DialogResult = MessageBox.Show("Lo spessore è calcolato a partire dalla stratigrafia. Inserendo un nuovo spessore, la stratigrafia andrà persa. Continuare?", "!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If result = System.Windows.Forms.DialogResult.No Then Exit Sub
            parete.materiali.Clear()
        End If

        parete.Spess = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtSpess.Text))

    End Sub

    Private Sub TxtYie_KeyUp(sender As Object, e As EventArgs) Handles txtYie.KeyUp
        parete.Yie = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtYie.Text))
    End Sub

    Private Sub RbtCol_CheckedChanged(sender As Object, e As EventArgs) Handles rbtColChiaro.CheckedChanged, rbtColMedio.CheckedChanged, rbtColScuro.CheckedChanged
        Dim bot As RadioButton = CType(sender, RadioButton)
        ' The box is reset on every change, including the event for the button being unchecked, so
        ' 0.0 remains when no colour is checked.
        txtAlpha.Text = "0.0"
        If bot.Checked Then
            ' The button's TabIndex is stored as IndCol, and Alpha is then read back from SupEst
            ' after IndCol is set.
            parete.SupEst.IndCol = bot.TabIndex
            txtAlpha.Text = parete.SupEst.Alpha.ToString

        End If
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEps.KeyPress, txtAlpha.KeyPress, TxtChiInt.KeyPress, txtYie.KeyPress, txtIncl.KeyPress, txtU.KeyPress
        ' Each typed character is replaced by whatever ZenvozoUtil.Reali returns for it.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtAlpha_KeyUp(sender As Object, e As EventArgs) Handles txtAlpha.KeyUp
        parete.SupEst.Alpha = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtAlpha.Text))
    End Sub

    Private Sub TxtEps_KeyUp(sender As Object, e As EventArgs) Handles txtEps.KeyUp
        parete.SupEst.Eps = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEps.Text))
    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)

    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' An empty Descr blocks OK. In mode 0 the user is sent to the description box; in other
        ' modes it means no stored element has been opened from the list.
        If parete.Descr = "" Then
            If parete.tipoDato = 0 Then
                System.Windows.Forms.MessageBox.Show("Inserire la descrizione", "!", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                txtDescrOpa.Focus()
            Else
                System.Windows.Forms.MessageBox.Show("Selezionare la struttura da inserire", "!", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If
        ' Only a U of exactly 0 is rejected here.
        If parete.U = 0 Then
            System.Windows.Forms.MessageBox.Show("Inserire la trasmittanza", "!", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            txtU.Focus()
            Exit Sub
        End If

        ' Setting DialogResult before Close lets the caller see OK and then read parete.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ChkSupEst_CheckedChanged(sender As Object, e As EventArgs) Handles chkSupEst.CheckedChanged
        ' Bint is the inverse of the box: checked gives 0 and unchecked gives 1.
        parete.Bint = Convert.ToByte(Not chkSupEst.Checked)
        grpSupEst.Visible = chkSupEst.Checked
        pnlYie.Visible = Not (parete.Orient = -1 Or parete.bChius = 1 Or parete.Bint = 1)

        If chkSupEst.Checked Then
            ' Unchecking first makes the following check raise RbtCol_CheckedChanged for the
            ' button whose TabIndex equals IndCol, which refreshes txtAlpha.
            grpColore.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(ByVal x As RadioButton)
                                                                         x.Checked = False
                                                                     End Sub)
            grpColore.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(ByVal x As RadioButton)
                                                                         x.Checked = (parete.SupEst.IndCol = CByte(x.TabIndex))
                                                                     End Sub)
            txtEps.Text = parete.SupEst.Eps.ToString
        End If
    End Sub

    Private Sub GrdPar_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdPareti.CellFormatting
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = grdPareti.Rows(e.RowIndex)

            ' 1. Controllo robusto: Verifica che il "DataBoundItem" sia una DataRowView e prova a leggere l'indice dalla colonna 0
            Dim drv As System.Data.DataRowView = TryCast(row.DataBoundItem, System.Data.DataRowView)

            If drv IsNot Nothing Then
                ' Legge il valore della colonna 0
                Dim valoreColonnaZero As String = drv.Row.Item(0).ToString

                ' 2. Solo se il valore letto è diverso da quello attuale, aggiorna l'intestazione
                If row.HeaderCell.Value Is Nothing OrElse row.HeaderCell.Value.ToString <> valoreColonnaZero Then
                    row.HeaderCell.Value = valoreColonnaZero
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The list is reloaded on every text change, using the current orientation and mode.
    ''' </summary>
    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ZenvozoIO.CaricaPareti(grdPareti, cboOrient.SelectedIndex, txtFiltro.Text, parete.tipoDato)
    End Sub

    Private Sub CboOrient_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboOrient.SelectedIndexChanged
        ' With no orientation chosen, both grids and the drawing are emptied instead of loading a
        ' list.
        If cboOrient.SelectedIndex = -1 Then
            grdPareti.Rows.Clear()
            grdMat.Rows.Clear()
            picGraf.Image = Nothing
        Else
            ZenvozoIO.CaricaPareti(grdPareti, cboOrient.SelectedIndex, txtFiltro.Text, parete.tipoDato)
        End If
    End Sub
    Private Sub RbtOrient_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOrientOrizz.CheckedChanged, rbtOrientVert.CheckedChanged, rbtOrientPav.CheckedChanged
        Dim bot As RadioButton = CType(sender, RadioButton)
        ' An Orient of -2 is shown as ceiling, so checking the ceiling button for it keeps the stored value.
        If bot.Checked AndAlso Not (parete.Orient = -2 AndAlso CType(bot.Tag, Integer) = 0) Then
            parete.Orient = bot.Tag
            pnlYie.Visible = Not (parete.Orient = -1 Or parete.bChius = 1 Or parete.Bint = 1)
        End If
    End Sub
    Private Sub ChkChius_CheckedChanged(sender As Object, e As EventArgs) Handles chkChius.CheckedChanged
        ' Convert.ToByte turns the check into 1 when checked and 0 when not.
        parete.bChius = Convert.ToByte(chkChius.Checked)
        pnlYie.Visible = Not (parete.Orient = -1 Or parete.bChius = 1 Or parete.Bint = 1)

    End Sub
    Private Sub BtnStrat_Click(sender As Object, e As EventArgs) Handles btnStrat.Click
        ' The mode is saved because parete may be replaced below.
        Dim tipoDat As Byte = parete.tipoDato

        Using frm As FrmParete = New FrmParete()
            ' FrmParete edits a clone, so cancelling leaves parete as it was. CallNewParete gives
            ' FrmParete a factory for new elements built with Prog.Clima.
            frm.Parete = parete.Clone
            frm.CallNewParete = Function() New ClsPareteLeto(Prog.Clima)
            If frm.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            parete = CType(frm.Parete, ClsPareteLeto)
            ' Unchecking all buttons before checking the saved mode makes its handler run even if
            ' that button was already checked, so the panels reload from the new parete.
            GrpDato.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(ByVal x As RadioButton)
                                                                       x.Checked = False
                                                                   End Sub)
            GrpDato.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(ByVal x As RadioButton)
                                                                       x.Checked = (x.TabIndex = tipoDat)
                                                                   End Sub)
        End Using
    End Sub
End Class
