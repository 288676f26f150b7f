' Edits one ClsFinestra object held in the public finestra field and shows the figures derived
' from it. Carica copies the stored values into the controls. After that, each control event
' writes its value back into finestra and reprints the derived values that depend on it (U, Ushut,
' Ucorr, GglSh, Psi, Fshut), so the object rather than the controls holds the current state.
' TipoDato, chosen by a radio group, decides which of three panels is in front and whether the
' detailed controls are filled. Clicking a grid row replaces finestra with a record opened through
' ZenvozoIO.connUte, and OK closes only after four required values pass validation.
Imports torvemex.base


Public Class FrmArchFin

    ''' <summary>
    ''' Public and built with Prog.Clima; Load calls Carica, so a value assigned here before the
    ''' form is shown is what the controls display. GrdFin_CellClick replaces the object outright,
    ''' so a reference taken earlier goes on pointing at the old instance.
    ''' </summary>
    Public finestra As New ClsFinestra(Prog.Clima)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)
        ' The grid is filled once here, before Load runs, so GrdFin_CellFormatting has rows to
        ' label by the time the form appears.
        ZenvozoIO.CaricaFinestre(grdFin, "")

    End Sub

    ''' <summary>
    ''' Edits are written into finestra as they are made, so cancelling does not undo them; the
    ''' caller only gets DialogResult.Cancel as a signal.
    ''' </summary>
    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure. They test finestra, not the text
    ''' boxes, so a value counts only once its KeyUp or TextChanged handler has stored it, and zero
    ''' counts as missing.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If finestra.Descr = "" Then
            MessageBox.Show("Inserire la descrizione", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtDescr.Focus()
            Exit Sub
        End If
        ' This is the only check that shows its warning without moving focus.
        If finestra.Area = 0 Then
            MessageBox.Show("Inserire l'area", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If finestra.U = 0 Then
            MessageBox.Show("Inserire la trasmittanza", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtUw.Focus()
            Exit Sub
        End If
        If finestra.Trasp.Ggln = 0 Then
            MessageBox.Show("Inserire il fattore di trasmissione solare", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtG.Focus()
            Exit Sub
        End If
        DialogResult = DialogResult.OK
        Close()

    End Sub


    ''' <summary>
    ''' All radios are unchecked first so that checking the matching one always raises
    ''' CheckedChanged, even if the designer left it checked. That handler brings the panels forward
    ''' and calls Carica. If no TabIndex equals TipoDato, nothing is checked and only Panel1 stays
    ''' in front; Carica on the last line still fills the controls.
    ''' </summary>
    Private Sub FrmArchFin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GrpDato.Controls.OfType(Of RadioButton).ToList().ForEach(Sub(x) x.Checked = False)
        Panel1.BringToFront()
        GrpDato.Controls.OfType(Of RadioButton).ToList().ForEach(Sub(x) x.Checked = (x.TabIndex = finestra.TipoDato))
        Carica()
    End Sub

    ''' <summary>
    ''' Each radio's TabIndex is the TipoDato code it stands for, and Panel1, grpDatoSempl and
    ''' grdFin are matched on the same number. Only the checked radio acts, because the one being
    ''' unchecked raises the event too.
    ''' </summary>
    Private Sub RbtDato_CheckedChanged(sender As Object, e As EventArgs) Handles rbtDatoSempl.CheckedChanged, rbtDatoCert.CheckedChanged, rbtDatoCalc.CheckedChanged

        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            finestra.TipoDato = rbt.TabIndex
            ' Every control whose TabIndex equals the new code is raised, so one code can bring
            ' more than one of the three to the front.
            Dim pannelli As List(Of Control) = (New Control() {Panel1, grpDatoSempl, grdFin}).Where(Function(ctrl) ctrl.TabIndex = finestra.TipoDato).ToList()
            pannelli.ForEach(Sub(ctrl) ctrl.BringToFront())
            Carica()
            ' Leaves the grid with no current cell after the reload.
            grdFin.CurrentCell = Nothing

        End If

    End Sub

    ''' <summary>
    ''' One handler serves eight boxes. txtUg, txtUf, txtLg and txtPsi are not in the list, so their
    ''' keystrokes reach the box unchanged.
    ''' </summary>
    Private Sub TxtDouble_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
