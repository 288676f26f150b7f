' Edits one ClsSolTerm generator of a project installation, writing each control change straight
' into that live object and showing its recalculated monthly results in grdQsol. On every
' activation the form looks up the installation and generator by the 1-based indImp and indGen,
' keeps a Clone in stV as the undo point, fills the controls with Carica and refreshes with
' Aggiorna. Control handlers update st and call Aggiorna, which marks the form as changed through
' bSalva; the OK and cancel buttons set bSalva and hide the form. On deactivation bSalva decides
' whether st stays or the stV snapshot is put back, and then the project tree nodes for that
' installation's generation are rebuilt.
Imports torvemex.base
Imports torvemex.base.ZenvozoUtil

Public Class FrmSolTerm

    ''' <summary>
    ''' Stays True until Load runs, so Aggiorna does nothing for events raised while the constructor
    ''' builds the controls and st is still a blank ClsSolTerm(0).
    ''' </summary>
    Dim bLoading As Boolean = True
    ''' <summary>
    ''' 1-based position of the installation in the project list; the caller sets it, and Activated
    ''' subtracts one to index the list.
    ''' </summary>
    Public indImp As Integer
    ''' <summary>
    ''' 1-based position of this generator in imp.generazione.generatori, used the same way as
    ''' indImp.
    ''' </summary>
    Public indGen As Integer
    ''' <summary>
    ''' Compared with ClsGeneratore.enumServ.acs to choose the installation list in Activated, the
    ''' tree branch in Deactivate and the list form reopened by the buttons.
    ''' </summary>
    Public bServizio As Byte

    Dim imp As New ClsImpianto(0)
    ''' <summary>
    ''' After Activated this is the generator object held in the project itself, so every handler
    ''' edits the project data directly; stV is the only way back.
    ''' </summary>
    Dim st As New ClsSolTerm(0)
    Dim stV As New ClsSolTerm(0)
    ''' <summary>
    ''' Save state: 1 means OK or freshly loaded, 0 means there are unconfirmed changes, -1 means
    ''' the user cancelled. Deactivate reads it.
    ''' </summary>
    Dim bSalva As Integer = 1

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Call Inizializza(Me)

        'Colori sezione accumulo
        LblAccum.ForeColor = Color.Gray

        'Solo lettura
        Call ZenvozoForm.MesiGrd(grdQsol, 1)
    End Sub

    Private Sub FrmSolTerm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The data is reloaded on every activation, so stV is re-taken each time and becomes the
        ' undo point for that editing session.
        If bServizio = ClsGeneratore.enumServ.acs Then
            imp = Prog.edif.impAcs(indImp - 1)
        Else
            imp = Prog.edif.impRisc(indImp - 1)
        End If
        ' DirectCast throws InvalidCastException if the generator at that index is not a
        ' ClsSolTerm.
        st = DirectCast(imp.generazione.generatori(indGen - 1), ClsSolTerm)
        stV = st.Clone

        Call Carica()
        Call Aggiorna()

        ' Carica sets control values, and their change handlers run Aggiorna, which leaves bSalva
        ' at 0; it is reset here so that merely opening the form does not count as a change.
        bSalva = 1
    End Sub

    Private Sub TxtBeta_TextChanged(sender As Object, e As EventArgs) Handles txtBeta.TextChanged
        st.Pannello.Beta = Val(VirgPunto(txtBeta.Text))
        Call Aggiorna()
    End Sub

    Private Sub RbtAcc_CheckedChanged(sender As Object, e As EventArgs) Handles rbtAccPav.CheckedChanged, rbtAccAcc.CheckedChanged
        ' Each radio button's Tag holds the storage count it stands for, and rbtAccPav gives 0.
        Dim rbt As RadioButton = CType(sender, RadioButton)

        If rbt.Checked Then
            st.NrAcc = CByte(rbt.Tag)
            If st.NrAcc = 0 Then
                pnlAcc.Visible = False
                ' With no storage, backup is forced to none; checking rbtRisc0 runs its own
                ' handler, which sets Bbu to 0 and recalculates.
                rbtRisc0.Checked = True
                grpBu.Visible = False
                LblAccum.Visible = False
                BtnInfo.Visible = False
            Else
                pnlAcc.Visible = True
                grpBu.Visible = True
                If chkVol.Checked Then
                    ' When separate H and W volumes are selected, the count is kept at 2 and not
                    ' taken from the Tag.
                    st.NrAcc = 2
                End If
                LblAccum.Visible = True
                BtnInfo.Visible = True
            End If

            Call Aggiorna()
        End If
    End Sub

    Private Sub TxtAreaST_TextChanged(sender As Object, e As EventArgs) Handles txtAreaST.TextChanged
        st.Area = Val(VirgPunto(txtAreaST.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtVol_TextChanged(sender As Object, e As EventArgs) Handles txtVol.TextChanged
        ' With a single shared volume, the same value is written to both the H and the W systems.
        st.sttSistH.Vnom = Val(VirgPunto(txtVol.Text))
        st.sttSistW.Vnom = Val(VirgPunto(txtVol.Text))
        Call Aggiorna()
    End Sub

    Private Sub ChkVol_CheckedChanged(sender As Object, e As EventArgs) Handles chkVol.CheckedChanged
        If chkVol.Checked Then
            ' Checked means separate H and W storage: the split text boxes are shown and their
            ' values are copied into each system, so the figures take effect without retyping.
            ' Unchecked goes back to one shared value for both.
            st.NrAcc = 2
            pnlVol.Visible = False
            grpVol.Visible = True
            pnlVolBU.Visible = False
            grpVolBu.Visible = True
            st.sttSistH.Vnom = Val(VirgPunto(txtVolH.Text))
            st.sttSistW.Vnom = Val(VirgPunto(txtVolW.Text))
            st.sttSistH.Vbu = Val(VirgPunto(txtVolBuH.Text))
            st.sttSistW.Vbu = Val(VirgPunto(txtVolBuW.Text))
        Else
            st.NrAcc = 1
            pnlVol.Visible = True
            grpVol.Visible = False
            pnlVolBU.Visible = True
            grpVolBu.Visible = False
            st.sttSistH.Vnom = Val(VirgPunto(txtVol.Text))
            st.sttSistW.Vnom = Val(VirgPunto(txtVol.Text))
            st.sttSistH.Vbu = Val(VirgPunto(txtVolBu.Text))
            st.sttSistW.Vbu = Val(VirgPunto(txtVolBu.Text))
        End If
        Call Aggiorna()
    End Sub

    Private Sub TxtVolH_TextChanged(sender As Object, e As EventArgs) Handles txtVolH.TextChanged
        st.sttSistH.Vnom = Val(VirgPunto(txtVolH.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtVolW_TextChanged(sender As Object, e As EventArgs) Handles txtVolW.TextChanged
        st.sttSistW.Vnom = Val(VirgPunto(txtVolW.Text))
        Call Aggiorna()
    End Sub

    Private Sub Carica()

        ' st.NrAcc is copied before any control is set, because the storage radio buttons and
        ' chkVol handlers below overwrite st.NrAcc while the form is being filled.
        Dim nrAcc As Integer
        Dim A1, A2, Eta0, EtaLoop, IAM As Double

        ' Recalculates the whole installation's generation before the form shows this generator's
        ' values.
        imp.generazione.CalcQin()

        'Descrizione
        txtDescr.Text = st.descr

        'Carica i dati nella maschera
        nrAcc = st.NrAcc
        ' The coefficients are copied to locals before the collector type is selected, because the
        ' cboColl handler rewrites the coefficient text boxes from st; writing the locals back
        ' afterwards restores the stored values through the text boxes' handlers.
        A1 = st.A1
        A2 = st.A2
        Eta0 = st.Eta0
        EtaLoop = st.EtaLoop
        IAM = st.IAM

        ' TipoColl is 1-based and the combo index 0-based, so type 1 selects the first entry.
        cboColl.SelectedIndex = st.TipoColl - 1
        txtA1.Text = A1.ToString
        txtA2.Text = A2.ToString
        txtEta0.Text = Eta0.ToString
        txtEtaLoop.Text = EtaLoop.ToString
        txtIAM.Text = IAM.ToString
        txtAreaST.Text = st.Area.ToString
        txtGamma.Text = st.Pannello.Gamma.ToString
        txtBeta.Text = st.Pannello.Beta.ToString
        txtAnno.Text = st.Anno.ToString
        txtCatasto.Text = st.catasto

        'Accumulo
        If st.NrAcc = 0 Then
            rbtAccPav.Checked = True
        Else
            rbtAccAcc.Checked = True
        End If
        ' The split-volume option is offered only when st.Bservizio is 2; for any other value the
        ' single txtVol and txtVolBu values are shown.
        If st.Bservizio = 2 Then
            chkVol.Visible = True
            If nrAcc = 2 Then
                txtVolH.Text = st.sttSistH.Vnom.ToString
                txtVolW.Text = st.sttSistW.Vnom.ToString
                txtVolBuH.Text = st.sttSistH.Vbu.ToString
                txtVolBuW.Text = st.sttSistW.Vbu.ToString
                chkVol.Checked = True
            Else
                txtVol.Text = st.sttSistH.Vnom.ToString
                txtVolBu.Text = st.sttSistH.Vbu.ToString
                chkVol.Checked = False
            End If
        Else
            chkVol.Visible = False
            txtVol.Text = st.sttSistH.Vnom.ToString
            txtVolBu.Text = st.sttSistH.Vbu.ToString
            chkVol.Checked = False
        End If
        ' Setting chkVol.Checked to False makes its handler set NrAcc to 1, so a stored value of 0
        ' is put back here.
        If nrAcc = 0 Then st.NrAcc = 0

        'Back up
        Select Case st.Bbu
            Case 0
                rbtRisc0.Checked = True
            Case 1
                rbtRisc1.Checked = True
            Case 2
                rbtRisc2.Checked = True
            Case 3
                rbtRisc3.Checked = True
        End Select
        If st.Bservizio = 2 Then
            If nrAcc = 2 Then
                txtVolBuH.Text = st.sttSistH.Vbu.ToString
                txtVolBuW.Text = st.sttSistW.Vbu.ToString
            Else
                txtVolBu.Text = st.sttSistH.Vbu.ToString
            End If
        Else
            txtVolBu.Text = st.sttSistH.Vbu.ToString
        End If
        ' Only 1 checks the box; any other stored value shows it unchecked.
        If st.BtubIso = 1 Then
            chkTubIso.Checked = True
        Else
            chkTubIso.Checked = False
        End If
        If st.Bservizio = 1 Then
            chkUbic.Checked = False
            chkUbic.Visible = False
        Else
            chkUbic.Visible = True
            ' Only 1 checks the box, while unchecking it later stores 3, not 0.
            If st.Bubic = 1 Then
                chkUbic.Checked = True
            Else
                chkUbic.Checked = False
            End If
        End If

        'Ausiliari
        If st.Baux = 1 Then

            rbtCircForz.Checked = True
            If st.BcalcAux = 1 Then
                chkCalcWaux.Checked = True
            Else
                chkCalcWaux.Checked = False
            End If

            ' Overwrites the one-decimal text that the chkCalcWaux handler may have written.
            ' txtPstAux has no TextChanged handler, so setting its text never changes st.Waux;
            ' only typing does, through KeyUp.
            txtPstAux.Text = st.Waux.ToString
        Else
            rbtCircNat.Checked = True
        End If

        'Tabella
        With grdQsol
            ' All H and W columns are shown first and then hidden by service: 0 hides the W
            ' columns, 1 hides the H columns and shows colQR, and any other value keeps both sets
            ' with colQR hidden.
            .Columns("colDTh").Visible = True
            .Columns("colXh").Visible = True
            .Columns("colYh").Visible = True
            .Columns("colDTw").Visible = True
            .Columns("colXw").Visible = True
            .Columns("colYw").Visible = True
            .Columns("colQHsol").Visible = True
            .Columns("colQWsol").Visible = True
            .Columns("colQR").Visible = False

            'Disabilita opzioni non richieste
            If st.Bservizio = 0 Then
                .Columns("colDTw").Visible = False
                .Columns("colXw").Visible = False
                .Columns("colYw").Visible = False
                .Columns("colQWsol").Visible = False
            End If
            If st.Bservizio = 1 Then
                .Columns("colDTh").Visible = False
                .Columns("colXh").Visible = False
                .Columns("colYh").Visible = False
                .Columns("colQHsol").Visible = False
                .Columns("colQR").Visible = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Recalculates st and writes the results into grdQsol. The grid must have 13 rows: rows 0 to
    ''' 11 for months 1 to 12, and row 12 for the totals.
    ''' </summary>
    Private Sub Aggiorna()
        Dim QpTot, Q As Double

        If bLoading Then Exit Sub
        st.CalcQin()

        'TABELLA
        With grdQsol
            For mm = 1 To 12
                .Rows(mm - 1).Cells(0).Value = st.Qout(mm).ToString("0.0")
                .Rows(mm - 1).Cells(1).Value = st.Pannello.Q(mm).ToString("0.0")
                ' Columns 2 and 5 show each system's monthly value minus that month's climate Te.
                .Rows(mm - 1).Cells(2).Value = (st.SttSistH(mm) - Prog.Clima.Mesi(mm).Te).ToString("0.0")
                .Rows(mm - 1).Cells(3).Value = st.SttSistH.X(mm).ToString("0.00")
                .Rows(mm - 1).Cells(4).Value = st.SttSistH.Y(mm).ToString("0.00")
                .Rows(mm - 1).Cells(5).Value = (st.SttSistW(mm) - Prog.Clima.Mesi(mm).Te).ToString("0.0")
                .Rows(mm - 1).Cells(6).Value = st.SttSistW.X(mm).ToString("0.00")
                .Rows(mm - 1).Cells(7).Value = st.SttSistW.Y(mm).ToString("0.00")
                .Rows(mm - 1).Cells(8).Value = st.SttSistH.Qout(mm).ToString("0.0")
                .Rows(mm - 1).Cells(9).Value = st.SttSistW.Qout(mm).ToString("0.0")
                .Rows(mm - 1).Cells(10).Value = st.Qaux(mm).ToString("0.0")
                ' Loss shown after removing the Frh fraction, for example Ql 50 with Frh 0.2 shows
                ' 40.0.
                .Rows(mm - 1).Cells(11).Value = (st.Ql(mm) * (1 - st.Frh)).ToString("0.0")
                .Rows(mm - 1).Cells(12).Value = st.Qin(mm).ToString("0.0")
                .Rows(mm - 1).Cells(13).Value = (st.Fsol(mm) * 100).ToString("0.0")
                .Rows(mm - 1).Cells(14).Value = st.Qres(mm).ToString("0.0")
                .Rows(mm - 1).Cells(15).Value = st.QpNren(mm).ToString("0.0")
                .Rows(mm - 1).Cells(16).Value = st.QpRen(mm).ToString("0.0")
                QpTot = st.QpRen(mm) + st.QpNren(mm)
                ' Renewable share in percent, QpRen divided by QpRen plus QpNren; for example 30
                ' and 70 give 30.0. A zero total shows 0 and avoids dividing by zero.
                If QpTot = 0 Then
                    Q = 0
                Else
                    Q = 100 * st.QpRen(mm) / QpTot
                End If
                .Rows(mm - 1).Cells(17).Value = Q.ToString("0.0")
            Next
            ' The totals row fills only the cells that have annual totals; cells 2 to 7 are left
            ' as they are.
            .Rows(12).Cells(0).Value = st.QoutTot.ToString("0.0")
            .Rows(12).Cells(1).Value = st.Pannello.Qtot.ToString("0.0")
            .Rows(12).Cells(8).Value = st.SttSistH.QoutTot.ToString("0.0")
            .Rows(12).Cells(9).Value = st.SttSistW.QoutTot.ToString("0.0")
            .Rows(12).Cells(10).Value = st.QauxTot.ToString("0.0")
            .Rows(12).Cells(11).Value = (st.QlTot * (1 - st.Frh)).ToString("0.0")
            .Rows(12).Cells(12).Value = st.QinTot.ToString("0.0")
            .Rows(12).Cells(13).Value = (st.FsolTot * 100).ToString("0.0")
            .Rows(12).Cells(14).Value = st.QresTot.ToString("0.0")
            .Rows(12).Cells(15).Value = st.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(16).Value = st.QpRenTot.ToString("0.0")
            QpTot = st.QpRenTot + st.QpNrenTot
            If QpTot = 0 Then
                Q = 0
            Else
                Q = 100 * st.QpRenTot / QpTot
            End If
            .Rows(12).Cells(17).Value = Q.ToString("0.0")

        End With

        'Sottopannello "Potenza media prodotta"
        lblPhi.Text = st.PhiPn.ToString("0.00")

        'Sottopannello "Calcolo Rendimento generazione"
        lblEtaGn.Text = st.Eta.ToString("0.00")

        ' Every recalculation, including those started by the form's own loading, marks the
        ' generator as changed.
        bSalva = 0

    End Sub

    Private Sub CboColl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColl.SelectedIndexChanged
        ' An index of -1 means no selection and would give type 0, so it is ignored.
        If cboColl.SelectedIndex < 0 Then Exit Sub
        st.TipoColl = CByte(cboColl.SelectedIndex + 1)
        ' Setting each text box runs its TextChanged handler, which writes the value back into st
        ' and recalculates. EtaLoop is not reset by a change of collector type.
        txtA1.Text = st.A1.ToString
        txtA2.Text = st.A2.ToString
        txtEta0.Text = st.Eta0.ToString
        txtIAM.Text = st.IAM.ToString
        Call Aggiorna()
    End Sub

    Private Sub TxtST_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtA1.KeyPress, txtA2.KeyPress, txtEta0.KeyPress, txtEtaLoop.KeyPress, txtIAM.KeyPress
        ' Each typed character is replaced by what Reali returns for it.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub RbtRisc_CheckedChanged(sender As Object, e As EventArgs) Handles rbtRisc0.CheckedChanged, rbtRisc1.CheckedChanged, rbtRisc2.CheckedChanged, rbtRisc3.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)

        If rbt.Checked Then
            ' Tag holds the backup option code; 0 hides the backup panel.
            st.Bbu = CByte(rbt.Tag)
            If st.Bbu = 0 Then
                pnlBu.Visible = False
            Else
                pnlBu.Visible = True
            End If
            Call Aggiorna()
        End If
    End Sub

    Private Sub TxtPstAux_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPstAux.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtPstAux_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPstAux.KeyUp
        ' Runs on KeyUp, not TextChanged, so only typing updates st.Waux. Val reads the leading
        ' number and gives 0 when there is none.
        st.Waux = Val(VirgPunto(txtPstAux.Text))
        Call Aggiorna()
    End Sub

    Private Sub RbtCirc_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCircNat.CheckedChanged, rbtCircForz.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)

        If rbt.Checked Then
            ' Tag holds the Baux code; 1 shows the auxiliary power panel.
            st.Baux = CByte(rbt.Tag)
            If st.Baux = 1 Then
                pnlPaux.Visible = True
            Else
                pnlPaux.Visible = False
            End If
            Call Aggiorna()
        End If
    End Sub

    Private Sub TxtGamma_TextChanged(sender As Object, e As EventArgs) Handles txtGamma.TextChanged
        st.Pannello.Gamma = Val(VirgPunto(txtGamma.Text))
        Call Aggiorna()
    End Sub

    Private Sub FrmSolTerm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Dim bRis As DialogResult = DialogResult.Yes

        'Controlla salvataggio modifiche
        If bSalva = 0 Then
            ' Cancel re-shows the form and leaves st with the user's edits. No, or a cancelled
            ' form (bSalva -1), puts the snapshot back, and a state of 1 keeps the edits without
            ' asking.
            bRis = MessageBox.Show("Salvare le modifiche al generatore?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If bRis = DialogResult.Cancel Then
                Show()
                Exit Sub
            End If
        ElseIf bSalva = -1 Then
            bRis = DialogResult.No
        End If

        If bRis = DialogResult.No Then
            ' Edits went straight into st, so undoing means replacing the slot with a copy of the
            ' snapshot taken at activation and recalculating the installation.
            imp.generazione.generatori(indGen - 1) = stV.Clone
            imp.generazione.CalcQin()
            Exit Sub
        End If

        'Controlla validità dell'impianto
        If st.descr = "" Then
            bRis = MessageBox.Show("Elemento non valido. Salvarlo comunque?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If bRis = DialogResult.No Then
                imp.generazione.generatori(indGen - 1) = stV.Clone
                imp.generazione.CalcQin()
                Exit Sub
            End If
        End If

        ' Rebuilds the tree nodes for this installation's generators and expands the generation
        ' node, so the tree reflects the kept data.
        If bServizio = ClsGeneratore.enumServ.acs Then
            FrmMainLeto.InitNodiAcsGen(indImp)
            FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndAcquaCalda").Nodes(indImp).Nodes("ndAcsGenerazione").Expand()
        Else
            FrmMainLeto.InitNodiRiscGen(indImp)
            FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRiscaldamento").Nodes(indImp).Nodes("ndRiscGenerazione").Expand()
        End If

    End Sub

    Private Sub FrmSolTerm_Load(sender As Object, e As EventArgs) Handles Me.Load
        bLoading = False
    End Sub

    ''' <summary>
    ''' Shared by both buttons: the Tag is 1 for OK and -1 for cancel. It is stored before hiding so
    ''' that Deactivate sees the user's choice.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click, btnAnn.Click
        Dim btn As Button = CType(sender, Button)

        'salva = 1: OK, salva = -1: annulla
        bSalva = CInt(btn.Tag)

        'Controlla che sia stata immessa la descrizione
        If bSalva = 1 AndAlso st.descr = "" Then
            MessageBox.Show("Inserire la descrizione")
            txtDescr.Focus()
            Exit Sub
        End If

        Me.Hide()
        ' Returns to the generator list form for the same installation, the one that matches the
        ' service type.
        If bServizio = ClsGeneratore.enumServ.acs Then
            FrmImpAcsGen.indImp = indImp
            FrmImpAcsGen.Show()
        Else
            FrmImpRiscGen.indImp = indImp
            FrmImpRiscGen.Show()
        End If
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        ' The text is stored trimmed, so a description of only spaces counts as empty. It does not
        ' recalculate, so it marks the change itself.
        st.descr = txtDescr.Text.Trim
        bSalva = 0
    End Sub

    Private Sub TxtVolBu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVolBu.KeyPress, txtVolBuW.KeyPress, txtVolBuH.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtVolBu_TextChanged(sender As Object, e As EventArgs) Handles txtVolBu.TextChanged
        ' The shared backup volume goes into both systems; the H and W handlers below set only
        ' their own system.
        st.sttSistH.Vbu = Val(VirgPunto(txtVolBu.Text))
        st.sttSistW.Vbu = Val(VirgPunto(txtVolBu.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtVolBuH_TextChanged(sender As Object, e As EventArgs) Handles txtVolBuH.TextChanged
        st.sttSistH.Vbu = Val(VirgPunto(txtVolBuH.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtVolBuW_TextChanged(sender As Object, e As EventArgs) Handles txtVolBuW.TextChanged
        st.sttSistW.Vbu = Val(VirgPunto(txtVolBuW.Text))
        Call Aggiorna()
    End Sub

    Private Sub ChkIsol_CheckedChanged(sender As Object, e As EventArgs) Handles chkTubIso.CheckedChanged
        If chkTubIso.Checked Then
            ' Stored as 1 or 0 to match the check in Carica.
            st.BtubIso = 1
        Else
            st.BtubIso = 0
        End If
        Call Aggiorna()
    End Sub

    Private Sub ChkCalcWaux_CheckedChanged(sender As Object, e As EventArgs) Handles chkCalcWaux.CheckedChanged
        If chkCalcWaux.Checked Then
            ' While calculation is on, the box shows st.Waux to one decimal and becomes read-only,
            ' so KeyUp cannot overwrite the value.
            st.BcalcAux = 1
            txtPstAux.Text = st.Waux.ToString("0.0")
            txtPstAux.ReadOnly = True
        Else
            st.BcalcAux = 0
            txtPstAux.ReadOnly = False
        End If
        Call Aggiorna()
    End Sub

    Private Sub ChkUbic_CheckedChanged(sender As Object, e As EventArgs) Handles chkUbic.CheckedChanged
        If chkUbic.Checked Then
            st.Bubic = 1
        Else
            st.Bubic = 3
        End If
        Call Aggiorna()
    End Sub

    Private Sub TxtA1_TextChanged(sender As Object, e As EventArgs) Handles txtA1.TextChanged
        st.A1 = Val(VirgPunto(txtA1.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtA2_TextChanged(sender As Object, e As EventArgs) Handles txtA2.TextChanged
        st.A2 = Val(VirgPunto(txtA2.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtEta0_TextChanged(sender As Object, e As EventArgs) Handles txtEta0.TextChanged
        st.Eta0 = Val(VirgPunto(txtEta0.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtEtaLoop_TextChanged(sender As Object, e As EventArgs) Handles txtEtaLoop.TextChanged
        st.EtaLoop = Val(VirgPunto(txtEtaLoop.Text))
        Call Aggiorna()
    End Sub

    Private Sub TxtIAM_TextChanged(sender As Object, e As EventArgs) Handles txtIAM.TextChanged
        st.IAM = Val(VirgPunto(txtIAM.Text))
        Call Aggiorna()
    End Sub

    Private Sub BtnCalcEtaLoop_Click(sender As Object, e As EventArgs) Handles btnCalcEtaLoop.Click
        ' If the input box is cancelled it returns an empty string, and the stored coefficient is kept.
        Dim sUst As String = InputBox("Coefficiente di scambio termico" & vbCrLf & _
                       "dello scambiatore di calore [W/K]")
        If sUst = "" Then Exit Sub
        ' The text is set from st.EtaLoop after Ust is stored. Writing it runs
        ' TxtEtaLoop_TextChanged, which stores the three-decimal value in st.EtaLoop and
        ' recalculates.
        st.Ust = Val(VirgPunto(sUst))
        txtEtaLoop.Text = st.EtaLoop.ToString("0.000")
    End Sub

    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        ' An empty box stores 0, and text that is not an integer keeps the previous year. Neither
        ' the year nor the catasto field calls Aggiorna, so neither marks the form as changed.
        If txtAnno.Text = "" Then
            st.Anno = 0
            Exit Sub
        End If
        Dim nAnno As Integer
        If Integer.TryParse(txtAnno.Text, nAnno) Then st.Anno = nAnno
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        st.catasto = txtCatasto.Text
    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        ' Each typed character is replaced by what Interi returns for it.
        e.KeyChar = Interi(e.KeyChar)
    End Sub

End Class
