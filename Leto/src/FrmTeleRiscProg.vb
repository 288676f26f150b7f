' Edits one ClsTelerisc object held in the public field tr. Each activation copies tr into the
' controls through Carica, and every edit writes straight back to tr and calls Aggiorna, which
' reruns CalcQin and shows the resulting Eta. Because filling the controls fires their change
' handlers, loading also writes each value back into tr. OK checks the description, the nominal
' power and the conversion factors before hiding the form, and Cancel empties the description
' first.
Imports torvemex.base

Public Class FrmTeleRiscProg

    Public tr As New ClsTelerisc(0)

    Private Sub FrmTeleRiscProg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Call Carica()

    End Sub

    ''' <summary>
    ''' Runs on every activation, so returning to the form reloads the controls from tr.
    ''' </summary>
    Private Sub Carica()
        Dim t As Double

        ' carica
        txtDescr.Text = tr.descr
        txtPhiPn.Text = tr.PhiPn.ToString
        If tr.Bkss = 1 Then
            chkKss.Checked = True
        Else
            chkKss.Checked = False
        End If
        txtKss.Text = tr.Kss.ToString
        txtFpNren.Text = tr.FpNren.ToString
        txtFpRen.Text = tr.FpRen.ToString
        ' ThetaW is read before the radio buttons are set, because checking one fires
        ' RbtBsurr_CheckedChanged, which rewrites txtThetaW from tr. Writing t afterwards puts the
        ' value read here back.
        t = tr.ThetaW
        If tr.Bsurr = 1 Then
            rbtBsurr1.Checked = True
        Else
            rbtBsurr0.Checked = True
        End If
        txtThetaW.Text = t.ToString
        ' Bubic counts from 1 and the combo index from 0, so Bubic 3 selects item 2. Bubic 0 gives
        ' index -1, meaning no selection.
        cboUbic.SelectedIndex = tr.Bubic - 1
        txtAnno.Text = tr.Anno.ToString
        txtCatasto.Text = tr.catasto
        If tr.bCertifEP = 1 Then
            rbnCertifEPsi.Checked = True
        Else
            rbnCertifEPno.Checked = True
        End If
        ' Set directly, since checking a radio button that is already checked raises no event to
        ' update the panel.
        pnlProtocollo.Visible = (tr.bCertifEP = 1)
        txbProtocollo.Text = tr.protocollo
        Call Aggiorna()
    End Sub

    Private Sub Aggiorna()
        tr.CalcQin()
        lblEtaGn.Text = tr.Eta.ToString("0.000")
    End Sub

    Public Sub New()
        InitializeComponent()

        Prog.ColForm(Me)
    End Sub

    ''' <summary>
    ''' Cancel leaves descr empty, a state that BtnOK_Click never accepts.
    ''' </summary>
    Private Sub BtnAnn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnn.Click
        tr.descr = ""
        Me.Hide()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If tr.descr = "" Then
            MessageBox.Show("Inserire la descrizione")
            txtDescr.Focus()
            Exit Sub
        End If
        If tr.PhiPn = 0.0 Then
            MessageBox.Show("Inserire la potenza nominale")
            txtPhiPn.Focus()
            Exit Sub
        End If
        ' Only the sum is checked, so 0 + 0 is rejected while 1.2 + 0 passes.
        If tr.FpNren + tr.FpRen = 0.0 Then
            MessageBox.Show("Inserire il fattore di conversione in energia primaria")
            txtFpNren.Focus()
            Exit Sub
        End If
        Me.Hide()
    End Sub

    Private Sub TxtDescr_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDescr.TextChanged
        tr.descr = txtDescr.Text
    End Sub

    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhiPn.KeyPress, txtKss.KeyPress, txtFpRen.KeyPress, txtFpNren.KeyPress, txtThetaW.KeyPress
        ' Each keystroke in the numeric boxes is replaced by the character ZenvozoUtil.Reali
        ' returns for it.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtPhiPn_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPhiPn.TextChanged
        ' The text is passed through VirgPunto before Val. Recalculating on each change keeps
        ' lblEtaGn in step with every keystroke.
        tr.PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPn.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtKss_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtKss.TextChanged
        tr.Kss = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtKss.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtFpRen_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFpRen.TextChanged
        tr.FpRen = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtFpRen.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtThetaW_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtThetaW.TextChanged
        tr.ThetaW = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaW.Text))
        Call Aggiorna()
    End Sub

    Private Sub RbtBsurr_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtBsurr0.CheckedChanged, rbtBsurr1.CheckedChanged
        ' Both buttons raise this event on a switch, one unchecking and one checking. Only the
        ' checked one copies its Tag into Bsurr.
        Dim r As RadioButton = sender

        If r.Checked Then
            tr.Bsurr = r.Tag
            ' Setting the text fires TxtThetaW_TextChanged, which writes ThetaW back and
            ' recalculates.
            txtThetaW.Text = tr.ThetaW.ToString()
        End If

    End Sub

    Private Sub ChkKss_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkKss.CheckedChanged
        If chkKss.Checked Then
            tr.Bkss = 1
            grpKss.Visible = True
        Else
            tr.Bkss = 0
            grpKss.Visible = False
        End If
        Call Aggiorna()
    End Sub

    Private Sub TxtFpNren_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFpNren.TextChanged
        tr.FpNren = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtFpNren.Text))
        Call Aggiorna()
    End Sub

    Private Sub CboUbic_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboUbic.SelectedIndexChanged
        ' A cleared selection (-1) leaves Bubic unchanged.
        If cboUbic.SelectedIndex >= 0 Then
            tr.Bubic = cboUbic.SelectedIndex + 1
            Call Aggiorna()
        End If
    End Sub

    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        If txtAnno.Text = "" Then
            tr.Anno = 0
        Else
            Dim n As Integer
            ' TryParse sets n to 0 when the text is not a valid Integer, for example on overflow,
            ' so Anno becomes 0.
            Integer.TryParse(txtAnno.Text, n)
            tr.Anno = n
        End If
    End Sub
    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        tr.catasto = txtCatasto.Text
    End Sub

    Private Sub RbnCertifEP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbnCertifEPno.CheckedChanged, rbnCertifEPsi.CheckedChanged
        Dim r As RadioButton = sender

        If r.Checked Then
            tr.bCertifEP = r.Tag
        End If

        ' Runs for the unchecked button too and simply reapplies the current bCertifEP.
        If tr.bCertifEP = 1 Then
            pnlProtocollo.Visible = True
        Else
            pnlProtocollo.Visible = False
        End If
    End Sub

    Private Sub TxbProtocollo_TextChanged(sender As Object, e As EventArgs) Handles txbProtocollo.TextChanged
        tr.protocollo = txbProtocollo.Text
    End Sub
    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        ' Year digits are filtered through ZenvozoUtil.Interi.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub
End Class
