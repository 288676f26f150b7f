' The form edits the ClsScaldaAcqua held in scld: every control's change handler writes its value
' straight into scld, and Carica copies scld back into the controls each time the form is
' activated. The combos are zero-based while scld stores one-based codes, so the handlers add 1
' and Carica subtracts 1. The generator-type combo decides which version combo and the fuel panel
' are shown, then replays their handlers so scld matches what is visible.
Imports torvemex.base

Public Class FrmScaldaAcquaProg
    ''' <summary>
    ''' Public so the caller can fill it before showing the form and read it after the form hides.
    ''' </summary>
    Public scld As ClsScaldaAcqua = New ClsScaldaAcqua

    Public Sub New()
        InitializeComponent()
        Prog.ColForm(Me)
    End Sub

    Sub CboGenerAut_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboGenerAut.SelectedIndexChanged
        'Condizionali per layout 
        If cboGenerAut.SelectedIndex >= 0 Then
            ' Example: index 2 gives TipoGen 3, the electric case, which leaves both version
            ' combos and the fuel panel hidden and sets IndCombust to 0.
            scld.TipoGen = cboGenerAut.SelectedIndex + 1
            pnlVers.Visible = False
            cboVers0.Visible = False
            cboVers1.Visible = False
            pnlCombust.Visible = False
            ' set visible pnlVers, cboVers0/1, pnlCombust per tipo di generatore
            Select Case scld.TipoGen
                Case 1 To 2
                    pnlVers.Visible = True
                    cboVers0.Visible = True
                    ' Replaying the handler writes the version now shown into scld.Versione, which
                    ' both version combos share.
                    CboVers0_SelectedIndexChanged(sender, e)
                    pnlCombust.Visible = True
                Case 3 'electric boiler
                    scld.IndCombust = 0
                Case 4
                    pnlVers.Visible = True
                    cboVers1.Visible = True
                    CboVers1_SelectedIndexChanged(sender, e)
                    pnlCombust.Visible = True
            End Select
            ' Only types with a fuel panel take the fuel choice again; type 3 keeps IndCombust at
            ' 0.
            If scld.TipoGen <> 3 Then CboCombust_SelectedIndexChanged(sender, e)
            lblEtaGn.Text = scld.Eta.ToString
        End If
    End Sub

    Sub CboVers1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboVers1.SelectedIndexChanged
        If cboVers1.SelectedIndex >= 0 Then
            scld.Versione = cboVers1.SelectedIndex + 1
            lblEtaGn.Text = scld.Eta.ToString
        End If
    End Sub

    Sub CboVers0_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboVers0.SelectedIndexChanged
        If cboVers0.SelectedIndex >= 0 Then
            scld.Versione = cboVers0.SelectedIndex + 1
            lblEtaGn.Text = scld.Eta.ToString
        End If
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        scld.descr = txtDescr.Text
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If scld.descr = "" Then
            MessageBox.Show("Inserire la descrizione", "Scaldaacqua")
        Else
            Hide()
        End If
    End Sub

    Private Sub FrmScaldaAcquaProg_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Carica()
    End Sub

    Private Sub Carica()
        With scld
            txtDescr.Text = .descr
            txtPhiPn.Text = .PhiPn.ToString
            ' Setting SelectedIndex raises the change handlers, so scld is written back while it
            ' is being loaded; a TipoGen of 0 gives -1, which clears the selection.
            cboGenerAut.SelectedIndex = .TipoGen - 1
            txtAnno.Text = .Anno.ToString
            txtCatasto.Text = .catasto
            cboVers0.SelectedIndex = .Versione - 1
            ' cboVers1 is set only for Versione 1 or 2; 0 gives -1 and clears it.
            If .Versione < 3 Then cboVers1.SelectedIndex = .Versione - 1
            ' IndCombust 0, set for the electric type, gives -1 and clears the fuel selection.
            If .IndCombust < 7 Then cboCombust.SelectedIndex = .IndCombust - 1
        End With
    End Sub

    Private Sub CboCombust_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCombust.SelectedIndexChanged
        If cboCombust.SelectedIndex >= 0 Then scld.IndCombust = cboCombust.SelectedIndex + 1
    End Sub
    Private Sub BtnAnn_Click(sender As Object, e As EventArgs) Handles btnAnn.Click
        ' OK refuses an empty description, so an empty descr after the form hides can only come
        ' from this button.
        scld.descr = ""
        Hide()
    End Sub


    Private Sub TxtPhiPn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhiPn.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtPhiPn_TextChanged(sender As Object, e As EventArgs) Handles txtPhiPn.TextChanged
        scld.PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPn.Text))
    End Sub

    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        If txtAnno.Text = "" Then
            scld.Anno = 0
        Else
            Dim anno As Integer
            ' A failed parse leaves anno at 0, so invalid text is stored like empty text.
            Integer.TryParse(txtAnno.Text, anno)
            scld.Anno = anno
        End If
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        scld.catasto = txtCatasto.Text
    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub FrmScaldaAcquaProg_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