txtDeltaR.KeyPress, TxtQ.KeyPress, txtRid.KeyPress, txtArea.KeyPress, txtFf.KeyPress, txtEps.KeyPress, txtG.KeyPress, txtUw.KeyPress

        ' Every keystroke is filtered through ZenvozoUtil.Reali before it reaches the box.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)

    End Sub


    ''' <summary>
    ''' Setting each combo to -1 and then to the real index makes SelectedIndexChanged fire even
    ''' when the index is unchanged. Each combo's handler then writes the value back into finestra
    ''' and reprints its dependents. Stored indices are 1-based and shown minus one, except
    ''' TipoTapp, Scherm.Tipo and IndGas, which are used as they are.
    ''' </summary>
    Private Sub Carica()

        With finestra
            txtDescr.Text = .Descr
            txtArea.Text = .Area.ToString("0.00")
            txtUw.Text = .U.ToString("0.000")
            ' Ff is shown as its complement: a stored Ff of 0.25 appears as 0.75, and TxtFf_KeyUp
            ' stores 1 − 0.75 = 0.25 again.
            txtFf.Text = (1 - .Ff).ToString("0.00")
            cboNrVetri.SelectedIndex = -1
            ' This selection runs CboNrVetri_SelectedIndexChanged. When TipoDato is 1, that
            ' handler rebuilds cboSpessF's list before the detailed block below selects from it.
            cboNrVetri.SelectedIndex = .Trasp.NrVetri - 1
            txtEps.Text = .Eps.ToString("0.000")
            txtG.Text = .Trasp.Ggln.ToString("0.000")
            lblGglSh.Text = .GglSh.ToString("0.000")

            cboChius.SelectedIndex = -1
            cboChius.SelectedIndex = .Oscur.TipoTapp
            cboPerm.SelectedIndex = -1
            cboPerm.SelectedIndex = .Oscur.Perm - 1
            txtDeltaR.Text = .Oscur.DeltaR.ToString("0.00")
            lblUshut.Text = .Ushut.ToString("0.000")
            lblUcorr.Text = .Ucorr.ToString("0.000")

            ' The shading handlers below set TipoCalc to 1 and recompute Fshut, so the stored
            ' values are kept and put back afterwards.
            Dim tipoCalcSch = .Scherm.TipoCalc
            Dim fshutSch = .Scherm.Fshut
            cboTenda.SelectedIndex = -1
            ' If Scherm.Tipo is outside the list, the ComboBox throws ArgumentOutOfRangeException.
            ' The empty Catch swallows it and the box stays unselected.
            Try
                cboTenda.SelectedIndex = .Scherm.Tipo
            Catch
            End Try
            cboTrasm.SelectedIndex = -1
            cboTrasm.SelectedIndex = .Scherm.Btrasm - 1
            ' Clearing every radio first makes sure the one matching Besterna raises
            ' CheckedChanged and runs RbtTenda_CheckedChanged.
            grpBesterna.Controls.OfType(Of RadioButton).ToList().ForEach(Sub(x) x.Checked = False)
            grpBesterna.Controls.OfType(Of RadioButton).ToList().ForEach(Sub(x) x.Checked = (x.TabIndex = .Scherm.Besterna))
            .Scherm.Fshut = fshutSch
            .Scherm.TipoCalc = tipoCalcSch
            ' This shows the restored Fshut, not the one the handlers above computed.
            txtRid.Text = .Scherm.Fshut.ToString("0.000")
            ' GglSh is printed again because the handlers printed it from the recomputed Fshut
            ' before the stored value was restored.
            lblGglSh.Text = .GglSh.ToString("0.000")
            CboQ.SelectedIndex = -1
            CboQ.SelectedIndex = .IndQ - 1
            TxtQ.Text = .Q.ToString("0.0")

            ' Only TipoDato 1 fills the detailed layer, gas, emissivity, frame and joint controls.
            ' Under the other codes they keep whatever they last showed.
            If .TipoDato = 1 Then
                cboSpessF.SelectedIndex = -1
                cboSpessF.SelectedIndex = finestra.Trasp.IndSpess - 1
                cboGas.SelectedIndex = -1
                cboGas.SelectedIndex = finestra.Trasp.IndGas
                ' While the handler is detached, unchecking cannot set IndEps to 0 before it is
                ' read below. Starting from False also means the later assignment raises
                ' CheckedChanged whenever IndEps is positive.
                RemoveHandler chkEmiss.CheckedChanged, AddressOf ChkEmiss_CheckedChanged
                chkEmiss.Checked = False
                AddHandler chkEmiss.CheckedChanged, AddressOf ChkEmiss_CheckedChanged
                ' Once reattached, checking runs ChkEmiss_CheckedChanged, which replaces IndEps
                ' with the current cboEmiss index plus one, so the list is set to IndEps first.
                If .Trasp.IndEps > 0 Then cboEmiss.SelectedIndex = .Trasp.IndEps - 1
                chkEmiss.Checked = (.Trasp.IndEps > 0)
                txtUg.Text = .Trasp.U.ToString("0.000")


                ' TipoMat is captured first because CboTelaio_SelectedIndexChanged overwrites it
                ' with the sub-combo's current index.
                Dim tel As Byte = finestra.Telaio.TipoMat
                cboTelaio.SelectedIndex = -1
                ' cboTelaio has no entry for IndMat 3, so codes from 3 up shift down by two, not
                ' one. For example, IndMat 1→0, 2→1, 4→2, 5→3, 7→5. CboTelaio_SelectedIndexChanged
                ' applies the reverse mapping.
                cboTelaio.SelectedIndex = If(finestra.Telaio.IndMat >= 3, finestra.Telaio.IndMat - 2, finestra.Telaio.IndMat - 1)
                ' Selecting the sub-combo runs CboTipoTel_SelectedIndexChanged, which writes the
                ' captured TipoMat back and reprints Uf and Uw.
                Select Case finestra.Telaio.IndMat
                    Case 2
                        cboTipoTelPvc.SelectedIndex = tel - 1
                    Case 4, 5
                        cboTipoTelLegno.SelectedIndex = tel - 1
                    Case 7
                        cboTipoTelMet.SelectedIndex = tel - 1
                End Select
                txtUf.Text = .Telaio.U.ToString("0.000")
                txtLg.Text = .GiuntoTrasp.LunghTot.ToString("0.00")
                txtPsi.Text = .GiuntoTrasp.Psi.ToString("0.000")

            End If

        End With


    End Sub

    ''' <summary>
    ''' DropDownClosed fires only when the user closes a list, not when Carica or another handler
    ''' sets SelectedIndex, so these flags are raised only by interactive choices.
    ''' </summary>
    Private Sub CboTrasp_DropDownClosed(sender As Object, e As EventArgs) _
