' Edits one auxiliary load held in the shared `aux` object: the caller sets `aux` before showing
' the form, then `Carica` copies its fields into the controls. Depending on `Baria`, either the
' air or the water layout is shown. Each edit handler writes its parsed value straight back into
' `aux` and then redisplays the values `aux` now reports (`Phi`, `Eta`, `Waux`), so the object
' stays live with no separate save step. OK and Cancel only hide the form, leaving `aux` for the
' caller to inspect.
Imports torvemex.base
Public Class FrmAuxDistr
    Public aux As ClsAuxDistr
    Private Sub FrmAuxDistr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Carica()
    End Sub
    ''' <summary>
    ''' Setting the controls below fires their TextChanged handlers, which write `V`, `H`, `Eta` and
    ''' the electrical fields back into `aux`. The values are captured first so both the water and
    ''' air boxes get the original numbers, and `Waux` is reassigned at the end so the loaded power
    ''' is what appears.
    ''' </summary>
    Private Sub Carica()
        Dim maux As Double, mV As Double, mH As Double, meta As Double
        With aux
            maux = .Waux 'salva potenza elettrica
            mV = .V : mH = .H : meta = .Eta
            txtDescr.Text = .descr

            cboFv.Visible = False
            cboFvAria.Visible = False
            ' `Baria` = 1 selects the air layout; any other value selects the water layout. In the
            ' water layout the calculation checkbox is unchecked and hidden.
            If .Baria = 1 Then
                cboFvAria.Visible = True
                cboFvAria.SelectedIndex = .bFunz
                pnlAria.Visible = True
                chkBcalcEta.Visible = True
            Else
                cboFv.Visible = True
                cboFv.SelectedIndex = .bFunz
                pnlAcqua.Visible = True
                chkBcalcEta.Checked = False
                chkBcalcEta.Visible = False

            End If
            '-------portate d'acqua
            txtVac.Text = mV.ToString
            txtHac.Text = mH.ToString
            lblEtaAc.Text = meta.ToString("0.000")
            '-------portate d'aria
            txtVar.Text = mV.ToString
            txtHar.Text = mH.ToString
            txtEtaAr.Text = meta.ToString("0.000")

            '----------dati elettrici
            cboBtrif.SelectedIndex = aux.Btrifase
            txtTV.Text = aux.TV.ToString
            txtI.Text = aux.I.ToString
            txtAngPhi.Text = aux.AngPhi.ToString
            ' The calculation checkbox ends up checked only for air loads with `BcalcW` = 1.
            ' Setting it raises `ChkBcalcEta_CheckedChanged`, which switches the panels to match.
            If aux.BcalcW = 1 AndAlso aux.Baria = 1 Then
                chkBcalcEta.Checked = True
            Else
                chkBcalcEta.Checked = False
            End If
            aux.Waux = maux
            txtWaux.Text = aux.Waux.ToString("0.00")
        End With
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)
    End Sub

    ''' <summary>
    ''' Shared by both combos, since only one is visible at a time. The guard ignores -1, which a
    ''' cleared selection reports.
    ''' </summary>
    Public Sub CboFv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFvAria.SelectedIndexChanged, cboFv.SelectedIndexChanged
        Dim cbo As ComboBox = sender
        If cbo.SelectedIndex >= 0 Then aux.bFunz = cbo.SelectedIndex
    End Sub

    Private Sub txtVac_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVac.TextChanged
        ' `Val` stops at the first character it can't read, so "12abc" gives 12 and an empty box
        ' gives 0. The water path refreshes `Eta` too, because there it is only displayed.
        aux.V = Val(VirgPunto(txtVac.Text))
        lblPhiAc.Text = aux.Phi.ToString("0.00")
        lblEtaAc.Text = aux.Eta.ToString("0.000")
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    ''' <summary>
    ''' Filters typed characters through `Reali` for every numeric box of the main data.
    ''' </summary>
    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWaux.KeyPress, txtVac.KeyPress, txtVar.KeyPress, txtHar.KeyPress, txtHac.KeyPress, txtEtaAr.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub
    Private Sub txtVar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVar.TextChanged
        ' The air path refreshes `Phi` only; in air mode `Eta` is typed by the user in `txtEtaAr`.
        aux.V = Val(VirgPunto(txtVar.Text))
        lblPhiAr.Text = aux.Phi.ToString("0.00")
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    Private Sub txtHac_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHac.TextChanged
        aux.H = Val(VirgPunto(txtHac.Text))
        lblPhiAc.Text = aux.Phi.ToString("0.00")
        lblEtaAc.Text = aux.Eta.ToString("0.000")
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    Private Sub txtHar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHar.TextChanged
        aux.H = Val(VirgPunto(txtHar.Text))
        lblPhiAr.Text = aux.Phi.ToString("0.00")
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    Private Sub txtetaAr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtaAr.TextChanged
        aux.Eta = Val(VirgPunto(txtEtaAr.Text))
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    Private Sub txtDescr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescr.TextChanged
        aux.descr = txtDescr.Text
    End Sub

    ''' <summary>
    ''' Cancel just blanks the description and hides the form. Values already written into `aux` by
    ''' the handlers stay as edited.
    ''' </summary>
    Private Sub BtnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        aux.descr = ""
        Me.Hide()
    End Sub

    ''' <summary>
    ''' OK needs a non-empty description and a non-zero power. Failing either check leaves the form
    ''' open, with focus on the missing field.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If aux.descr = "" Then MessageBox.Show("Inserire la descrizione") : txtDescr.Focus() : Exit Sub
        If aux.Waux = 0.0 Then MessageBox.Show("Inserire la potenza elettrica") : txtWaux.Focus() : Exit Sub
        Me.Hide()
    End Sub
    ''' <summary>
    ''' `Waux` is read on KeyUp rather than TextChanged. This way the many code assignments to
    ''' `txtWaux.Text` elsewhere never write back into `aux`; only typing does.
    ''' </summary>
    Private Sub txtWaux_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWaux.KeyUp
        aux.Waux = Val(VirgPunto(txtWaux.Text))
    End Sub

    ''' <summary>
    ''' When checked, the measured electrical panel replaces the air panel and the power box turns
    ''' read-only, showing whatever `aux` reports for `Waux`.
    ''' </summary>
    Private Sub ChkBcalcEta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBcalcEta.CheckedChanged
        If chkBcalcEta.Checked = True Then
            aux.BcalcW = 1
            pnlMis.Visible = True : pnlAria.Visible = False : txtWaux.ReadOnly = True
        Else
            aux.BcalcW = 0
            pnlMis.Visible = False : pnlAria.Visible = True : txtWaux.ReadOnly = False
        End If
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    ''' <summary>
    ''' The combo index is stored directly as `Btrifase`.
    ''' </summary>
    Private Sub cboBtrif_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBtrif.SelectedIndexChanged
        aux.Btrifase = cboBtrif.SelectedIndex
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    Private Sub TxtMis_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTV.KeyPress, txtI.KeyPress, txtAngPhi.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub txtTV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTV.TextChanged
        aux.TV = Val(VirgPunto(txtTV.Text))
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    Private Sub txtI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtI.TextChanged
        aux.I = Val(VirgPunto(txtI.Text))
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub
    Private Sub txtAngPhi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAngPhi.TextChanged
        aux.AngPhi = Val(VirgPunto(txtAngPhi.Text))
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub
End Class
