' Edits one cogenerator object held in the public field cog. Each time the window is activated,
' Carica copies cog's values into the controls. From then on, every text, check, radio and combo
' handler writes its value straight back into cog, so cog changes as the user types rather than
' when OK is pressed. Numeric text goes through VirgPunto and then Val before it is stored. OK
' checks four required values before hiding the form, and Cancel blanks the description before
' hiding it.
Imports torvemex.base
Public Class FrmCogenProg
    Public cog As New ClsCogeneratore(0) 'deve essere public per essere caricato in numerico
    ''' <summary>
    ''' Setting each control here fires that control's change handler, which writes the same value
    ''' back into cog. Some values must therefore be read before another control's handler can
    ''' overwrite them.
    ''' </summary>
    Private Sub Carica()
        With cog
            txtDescr.Text = .descr

            If .TipoCalc = ClsGeneratore.enumCalcGen.noCti Then
                rbtTipoCalc2.Checked = True
            Else
                rbtTipoCalc1.Checked = True
            End If
            txtEtaEl.Text = .EtaEl.ToString()
            txtEtaTer.Text = .EtaTer.ToString()
            txtPhiElNom.Text = .PhiElNom.ToString()
            txtNrUnit.Text = .NrUnit.ToString()

            Dim vol As Double = .Vol
            If .BaccInerz = 1 Then
                chkBaccInerz.Checked = True
            Else
                chkBaccInerz.Checked = False
            End If
            txtVol.Text = vol.ToString
            txtTmax.Text = .ThetaWmax.ToString
            ' IndCombust counts from 1 and the combo index from 0, so fuel 1 selects row 0.
            cboCombust.SelectedIndex = .IndCombust - 1
            txtWaux.Text = .Waux.ToString
            Dim fc = .FCmin
            cboTipo.SelectedIndex = .TipoGen - 1
            txtFCmin.Text = fc.ToString
            txtAnno.Text = .Anno.ToString
            txtCatasto.Text = .catasto
        End With
        With grdThetR
            ' ThetaWr is indexed 1 to 12 and the grid rows 0 to 11, shown with one decimal. No
            ' handler shown writes the grid back into cog.
            For i = 1 To 12
                .Rows(i - 1).Cells(0).Value = cog.ThetaWr(i).ToString("0.0")
            Next
        End With
    End Sub
    ''' <summary>
    ''' Activated runs every time the form regains focus, so the controls are reloaded from cog each
    ''' time.
    ''' </summary>
    Private Sub FrmCogenProg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Carica()
    End Sub
    Public Sub New()

        ' Chiamata necessaria per la finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
        lblAccum.ForeColor = Color.Red
        'imposto il font e lo zoom 
        Dim newFont As New Font("Symbol", 10, FontStyle.Regular)
        ZenvozoForm.MesiGrd(grdThetR, 0)
    End Sub

    Private Sub TxtNom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
       txtEtaTer.KeyPress, txtPhiElNom.KeyPress, txtEtaEl.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)

    End Sub

    ''' <summary>
    ''' This handler and the two after it each store their input and then refresh the two derived
    ''' labels from cog.PhiPn and cog.PhiPnom.
    ''' </summary>
    Private Sub TxtPhiElNom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhiElNom.TextChanged
        cog.PhiElNom = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiElNom.Text))
        lblPhiTerNom.Text = cog.PhiPn.ToString("0.00")
        lblPhiPnom.Text = cog.PhiPnom.ToString("0.00")

    End Sub
    Private Sub TxtEtaEl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEtaEl.TextChanged
        cog.EtaEl = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEtaEl.Text))
        lblPhiTerNom.Text = cog.PhiPn.ToString("0.00")
        lblPhiPnom.Text = cog.PhiPnom.ToString("0.00")

    End Sub

    Private Sub TxtEtaTer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEtaTer.TextChanged
        cog.EtaTer = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEtaTer.Text))
        lblPhiTerNom.Text = cog.PhiPn.ToString("0.00")
        lblPhiPnom.Text = cog.PhiPnom.ToString("0.00")

    End Sub

    Private Sub Txt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtVol.KeyPress, txtTmax.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtVol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVol.TextChanged
        cog.Vol = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtVol.Text))

    End Sub
    Private Sub RbtTipoCalc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtTipoCalc1.CheckedChanged, rbtTipoCalc2.CheckedChanged
        ' CheckedChanged fires for both the button being cleared and the one being set, so only
        ' the checked one stores its Tag as the calculation type.
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If rbt.Checked Then
            cog.TipoCalc = CByte(rbt.Tag)
        End If
    End Sub
    Private Sub ChkBaccInerz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBaccInerz.CheckedChanged
        ' Unticking stores volume 0 and hides the storage group. Ticking takes the volume from
        ' whatever is currently in txtVol.
        If chkBaccInerz.Checked Then
            cog.BaccInerz = 1
            grpAcc.Visible = True
            cog.Vol = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtVol.Text))
        Else
            cog.BaccInerz = 0
            grpAcc.Visible = False
            cog.Vol = 0
        End If
    End Sub

    Private Sub TxtTmax_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTmax.TextChanged
        cog.ThetaWmax = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtTmax.Text))
    End Sub

    Private Sub TxtDescr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescr.TextChanged
        cog.descr = txtDescr.Text

    End Sub

    Private Sub BtnAnn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnn.Click
        ' Cancel leaves the other fields as they were edited and only empties the description
        ' before hiding.
        cog.descr = ""
        Me.Hide()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Checks run in this order, and only the first failing one shows its message and focuses
        ' its box. A zero produced by Val from empty or non-numeric text counts as missing.
        If cog.descr = "" Then
            MessageBox.Show("Inserire la descrizione")
            txtDescr.Focus()
            Exit Sub
        End If
        If cog.EtaTer = 0 Then
            MessageBox.Show("Inserire il rendimento termico")
            txtEtaTer.Focus()
            Exit Sub
        End If
        If cog.EtaEl = 0 Then
            MessageBox.Show("Inserire il rendimento elettrico")
            txtEtaEl.Focus()
            Exit Sub
        End If
        If cog.PhiElNom = 0 Then
            MessageBox.Show("Inserire la potenza elettrica nominale")
            txtPhiElNom.Focus()
            Exit Sub
        End If

        Me.Hide()
    End Sub

    Private Sub CboCombust_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCombust.SelectedIndexChanged
        If cboCombust.SelectedIndex >= 0 Then
            cog.IndCombust = CByte(cboCombust.SelectedIndex + 1)
        End If
    End Sub

    Private Sub TxtWaux_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWaux.TextChanged
        cog.Waux = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWaux.Text))

    End Sub

    Private Sub CboTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTipo.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and nothing is stored then. Otherwise the
        ' type is stored 1-based, and txtFCmin is refreshed from cog, which in turn updates
        ' cog.FCmin through its TextChanged handler.
        If cboTipo.SelectedIndex >= 0 Then
            cog.TipoGen = CByte(cboTipo.SelectedIndex + 1)
            txtFCmin.Text = cog.FCmin.ToString
            ' For the stirling type, the unit count is shown from cog and locked against editing.
            If cog.TipoGen = ClsGeneratore.enumGen.stirling Then
                txtNrUnit.Text = cog.NrUnit.ToString
                txtNrUnit.ReadOnly = True
            Else
                txtNrUnit.ReadOnly = False

            End If

        End If
    End Sub

    Private Sub TxtFCmin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFCmin.TextChanged
        cog.FCmin = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtFCmin.Text))
    End Sub


    Private Sub TxtNrUnit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtNrUnit.KeyPress
        ' KeyPress passes each typed character through ZenvozoUtil.Interi before it reaches the
        ' box.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub TxtNrUnit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNrUnit.TextChanged
        ' Empty text is skipped here, so clearing the box leaves the last stored count in cog
        ' until Validating replaces it.
        If txtNrUnit.Text <> "" Then
            cog.NrUnit = CInt(txtNrUnit.Text)

        End If
    End Sub

    Private Sub TxtNrUnit_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txtNrUnit.Validating
        ' An empty box is reset to "1", which through TextChanged stores NrUnit = 1. The second
        ' check then catches zero, for example "0" becomes "1".
        If txtNrUnit.Text = "" Then
            MessageBox.Show("Inserire un numero positivo", "Numero di unità")
            txtNrUnit.Text = "1"

        End If
        If CInt(txtNrUnit.Text) <= 0 Then
            MessageBox.Show("Inserire un numero positivo", "Numero di unità")
            txtNrUnit.Text = "1"
        End If
    End Sub

    Private Sub TxtFCmin_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txtFCmin.Validating
        ' FCmin is clamped to the range 0 to 1 by rewriting the text, which stores the clamped
        ' value through TextChanged. For example, 1.5 becomes "1" and -0.2 becomes "0".
        If cog.FCmin < 0 Then
            MessageBox.Show("Inserire un valore positivo", "Fattore di carico minimo")
            txtFCmin.Text = "0"
        End If
        If cog.FCmin > 1 Then
            MessageBox.Show("Inserire un valore minore di 1", "Fattore di carico minimo")
            txtFCmin.Text = "1"

        End If
    End Sub

    Private Sub TxtAnno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnno.TextChanged
        ' An empty year is stored as 0. Otherwise the Val result is converted with CInt, which
        ' rounds any fractional part to a whole year.
        If txtAnno.Text = "" Then
            cog.Anno = 0
        Else
            cog.Anno = CInt(ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtAnno.Text)))
        End If
    End Sub

    Private Sub TxtCatasto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCatasto.TextChanged
        cog.catasto = txtCatasto.Text
    End Sub

    Private Sub TxtAnno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub FrmCogenProg_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
