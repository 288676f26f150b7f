' A dialog edits the ClsEmissDir held in ed: every text or combo change writes straight into ed,
' and each activation reloads the controls from ed. OK hides the form only when descr is
' non-empty, while Cancel empties descr before hiding, so an empty descr afterwards marks a
' cancelled dialog.
Imports torvemex.base
Public Class FrmEmissDirProg
    Public ed As New ClsEmissDir
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        ed.descr = txtDescr.Text
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If ed.descr = "" Then
            MessageBox.Show("Inserire la descrizione", "Scaldaacqua")
            Exit Sub
        End If

        Me.Hide()
    End Sub

    Private Sub FrmEmissDirProg_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Carica()
    End Sub
    ''' <summary>
    ''' Setting each control here fires its change handler, which writes the value back into ed;
    ''' IndCombust must be a valid item index or the SelectedIndex assignment throws.
    ''' </summary>
    Private Sub Carica()
        With ed
            txtDescr.Text = .descr
            txtPhiPn.Text = .PhiPn.ToString()
            cboCombust.SelectedIndex = .IndCombust
            txtAnno.Text = .Anno.ToString
            txtCatasto.Text = .catasto
        End With
    End Sub

    Private Sub CboCombust_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCombust.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and CByte(-1) would overflow, so that case
        ' leaves IndCombust unchanged.
        If cboCombust.SelectedIndex >= 0 Then ed.IndCombust = CByte(cboCombust.SelectedIndex)
    End Sub

    Private Sub BtnAnn_Click(sender As Object, e As EventArgs) Handles btnAnn.Click
        ' OK refuses an empty descr, so this empty value is what distinguishes a cancellation.
        ed.descr = ""
        Me.Hide()
    End Sub

    Private Sub TxtPhiPn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhiPn.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtPhiPn_TextChanged(sender As Object, e As EventArgs) Handles txtPhiPn.TextChanged
        ed.PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPn.Text))
    End Sub

    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        ' An emptied box stores 0, while text that fails to parse, such as "19a", keeps the
        ' previous Anno.
        If txtAnno.Text = "" Then
            ed.Anno = 0
        Else
            Dim anno As Integer
            If Integer.TryParse(txtAnno.Text, anno) Then ed.Anno = anno
        End If
    End Sub

    Private Sub FrmEmissDirProg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        ed.catasto = txtCatasto.Text
    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub
End Class