Handles cboNrVetri.DropDownClosed, cboGas.DropDownClosed, cboSpessF.DropDownClosed, cboEmiss.DropDownClosed

        finestra.Trasp.BcalcU = True
        finestra.Trasp.BcalcG = True

    End Sub

    ''' <summary>
    ''' IndSpess is 1-based. Every value that follows is read back from finestra after the change,
    ''' which replaces anything typed earlier into txtUg, txtG, txtUw or txtPsi.
    ''' </summary>
    Private Sub CboSpessF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSpessF.SelectedIndexChanged
        If cboSpessF.SelectedIndex >= 0 Then
            finestra.Trasp.IndSpess = cboSpessF.SelectedIndex + 1
            txtUg.Text = finestra.Trasp.U.ToString("0.000")
            txtG.Text = finestra.Trasp.Ggln.ToString("0.000")
            lblGglSh.Text = finestra.GglSh.ToString("0.000")
            txtUw.Text = finestra.U.ToString("0.000")
            lblUshut.Text = finestra.Ushut.ToString("0.000")
            lblUcorr.Text = finestra.Ucorr.ToString("0.000")
            txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
        End If
    End Sub

    ''' <summary>
    ''' IndGas is stored 0-based, unlike the other combo-backed indices.
    ''' </summary>
    Private Sub CboGas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGas.SelectedIndexChanged
        If cboGas.SelectedIndex >= 0 Then
            finestra.Trasp.IndGas = cboGas.SelectedIndex
            txtUg.Text = finestra.Trasp.U.ToString("0.000")
            txtG.Text = finestra.Trasp.Ggln.ToString("0.000")
            lblGglSh.Text = finestra.GglSh.ToString("0.000")
            txtUw.Text = finestra.U.ToString("0.000")
            lblUshut.Text = finestra.Ushut.ToString("0.000")
            lblUcorr.Text = finestra.Ucorr.ToString("0.000")
            txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
        End If

    End Sub

    ''' <summary>
    ''' When checked, IndEps takes the cboEmiss index plus one. With no item selected, that gives −1
    ''' + 1 = 0, the same as unchecked.
    ''' </summary>
    Private Sub ChkEmiss_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmiss.CheckedChanged
        If chkEmiss.Checked Then
            grpEmiss.Visible = True
            finestra.Trasp.IndEps = cboEmiss.SelectedIndex + 1
        Else
            grpEmiss.Visible = False
            finestra.Trasp.IndEps = 0
        End If
        txtEps.Text = finestra.Eps.ToString("0.000")
        txtUg.Text = finestra.Trasp.U.ToString("0.000")
        txtG.Text = finestra.Trasp.Ggln.ToString("0.000")
        lblGglSh.Text = finestra.GglSh.ToString("0.000")
        txtUw.Text = finestra.U.ToString("0.000")
        lblUshut.Text = finestra.Ushut.ToString("0.000")
        lblUcorr.Text = finestra.Ucorr.ToString("0.000")
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
    End Sub

    ''' <summary>
    ''' The -1 set by Carica or by a list reset is ignored, so clearing the selection keeps the
    ''' stored IndEps.
    ''' </summary>
    Private Sub CboEmiss_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmiss.SelectedIndexChanged
        If cboEmiss.SelectedIndex >= 0 Then
            finestra.Trasp.IndEps = cboEmiss.SelectedIndex + 1
            txtG.Text = finestra.Trasp.Ggln.ToString("0.000")
            lblGglSh.Text = finestra.GglSh.ToString("0.000")
            txtEps.Text = finestra.Eps.ToString("0.000")
            txtUg.Text = finestra.Trasp.U.ToString("0.000")
            txtUw.Text = finestra.U.ToString("0.000")
            lblUshut.Text = finestra.Ushut.ToString("0.000")
            lblUcorr.Text = finestra.Ucorr.ToString("0.000")
            txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
        End If

    End Sub

    ''' <summary>
    ''' A typed Ug is stored directly in Trasp.U, after the text passes through
    ''' ZenvozoUtil.VirgPunto and ZenvozoUtil.Val. Then the values that depend on it are reprinted.
    ''' </summary>
    Private Sub TxtUg_KeyUp(sender As Object, e As EventArgs) Handles txtUg.KeyUp
        finestra.Trasp.U = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtUg.Text))
        txtUw.Text = finestra.U.ToString("0.000")
        lblUshut.Text = finestra.Ushut.ToString("0.000")
        lblUcorr.Text = finestra.Ucorr.ToString("0.000")
    End Sub

    ''' <summary>
    ''' Like CboTrasp_DropDownClosed, this sets the frame's recalculation flag only on an
    ''' interactive choice.
    ''' </summary>
    Private Sub CboTelaio_DropDownClosed(sender As Object, e As EventArgs) Handles cboTelaio.DropDownClosed, cboTipoTelLegno.DropDownClosed, cboTipoTelMet.DropDownClosed, cboTipoTelPvc.DropDownClosed
        finestra.Telaio.BcalcU = True
    End Sub

    ''' <summary>
    ''' This maps the list index back to IndMat, skipping 3: index 0→1, 1→2, 2→4, 3→5, 4→6, 5→7.
    ''' Only the sub-combo for codes 2, 4/5 or 7 is shown. TipoMat comes from its current index,
    ''' which gives 0 when nothing is selected.
    ''' </summary>
    Private Sub CboTelaio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTelaio.SelectedIndexChanged
        If cboTelaio.SelectedIndex >= 0 Then
            finestra.Telaio.IndMat = cboTelaio.SelectedIndex + 1
            If finestra.Telaio.IndMat >= 3 Then finestra.Telaio.IndMat += 1
            cboTipoTelLegno.Visible = False
            cboTipoTelMet.Visible = False
            cboTipoTelPvc.Visible = False
            Select Case finestra.Telaio.IndMat
                Case 2
                    cboTipoTelPvc.Visible = True
                    finestra.Telaio.TipoMat = cboTipoTelPvc.SelectedIndex + 1
                Case 4, 5
                    cboTipoTelLegno.Visible = True
                    finestra.Telaio.TipoMat = cboTipoTelLegno.SelectedIndex + 1
                Case 7
                    cboTipoTelMet.Visible = True
                    finestra.Telaio.TipoMat = cboTipoTelMet.SelectedIndex + 1
            End Select
            txtUf.Text = finestra.Telaio.U.ToString("0.000")
            txtUw.Text = finestra.U.ToString("0.000")
        End If
    End Sub

    ''' <summary>
    ''' Shared by the three sub-combos. The sender decides which list's index becomes TipoMat,
    ''' stored 1-based.
    ''' </summary>
    Private Sub CboTipoTel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoTelMet.SelectedIndexChanged, _
                cboTipoTelPvc.SelectedIndexChanged, cboTipoTelLegno.SelectedIndexChanged
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        If cbo.SelectedIndex >= 0 Then
            finestra.Telaio.TipoMat = cbo.SelectedIndex + 1
            txtUf.Text = finestra.Telaio.U.ToString("0.000")
            txtUw.Text = finestra.U.ToString("0.000")
            lblUshut.Text = finestra.Ushut.ToString("0.000")
            lblUcorr.Text = finestra.Ucorr.ToString("0.000")
        End If
    End Sub

    ''' <summary>
    ''' This stores the complement of the typed value, matching how Carica displays Ff.
    ''' </summary>
    Private Sub TxtFf_KeyUp(sender As Object, e As EventArgs) Handles txtFf.KeyUp
        finestra.Ff = 1 - ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(DirectCast(sender, TextBox).Text))
        txtUw.Text = finestra.U.ToString("0.000")
        lblUshut.Text = finestra.Ushut.ToString("0.000")
        lblUcorr.Text = finestra.Ucorr.ToString("0.000")
    End Sub
    ''' <summary>
    ''' A typed Uf replaces Telaio.U. Psi is reprinted too, because the joint value is read from
    ''' finestra after the change.
    ''' </summary>
    Private Sub TxtUf_KeyUp(sender As Object, e As EventArgs) Handles txtUf.KeyUp
        finestra.Telaio.U = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtUf.Text))
        txtUw.Text = finestra.U.ToString("0.000")
        lblUshut.Text = finestra.Ushut.ToString("0.000")
        lblUcorr.Text = finestra.Ucorr.ToString("0.000")
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
    End Sub

    ''' <summary>
    ''' Changing the total length reprints Psi before Uw, Ushut and Ucorr.
    ''' </summary>
    Private Sub TxtLg_KeyUp(sender As Object, e As EventArgs) Handles txtLg.KeyUp
        finestra.GiuntoTrasp.LunghTot = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtLg.Text))
        txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
        txtUw.Text = finestra.U.ToString("0.000")
        lblUshut.Text = finestra.Ushut.ToString("0.000")
        lblUcorr.Text = finestra.Ucorr.ToString("0.000")
    End Sub

    ''' <summary>
    ''' A typed Psi is stored directly. Uw, Ushut and Ucorr are read back after it.
    ''' </summary>
    Private Sub TxtPsi_KeyUp(sender As Object, e As EventArgs) Handles txtPsi.KeyUp
        finestra.GiuntoTrasp.Psi = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPsi.Text))
        txtUw.Text = finestra.U.ToString("0.000")
        lblUshut.Text = finestra.Ushut.ToString("0.000")
        lblUcorr.Text = finestra.Ucorr.ToString("0.000")
    End Sub

    ''' <summary>
    ''' TipoTapp is 0-based. The recomputed DeltaR is shown, replacing any value typed into
    ''' txtDeltaR.
    ''' </summary>
    Private Sub CboChius_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChius.SelectedIndexChanged

        If cboChius.SelectedIndex >= 0 Then
            finestra.Oscur.TipoTapp = cboChius.SelectedIndex
            txtDeltaR.Text = finestra.Oscur.DeltaR.ToString("0.00")
            lblUshut.Text = finestra.Ushut.ToString("0.000")
            lblUcorr.Text = finestra.Ucorr.ToString("0.000")
        End If
    End Sub

    ''' <summary>
    ''' Perm is stored 1-based, and DeltaR is reprinted from finestra as in
    ''' CboChius_SelectedIndexChanged.
    ''' </summary>
    Private Sub CboPerm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPerm.SelectedIndexChanged
        If cboPerm.SelectedIndex >= 0 Then
            finestra.Oscur.Perm = cboPerm.SelectedIndex + 1
            txtDeltaR.Text = finestra.Oscur.DeltaR.ToString("0.00")
            lblUshut.Text = finestra.Ushut.ToString("0.000")
            lblUcorr.Text = finestra.Ucorr.ToString("0.000")
        End If
    End Sub

    ''' <summary>
    ''' A typed DeltaR is stored directly. Only Ushut and Ucorr are reprinted from it.
    ''' </summary>
    Private Sub TxtDeltaR_KeyUp(sender As Object, e As EventArgs) Handles txtDeltaR.KeyUp
        finestra.Oscur.DeltaR = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtDeltaR.Text))
        lblUshut.Text = finestra.Ushut.ToString("0.000")
        lblUcorr.Text = finestra.Ucorr.ToString("0.000")
    End Sub

    ''' <summary>
    ''' TipoCalc is set to 1 before Tipo changes, so the Fshut read next is the recomputed one;
    ''' Carica restores both afterwards when it drives this handler.
    ''' </summary>
    Private Sub CboTenda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTenda.SelectedIndexChanged
        If cboTenda.SelectedIndex >= 0 Then
            finestra.Scherm.TipoCalc = 1
            finestra.Scherm.Tipo = cboTenda.SelectedIndex
            txtRid.Text = finestra.Scherm.Fshut.ToString("0.000")
            lblGglSh.Text = finestra.GglSh.ToString("0.000")
        End If
    End Sub

    ''' <summary>
    ''' Btrasm is 1-based. It follows the same pattern as CboTenda_SelectedIndexChanged: set
    ''' TipoCalc to 1, store the value, and reprint Fshut and GglSh.
    ''' </summary>
    Private Sub CboTrasm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTrasm.SelectedIndexChanged
        If cboTrasm.SelectedIndex >= 0 Then
            finestra.Scherm.TipoCalc = 1
            finestra.Scherm.Btrasm = cboTrasm.SelectedIndex + 1
            txtRid.Text = finestra.Scherm.Fshut.ToString("0.000")
            lblGglSh.Text = finestra.GglSh.ToString("0.000")
        End If

    End Sub

    ''' <summary>
    ''' Each radio's TabIndex becomes Besterna. Only the newly checked radio acts.
    ''' </summary>
    Private Sub RbtTenda_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTendaInt.CheckedChanged, rbtTendaEst.CheckedChanged
        Dim rbt As RadioButton

        rbt = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            finestra.Scherm.TipoCalc = 1
            finestra.Scherm.Besterna = rbt.TabIndex
            txtRid.Text = finestra.Scherm.Fshut.ToString("0.000")
            lblGglSh.Text = finestra.GglSh.ToString("0.000")
        End If
    End Sub

    ''' <summary>
    ''' A typed Fshut is stored without touching TipoCalc. Only GglSh is reprinted.
    ''' </summary>
    Private Sub TxtRid_KeyUp(sender As Object, e As EventArgs) Handles txtRid.KeyUp
        finestra.Scherm.Fshut = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtRid.Text))
        lblGglSh.Text = finestra.GglSh.ToString("0.000")
    End Sub

    ''' <summary>
    ''' TextChanged, unlike the KeyUp handlers, also fires when Carica assigns the text. Trimming
    ''' means text of only spaces stores "", so the description check in BtnOK_Click fails.
    ''' </summary>
    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        finestra.Descr = Trim(DirectCast(sender, TextBox).Text)
    End Sub

    ''' <summary>
    ''' A typed Area is stored, then the values read after it are reprinted.
    ''' </summary>
    Private Sub TxtArea_KeyUp(sender As Object, e As EventArgs) Handles txtArea.KeyUp
        finestra.Area = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtArea.Text))
        txtUw.Text = finestra.U.ToString("0.000")
        lblUshut.Text = finestra.Ushut.ToString("0.000")
        lblUcorr.Text = finestra.Ucorr.ToString("0.000")
    End Sub


    ''' <summary>
    ''' A typed Uw overrides finestra.U directly. Only Ushut and Ucorr are reprinted, so txtUw keeps
    ''' the typed text.
    ''' </summary>
    Private Sub TxtUw_KeyUp(sender As Object, e As EventArgs) Handles txtUw.KeyUp
        Dim txt As TextBox

        txt = DirectCast(sender, TextBox)
        finestra.U = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txt.Text))
        lblUshut.Text = finestra.Ushut.ToString("0.000")
        lblUcorr.Text = finestra.Ucorr.ToString("0.000")
    End Sub

    ''' <summary>
    ''' After G is stored, both GglSh and Fshut are reprinted from finestra.
    ''' </summary>
    Private Sub TxtG_KeyUp(sender As Object, e As EventArgs) Handles txtG.KeyUp
        Dim txt As TextBox

        txt = DirectCast(sender, TextBox)
        finestra.Trasp.Ggln = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txt.Text))
        lblGglSh.Text = finestra.GglSh.ToString("0.000")
        txtRid.Text = finestra.Scherm.Fshut.ToString("0.000")
    End Sub

    ''' <summary>
    ''' The count is stored 1-based and Uw is reprinted. Under TipoDato 1, two or more layers
    ''' rebuild the thickness list: five items for 2, three for any higher count. One layer hides
    ''' those controls and unchecks chkEmiss, whose handler then sets IndEps to 0.
    ''' </summary>
    Private Sub CboNrVetri_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNrVetri.SelectedIndexChanged

        If cboNrVetri.SelectedIndex >= 0 Then
            finestra.Trasp.NrVetri = cboNrVetri.SelectedIndex + 1
            txtUw.Text = finestra.U.ToString("0.000")
            If finestra.TipoDato = 1 Then
                If finestra.Trasp.NrVetri > 1 Then
                    chkEmiss.Enabled = True
                    With cboSpessF
                        .Items.Clear()
                        If finestra.Trasp.NrVetri = 2 Then
                            .Items.Add("4-6-4")
                            .Items.Add("4-8-4")
                            .Items.Add("4-12-4")
                            .Items.Add("4-16-4")
                            .Items.Add("4-20-4")
                        Else
                            .Items.Add("4-6-4-6-4")
                            .Items.Add("4-8-4-8-4")
                            .Items.Add("4-12-4-12-4")
                        End If
                    End With
                    pnlSpess.Visible = True
                    grpGas.Visible = True
                    cboSpessF.SelectedIndex = -1
                    ' IndSpess is clamped to the new list. For example, IndSpess 5 with three
                    ' layers gives Min(5, 3) − 1 = 2, the last item, and the handler then stores
                    ' IndSpess 3.
                    cboSpessF.SelectedIndex = Math.Min(CInt(finestra.Trasp.IndSpess), cboSpessF.Items.Count) - 1
                    cboGas.SelectedIndex = -1
                    cboGas.SelectedIndex = finestra.Trasp.IndGas
                Else
                    chkEmiss.Enabled = False
                    chkEmiss.Checked = False
                    pnlSpess.Visible = False
                    grpGas.Visible = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A typed Eps is stored. Only in TipoDato 1 is Psi reprinted, because the joint field is
    ''' filled only there.
    ''' </summary>
    Private Sub TxtEps_KeyUp(sender As Object, e As EventArgs) Handles txtEps.KeyUp
        Dim txt As TextBox

        txt = DirectCast(sender, TextBox)
        finestra.Eps = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txt.Text))
        If finestra.TipoDato = 1 Then
            txtPsi.Text = finestra.GiuntoTrasp.Psi.ToString("0.000")
        End If
    End Sub

    ''' <summary>
    ''' The row id comes from the header cell that GrdFin_CellFormatting fills from column 0. A
    ''' fresh ClsFinestra is opened by that id, set to TipoDato 2, and loaded into the controls; the
    ''' radio group is not changed.
    ''' </summary>
    Private Sub GrdFin_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdFin.CellClick
        If e.RowIndex >= 0 Then
            Dim id As Integer = grdFin.Rows(e.RowIndex).HeaderCell.Value
            finestra = New ClsFinestra(Prog.Clima)
            finestra.Apri(ZenvozoIO.connUte, id)
            finestra.TipoDato = 2
            Carica()
        End If
    End Sub

    ''' <summary>
    ''' IndQ is 1-based. Choosing an item replaces Q with the value finestra derives from it.
    ''' </summary>
    Private Sub CboQ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboQ.SelectedIndexChanged
        If CboQ.SelectedIndex >= 0 Then
            finestra.IndQ = CboQ.SelectedIndex + 1
            TxtQ.Text = finestra.Q.ToString("0.0")
        End If
    End Sub

    ''' <summary>
    ''' A typed Q is stored directly and nothing else is reprinted.
    ''' </summary>
    Private Sub TxtQ_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQ.KeyUp
        finestra.Q = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtQ.Text))
    End Sub

    ''' <summary>
    ''' This copies the first column of the bound row into the row header, which GrdFin_CellClick
    ''' reads as the id. The header is written only when it differs, so unchanged rows are left
    ''' alone on every repaint.
    ''' </summary>
    Private Sub GrdFin_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdFin.CellFormatting
        If e.RowIndex >= 0 Then
            Dim xRow As DataGridViewRow = grdFin.Rows(e.RowIndex)
            Dim rowView As DataRowView = TryCast(xRow.DataBoundItem, DataRowView)

            If rowView IsNot Nothing Then
                Dim stringaValore As String = rowView.Row(0).ToString()
                If xRow.HeaderCell.Value Is Nothing OrElse xRow.HeaderCell.Value.ToString() <> stringaValore Then
                    xRow.HeaderCell.Value = stringaValore
                End If
            End If
        End If
    End Sub

    Private Sub grdFin_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdFin.CellContentClick

    End Sub

    Private Sub lblGglSh_Click(sender As Object, e As EventArgs) Handles lblGglSh.Click

    End Sub
End Class
