''' <summary>
''' Edits one generator of a heating or hot-water plant, chosen by bServizio, indImp and indGen.
''' Each activation loads the generator into tr, keeps a clone in trV, and fills the controls
''' through Carica. Each input handler writes into tr and calls Aggiorna, which recalculates and
''' redraws the monthly grid. On deactivation, bSalva selects the outcome: ask, keep the edits, or
''' put the trV snapshot back into the plant's generator list. Once the edits are kept, the main
''' tree's generation node is rebuilt.
''' </summary>
Public Class FrmTeleRisc

    ''' <summary>
    ''' One-based plant position; the indexing below subtracts 1, so indImp 1 reads element 0.
    ''' </summary>
    Public indImp As Integer
    ''' <summary>
    ''' One-based position of the generator within imp.generazione.generatori.
    ''' </summary>
    Public indGen As Integer
    ''' <summary>
    ''' Compared with ClsGeneratore.enumServ.acs to choose the hot-water lists, nodes and parent
    ''' form instead of the heating ones.
    ''' </summary>
    Public bServizio As Byte

    Private imp As New ClsImpianto(0)
    ''' <summary>
    ''' The generator being edited, taken from the plant's list, so edits change it directly.
    ''' </summary>
    Private tr As New ClsTelerisc(0)
    ''' <summary>
    ''' Clone taken at activation; writing it back is how edits are undone.
    ''' </summary>
    Private trV As New ClsTelerisc(0)
    ''' <summary>
    ''' Save state: 0 means edits are pending and Deactivate must ask; -1 means discard without
    ''' asking; any other value skips the question.
    ''' </summary>
    Private bSalva As Integer = 1

    ''' <summary>
    ''' Runs on every activation, so the snapshot in trV is retaken each time the form comes to the
    ''' front.
    ''' </summary>
    Private Sub FrmTeleRisc_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bServizio = ClsGeneratore.enumServ.acs Then
            imp = Prog.edif.impAcs(indImp - 1)
        Else
            imp = Prog.edif.impRisc(indImp - 1)
        End If
        tr = imp.generazione.generatori(indGen - 1)
        trV = tr.Clone
        Carica()
        ' Reset after Carica because Carica ends in Aggiorna, which sets bSalva to 0; without
        ' this, merely opening the form would count as an edit.
        bSalva = 1
    End Sub

    Private Sub Carica()
        ' Recalculates the whole generation system before the single generator is shown.
        imp.generazione.CalcQin()
        ' The fifth grid column is shown only when the generator's Bservizio is 2.
        If tr.Bservizio = 2 Then
            grdQgn.Columns(4).Visible = True
        Else
            grdQgn.Columns(4).Visible = False
        End If
        txtDescr.Text = tr.descr
        TxtPhiPnTot.Text = tr.PhiPnTot.ToString
        TxtPhiPn.Text = tr.PhiPn.ToString
        If tr.Bkss = 1 Then
            chkKss.Checked = True
        Else
            chkKss.Checked = False
        End If
        txtKss.Text = tr.Kss.ToString()
        txtFpNren.Text = tr.FpNren.ToString()
        txtFpRen.Text = tr.FpRen.ToString
        Dim a As Double = tr.ThetaW
        If tr.Bsurr = 1 Then
            rbtBsurr1.Checked = True
        Else
            rbtBsurr0.Checked = True
        End If
        txtThetaW.Text = a.ToString()
        ' Bubic is one-based and the combo index is zero-based, so Bubic 3 selects item 2.
        cboUbic.SelectedIndex = tr.Bubic - 1
        txtAnno.Text = tr.Anno.ToString
        txtCatasto.Text = tr.catasto
        If tr.bCertifEP = 1 Then
            rbnCertifEPsi.Checked = True
        Else
            rbnCertifEPno.Checked = True
        End If
        pnlProtocollo.Visible = (tr.bCertifEP = 1)
        txbProtocollo.Text = tr.protocollo
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Recomputes tr and writes months 1 to 12 into grid rows 0 to 11; row 12 holds the yearly
    ''' totals, and columns 1 and 2 have no total.
    ''' </summary>
    Private Sub Aggiorna()
        Dim rg As Integer, a As Double

        tr.CalcQin()
        lblEtaGn.Text = tr.Eta.ToString("0.000")
        With grdQgn
            For rg = 1 To 12
                a = tr.Qout(rg)
                .Rows(rg - 1).Cells(0).Value = a.ToString("0.00")
                a = tr.Qin(rg)
                .Rows(rg - 1).Cells(1).Value = a.ToString("0.00")
                a = tr.Ql(rg)
                .Rows(rg - 1).Cells(2).Value = a.ToString("0.00")
                a = tr.Qin(rg)
                .Rows(rg - 1).Cells(3).Value = a.ToString("0.00")
                a = tr.QHin(rg)
                .Rows(rg - 1).Cells(4).Value = a.ToString("0.00")
                a = tr.QpNren(rg)
                .Rows(rg - 1).Cells(5).Value = a.ToString("0.00")
                a = tr.QpRen(rg)
                .Rows(rg - 1).Cells(6).Value = a.ToString("0.00")
                a = tr.Qres(rg)
                .Rows(rg - 1).Cells(7).Value = a.ToString("0.00")
            Next
            a = tr.QoutTot
            .Rows(12).Cells(0).Value = a.ToString("0.00")
            a = tr.QinTot
            .Rows(12).Cells(3).Value = a.ToString("0.00")
            a = tr.QHinTot
            .Rows(12).Cells(4).Value = a.ToString("0.00")
            a = tr.QpNrenTot
            .Rows(12).Cells(5).Value = a.ToString("0.00")
            a = tr.QpRenTot
            .Rows(12).Cells(6).Value = a.ToString("0.00")
            a = tr.QresTot
            .Rows(12).Cells(7).Value = a.ToString("0.00")
        End With
        ' Any recalculation marks the form as edited, so Deactivate will ask before closing.
        bSalva = 0
    End Sub

    Private Sub FrmTeleRisc_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Dim r As DialogResult = DialogResult.Yes

        ' With pending edits, Cancel re-shows the form and leaves everything unchanged; No
        ' restores the snapshot.
        If bSalva = 0 Then
            r = MessageBox.Show("Salvare le modifiche al generatore?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If r = Windows.Forms.DialogResult.Cancel Then
                Me.Show()
                Exit Sub
            End If
        ElseIf bSalva = -1 Then
            r = DialogResult.No
        End If
        If r = DialogResult.No Then
            ' A fresh clone of trV replaces the edited object in the list, and CalcQin then brings
            ' the plant totals back in line with it.
            imp.generazione.generatori(indGen - 1) = trV.Clone
            imp.generazione.CalcQin()
            Exit Sub
        End If
        ' The same checks as the OK button; here the user may still keep an incomplete generator.
        If tr.descr = "" Or tr.PhiPn = 0 Or (tr.FpNren + tr.FpRen = 0) Then
            r = MessageBox.Show("Elemento non valido, salvare comunque?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r = DialogResult.No Then
                imp.generazione.generatori(indGen - 1) = trV.Clone
                imp.generazione.CalcQin()
                Exit Sub
            End If
        End If
        ' Rebuilds and expands the tree branch of this plant, so a changed description or a new
        ' generator shows up there.
        If bServizio = ClsGeneratore.enumServ.acs Then
            FrmMainLeto.InitNodiAcsGen(indImp)
            FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndAcquaCalda").Nodes(indImp).Nodes("ndAcsGenerazione").Expand()
        Else
            FrmMainLeto.InitNodiRiscGen(indImp)
            FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRiscaldamento").Nodes(indImp).Nodes("ndRiscGenerazione").Expand()
        End If
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        modCom.Inizializza(Me)
        ' Prepares the grid layout once; Aggiorna assumes row 12 and columns 0 to 7 exist.
        torvemex.base.ZenvozoForm.MesiGrd(grdQgn, 1)
    End Sub

    ''' <summary>
    ''' Serves both OK and Cancel; the button's Tag becomes bSalva, and only a Tag of 1 runs the
    ''' checks.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click, btnAnn.Click
        Dim s As Button = CType(sender, Button)
        bSalva = s.Tag
        If bSalva = 1 Then
            If tr.descr = "" Then
                MessageBox.Show("Inserire la descrizione")
                txtDescr.Focus()
                Exit Sub
            End If
            If tr.PhiPn = 0 Then
                MessageBox.Show("Inserire la potenza nominale")
                TxtPhiPnTot.Focus()
                Exit Sub
            End If
            If tr.FpNren + tr.FpRen = 0 Then
                MessageBox.Show("Inserire il fattore di conversione in energia primaria")
                txtFpNren.Focus()
                Exit Sub
            End If
        End If
        ' After hiding, control returns to the generation form of the same plant, for hot water or
        ' heating.
        Me.Hide()
        If bServizio = ClsGeneratore.enumServ.acs Then
            FrmImpAcsGen.indImp = indImp
            FrmImpAcsGen.Show()
        Else
            FrmImpRiscGen.indImp = indImp
            FrmImpRiscGen.Show()
        End If
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        tr.descr = txtDescr.Text
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtThetaW.KeyPress, txtFpRen.KeyPress, txtFpNren.KeyPress, txtKss.KeyPress, TxtPhiPnTot.KeyPress
        ' Each keystroke is replaced by what the helper returns, which limits what these numeric
        ' boxes accept.
        e.KeyChar = torvemex.base.ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtPhiPnTot_TextChanged(sender As Object, e As EventArgs) Handles TxtPhiPnTot.TextChanged
        ' Comma and point are converted before the value is parsed. The derived PhiPn is then
        ' written to its own box, whose handler writes PhiPnTot back, so the two boxes stay in
        ' step.
        tr.PhiPnTot = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(TxtPhiPnTot.Text))
        TxtPhiPn.Text = tr.PhiPn.ToString
        Aggiorna()
    End Sub

    Private Sub TxtKss_TextChanged(sender As Object, e As EventArgs) Handles txtKss.TextChanged
        tr.Kss = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txtKss.Text))
        Aggiorna()
    End Sub

    Private Sub TxtFpRen_TextChanged(sender As Object, e As EventArgs) Handles txtFpRen.TextChanged
        tr.FpRen = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txtFpRen.Text))
        Aggiorna()
    End Sub

    Private Sub TxtThetaW_TextChanged(sender As Object, e As EventArgs) Handles txtThetaW.TextChanged
        tr.ThetaW = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txtThetaW.Text))
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Fires for both buttons; only the one being checked acts, and its Tag sets Bsurr.
    ''' </summary>
    Private Sub RbtBsurr_CheckedChanged(sender As Object, e As EventArgs) Handles rbtBsurr0.CheckedChanged, rbtBsurr1.CheckedChanged
        Dim r As RadioButton = CType(sender, RadioButton)
        If r.Checked Then
            tr.Bsurr = r.Tag
            ' ThetaW is shown again after the change; setting the text fires
            ' TxtThetaW_TextChanged, which recalculates.
            txtThetaW.Text = tr.ThetaW().ToString
        End If
    End Sub

    Private Sub ChkKss_CheckedChanged(sender As Object, e As EventArgs) Handles chkKss.CheckedChanged
        If chkKss.Checked Then
            tr.Bkss = 1
            grpKss.Visible = True
        Else
            tr.Bkss = 0
            grpKss.Visible = False
        End If
        Aggiorna()
    End Sub

    Private Sub TxtFpNren_TextChanged(sender As Object, e As EventArgs) Handles txtFpNren.TextChanged
        tr.FpNren = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txtFpNren.Text))
        Aggiorna()
    End Sub

    Private Sub CboUbic_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUbic.SelectedIndexChanged
        ' SelectedIndex -1 (no selection) is ignored, so Bubic is not set to 0.
        If cboUbic.SelectedIndex >= 0 Then
            tr.Bubic = cboUbic.SelectedIndex + 1
            Aggiorna()
        End If
    End Sub

    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        ' An empty box stores 0; text that does not parse also stores 0, because TryParse leaves n
        ' at 0.
        If txtAnno.Text = "" Then
            tr.Anno = 0
        Else
            Dim n As Integer
            Integer.TryParse(txtAnno.Text, n)
            tr.Anno = n
        End If
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        tr.catasto = txtCatasto.Text
    End Sub

    Private Sub RbnCertifEP_CheckedChanged(sender As Object, e As EventArgs) Handles rbnCertifEPno.CheckedChanged, rbnCertifEPsi.CheckedChanged
        Dim r As RadioButton = CType(sender, RadioButton)
        If r.Checked Then
            tr.bCertifEP = r.Tag
        End If
        ' Runs for the button being unchecked too, but then only refreshes the panel from the
        ' current value.
        If tr.bCertifEP = 1 Then
            pnlProtocollo.Visible = True
        Else
            pnlProtocollo.Visible = False
        End If
    End Sub

    Private Sub TxbProtocollo_TextChanged(sender As Object, e As EventArgs) Handles txbProtocollo.TextChanged
        tr.protocollo = txbProtocollo.Text
    End Sub

    Private Sub TxtPhiPn_TextChanged(sender As Object, e As EventArgs) Handles TxtPhiPn.TextChanged
        tr.PhiPn = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(TxtPhiPn.Text))
        Aggiorna()
        ' Mirrors TxtPhiPnTot_TextChanged in the opposite direction.
        TxtPhiPnTot.Text = tr.PhiPnTot.ToString
    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = torvemex.base.ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Empty, because loading happens in Activated and must be repeated on each activation.
    ''' </summary>
    Private Sub FrmTeleRisc_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' TxtPhiPnTot is also listed in Txt_KeyPress, so both handlers filter its keystrokes.
    ''' </summary>
    Private Sub TxtPhiPn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPhiPn.KeyPress, TxtPhiPnTot.KeyPress
        e.KeyChar = torvemex.base.ZenvozoUtil.Reali(e.KeyChar)
    End Sub
End Class
