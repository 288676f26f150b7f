' Edits one cogenerator that belongs to either a hot-water plant or a space-heating plant of the
' current project. On activation the form picks the plant and generator by 1-based index, keeps a
' clone of the generator as a snapshot and fills the controls. Every control handler writes its
' value into the generator and recalculates, so the result grids always reflect the current
' inputs. When the form is deactivated, the edits are either kept and the project tree is
' refreshed, or the snapshot is put back into the plant's generator list.
Imports torvemex.base

Public Class FrmCogen

    ''' <summary>
    ''' Stays True until the Load event so that the calculation-type radio buttons ignore the
    ''' CheckedChanged events raised before the form has finished loading.
    ''' </summary>
    Private bLoading As Boolean = True
    ''' <summary>
    ''' Both indices are 1-based and are set by the caller before activation; the code subtracts 1
    ''' before indexing the plant and generator lists.
    ''' </summary>
    Public indImp As Integer
    Public indGen As Integer
    Public bServizio As Byte
    Private imp As New ClsImpianto(0)
    ''' <summary>
    ''' The generator being edited, taken from the plant's generator list; every handler writes into
    ''' it.
    ''' </summary>
    Private cog As New ClsCogeneratore(0)
    ''' <summary>
    ''' Snapshot cloned at activation; on discard a fresh clone of it is written back into the
    ''' generator list, so the snapshot itself is never handed out.
    ''' </summary>
    Private cogV As New ClsCogeneratore(0)
    ''' <summary>
    ''' Edit state read by Deactivate: 0 means changed and unsaved, -1 means untouched since
    ''' activation, and any other value (such as a button Tag like 1) means keep without asking.
    ''' </summary>
    Private bSalva As Integer = 1

    Private Sub Carica()

        'calcola le caratteristche del generatore e della rete
        imp.generazione.CalcQin()

        With cog

            'dati generali del generatore
            txtDescr.Text = .descr
            If .TipoCalc = ClsGeneratore.enumCalcGen.noCti Then
                rbtTipoCalc2.Checked = True
            Else
                rbtTipoCalc1.Checked = True
            End If
            txtEtaEl.Text = .EtaEl.ToString
            txtEtaTer.Text = .EtaTer.ToString
            txtPhiElNom.Text = .PhiElNom.ToString
            txtNrUnit.Text = .NrUnit.ToString
            ' Vol is read before the checkbox is set because ChkBaccInerz_CheckedChanged
            ' overwrites cog.Vol from the old txtVol text, or sets it to 0; the local copy then
            ' restores the loaded volume through txtVol.
            Dim Vol As Double = .Vol
            If .BaccInerz = 1 Then chkBaccInerz.Checked = True Else chkBaccInerz.Checked = False
            txtVol.Text = Vol.ToString
            txtTmax.Text = .ThetaWmax.ToString
            ' IndCombust is 1-based and the combo index is 0-based, so a stored 1 selects item 0.
            cboCombust.SelectedIndex = .IndCombust - 1
            txtWaux.Text = .Waux.ToString

            ' Saved before cboTipo changes, because CboTipo_SelectedIndexChanged writes cog.FCmin
            ' into txtFCmin after changing TipoGen; the local value then puts the loaded figure
            ' back.
            Dim FCmin As Double = .FCmin
            cboTipo.SelectedIndex = .TipoGen - 1
            txtFCmin.Text = FCmin.ToString

            'dettagli del sistema di generazione
            'anno installazione
            txtAnno.Text = .Anno.ToString
            txtCatasto.Text = .catasto

        End With
        
        With grdThetR
            For i As Integer = 1 To 12
                ' Row i-1 holds month i, so January is row 0.
                .Rows(i - 1).Cells(0).Value = cog.ThetaWr(i).ToString("0.0")
            Next
        End With

        'calcola le caratteristiche del generatore e della rete
        Aggiorna()

    End Sub

    Private Sub FrmCogen_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bServizio = ClsGeneratore.enumServ.acs Then
            imp = Prog.edif.impAcs(indImp - 1)
        Else
            imp = Prog.edif.impRisc(indImp - 1)
        End If
        cog = imp.generazione.generatori(indGen - 1)
        ' Taken before Carica, whose control assignments fire the TextChanged handlers and so
        ' change cog.
        cogV = cog.Clone

        Carica()

        'test compilazione campi
        bSalva = -1

    End Sub

    Private Sub FrmCogen_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        Dim rs As DialogResult = DialogResult.Yes
        ' Asks only when something changed; Cancel re-shows the form and leaves the edits in
        ' place.
        If bSalva = 0 Then
            rs = MessageBox.Show("Salvare le modifiche al generatore?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If rs = DialogResult.Cancel Then
                Me.Show()
                Exit Sub
            End If
        ElseIf bSalva = -1 Then
            rs = DialogResult.No
        End If

        If rs = DialogResult.No Then
            'ripristina i valori di partenza
            imp.generazione.generatori(indGen - 1) = cogV.Clone
            imp.generazione.CalcQin()
        Else

            ' These four checks match the ones in BtnOK_Click, so a generator that skipped the OK
            ' validation is caught here.
            If cog.descr = "" Or cog.EtaTer = 0 Or cog.EtaEl = 0 Or cog.PhiElNom = 0 Then
                rs = MessageBox.Show("Elemento non valido, salvare comunque?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If rs = DialogResult.No Then
                    imp.generazione.generatori(indGen - 1) = cogV.Clone
                    imp.generazione.CalcQin()
                    Exit Sub
                End If
            End If

            If bServizio = ClsGeneratore.enumServ.acs Then
                ' The tree node is selected with indImp itself rather than indImp - 1.
                FrmMainLeto.InitNodiAcsGen(indImp)
                FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndAcquaCalda").Nodes(indImp).Nodes("ndAcsGenerazione").Expand()
            Else
                FrmMainLeto.InitNodiRiscGen(indImp)
                FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRiscaldamento").Nodes(indImp).Nodes("ndRiscGenerazione").Expand()
            End If

        End If

    End Sub

    Private Sub FrmCogen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bLoading = False
    End Sub

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
        lblAccum.ForeColor = Color.Red
        Me.MdiParent = FrmMainLeto

        'dimensione finestra
        Me.Size = FrmMainLeto.MisuraInt

        ' The Symbol font draws Latin letters as Greek glyphs, so these header cells can show
        ' Greek symbols.
        Dim Fnt10Sym As New Font("Symbol", 10, FontStyle.Regular)
        'intestazioni tabella risultati

        ZenvozoForm.MesiGrd(grdQ1, 1)
        With grdQ1
            .Columns(1).HeaderCell.Style.Font = Fnt10Sym
            .Columns(2).HeaderCell.Style.Font = Fnt10Sym
        End With


        ZenvozoForm.MesiGrd(grdQ2, 1)
        grdQ2.Columns(1).HeaderCell.Style.Font = Fnt10Sym

        ZenvozoForm.MesiGrd(grdThetR, 0)

    End Sub


#Region "dati generali"

    'rendimento elettrico
    Private Sub TxtNom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEtaEl.KeyPress, txtEtaTer.KeyPress, txtPhiElNom.KeyPress
        ' Shared by the three nominal-data boxes; the typed character is passed through the Reali
        ' extension before it reaches the box.
        e.KeyChar = e.KeyChar.Reali
    End Sub
    Private Sub TxtPhiElNom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhiElNom.TextChanged
        cog.PhiElNom = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiElNom.Text))
        ' The two nominal-power labels are refreshed whenever any of the efficiency or
        ' electrical-power inputs changes.
        lblPhiTerNom.Text = cog.PhiPn.ToString("0.00")
        lblPhiPnom.Text = cog.PhiPnom.ToString("0.00")
        Aggiorna()
    End Sub
    Private Sub TxtEtaEl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtaEl.TextChanged
        cog.EtaEl = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEtaEl.Text))
        lblPhiTerNom.Text = cog.PhiPn.ToString("0.00")
        lblPhiPnom.Text = cog.PhiPnom.ToString("0.00")
        Aggiorna()
    End Sub

    'rendimento termico
    Private Sub TxtEtaTer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtaTer.TextChanged
        cog.EtaTer = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEtaTer.Text))
        lblPhiTerNom.Text = cog.PhiPn.ToString("0.00")
        lblPhiPnom.Text = cog.PhiPnom.ToString("0.00")
        Aggiorna()
    End Sub

    Private Sub Txt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVol.KeyPress, txtTmax.KeyPress
        e.KeyChar = e.KeyChar.Reali
    End Sub

    'volume accumulo
    Private Sub TxtVol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVol.TextChanged
        cog.Vol = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtVol.Text))
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Central refresh: it recalculates the generator, fills the grid for the active calculation
    ''' type and updates the summary labels. Because it always sets bSalva to 0, any recalculation
    ''' counts as an unsaved change.
    ''' </summary>
    Private Sub Aggiorna()

        'calcola le caratteristche del generatore accumulo e della rete
        cog.CalcQin()

        ' Only the grid for the current calculation type is filled; the other keeps its old values
        ' until the type is switched.
        If cog.TipoCalc = ClsGeneratore.enumCalcGen.noCti Then
            Aggiorna2()
        Else
            Aggiorna1()
        End If

        lblEta.Text = cog.Eta.ToString("0.000")
        lblAlphaW.Text = cog.AlphaW.ToString("0.00")
        lblAlphaQ.Text = cog.AlphaQ.ToString("0.00")
        lblFpRenExp.Text = cog.FpRenExp.ToString("0.000")
        lblFpNrenExp.Text = cog.FpNrenExp.ToString("0.000")

        bSalva = 0

    End Sub

    ''' <summary>
    ''' Fills grdQ2, used for the noCti calculation type: rows 0 to 11 hold the months and row 12
    ''' holds the totals.
    ''' </summary>
    Private Sub Aggiorna2()

        With grdQ2

            For i As Integer = 1 To 12

                'output
                .Rows(i - 1).Cells(0).Value = cog.Qout(i).ToString("0.00")
                .Rows(i - 1).Cells(1).Value = cog.Alpha(i).ToString("0.000")
                ' Shows the value of the generator's default indexed property for month i.
                .Rows(i - 1).Cells(2).Value = cog(i).ToString
                .Rows(i - 1).Cells(3).Value = cog.FC(i).ToString("0.000")

                'cogeneratore - dati intermedi
                .Rows(i - 1).Cells(4).Value = cog.Qter(i).ToString("0.00")
                .Rows(i - 1).Cells(5).Value = cog.Qel(i).ToString("0.00")
                .Rows(i - 1).Cells(6).Value = cog.Qaux(i).ToString("0.00")
                .Rows(i - 1).Cells(7).Value = cog.QcgIn(i).ToString("0.00")
                .Rows(i - 1).Cells(8).Value = cog.Qres(i).ToString("0.00")
                .Rows(i - 1).Cells(9).Value = cog.Qin(i).ToString("0.00")
                .Rows(i - 1).Cells(10).Value = cog.QcgElIn(i).ToString("0.00")

            Next

            'valori mensili totali
            .Rows(12).Cells(0).Value = cog.QoutTot.ToString("0.00")

            .Rows(12).Cells(4).Value = cog.QterTot.ToString("0.00")
            .Rows(12).Cells(5).Value = cog.QelTot.ToString("0.00")
            .Rows(12).Cells(6).Value = cog.QauxTot.ToString("0.00")
            .Rows(12).Cells(7).Value = cog.QcgInTot.ToString("0.00")
            .Rows(12).Cells(8).Value = cog.QresTot.ToString("0.00")
            .Rows(12).Cells(9).Value = cog.QinTot.ToString("0.00")
            .Rows(12).Cells(10).Value = cog.QcgElInTot.ToString("0.00")

        End With

    End Sub

    ''' <summary>
    ''' Fills grdQ1 for the other calculation type; the column layout and total row match Aggiorna2,
    ''' except that columns 1 to 3 show Alpha, BetaHW and Xcg.
    ''' </summary>
    Private Sub Aggiorna1()

        With grdQ1

            For i As Integer = 1 To 12

                'output
                .Rows(i - 1).Cells(0).Value = cog.Qout(i).ToString("0.00")
                .Rows(i - 1).Cells(1).Value = cog.Alpha(i).ToString("0.00")
                .Rows(i - 1).Cells(2).Value = cog.BetaHW(i).ToString("0.000")
                .Rows(i - 1).Cells(3).Value = cog.Xcg(i).ToString("0.000")

                'cogeneratore - dati intermedi
                .Rows(i - 1).Cells(4).Value = cog.Qter(i).ToString("0.00")
                .Rows(i - 1).Cells(5).Value = cog.Qel(i).ToString("0.00")
                .Rows(i - 1).Cells(6).Value = cog.Qaux(i).ToString("0.00")
                .Rows(i - 1).Cells(7).Value = cog.QcgIn(i).ToString("0.00")
                .Rows(i - 1).Cells(8).Value = cog.Qres(i).ToString("0.00")
                .Rows(i - 1).Cells(9).Value = cog.Qin(i).ToString("0.00")
                .Rows(i - 1).Cells(10).Value = cog.QcgElIn(i).ToString("0.00")


            Next

            'valori mensili totali
            .Rows(12).Cells(0).Value = cog.QoutTot.ToString("0.00")
            .Rows(12).Cells(4).Value = cog.QterTot.ToString("0.00")
            .Rows(12).Cells(5).Value = cog.QelTot.ToString("0.00")
            .Rows(12).Cells(6).Value = cog.QauxTot.ToString("0.00")
            .Rows(12).Cells(7).Value = cog.QcgInTot.ToString("0.00")
            .Rows(12).Cells(8).Value = cog.QresTot.ToString("0.00")
            .Rows(12).Cells(9).Value = cog.QinTot.ToString("0.00")
            .Rows(12).Cells(10).Value = cog.QcgElInTot.ToString("0.00")

        End With

    End Sub

    'tipo di calcolo
    Private Sub RbtTipoCalc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtTipoCalc1.CheckedChanged, rbtTipoCalc2.CheckedChanged

        If bLoading Then Exit Sub

        Dim rbt As RadioButton = CType(sender, RadioButton)
        ' Both buttons raise the event when the choice moves, so only the newly checked one writes
        ' its Tag into TipoCalc. Aggiorna still runs for each event, so one switch recalculates
        ' twice.
        If rbt.Checked Then
            cog.TipoCalc = CByte(rbt.Tag)
            grpCalc1.Visible = False
            grpCalc2.Visible = False
            If cog.TipoCalc = ClsGeneratore.enumCalcGen.noCti Then
                grpCalc2.Visible = True
            Else
                grpCalc1.Visible = True
            End If
        End If

        Aggiorna()

    End Sub

#End Region

#Region "accumulo"

    Private Sub ChkBaccInerz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBaccInerz.CheckedChanged
        If chkBaccInerz.Checked Then
            cog.BaccInerz = 1
            grpAcc.Visible = True

            ' Re-reads the volume from the text box, which keeps its text while the tank is off,
            ' so re-enabling restores the last typed volume.
            cog.Vol = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtVol.Text))
        Else
            cog.BaccInerz = 0
            grpAcc.Visible = False

            cog.Vol = 0
        End If

        Aggiorna()

    End Sub

    'Temperatura massima dell'acqua in uscita
    Private Sub TxtTmax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmax.TextChanged
        cog.ThetaWmax = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtTmax.Text))
        Aggiorna()
    End Sub


#End Region

    Private Sub TxtDescr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescr.TextChanged
        cog.descr = txtDescr.Text
        bSalva = 0
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnAnn.Click
        Dim btn As Button = CType(sender, Button)
        ' The button Tag decides the outcome: 1 runs the checks below, and any other value skips
        ' them and is left for Deactivate to interpret.
        bSalva = CInt(btn.Tag)

        If bSalva = 1 Then

            ' The checks stop at the first missing value and focus its box, in this order:
            ' description, thermal efficiency, electrical efficiency, nominal electrical power.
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

        End If

        Me.Hide()
        If bServizio = ClsGeneratore.enumServ.acs Then
            FrmImpAcsGen.indImp = indImp
            FrmImpAcsGen.Show()
        Else
            FrmImpRiscGen.indImp = indImp
            FrmImpRiscGen.Show()
        End If
    End Sub

    Private Sub CboCombust_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCombust.SelectedIndexChanged
        ' SelectedIndex is -1 while the combo has no selection; the early exit avoids storing 0 as
        ' a fuel index.
        If cboCombust.SelectedIndex < 0 Then Exit Sub
        cog.IndCombust = CByte(cboCombust.SelectedIndex + 1)
        Aggiorna()
    End Sub

    Private Sub TxtWaux_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWaux.TextChanged
        cog.Waux = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWaux.Text))
        Aggiorna()
    End Sub

    Private Sub CboTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipo.SelectedIndexChanged

        If cboTipo.SelectedIndex < 0 Then Exit Sub

        cog.TipoGen = CByte(cboTipo.SelectedIndex + 1)
        ' Refreshes the minimum load factor after TipoGen changes; setting the text feeds it back
        ' into cog.FCmin through TxtFCmin_TextChanged.
        txtFCmin.Text = cog.FCmin.ToString

        ' For the stirling type, the unit count is shown from the generator and locked against
        ' editing.
        If cog.TipoGen = ClsGeneratore.enumGen.stirling Then
            'stirling
            txtNrUnit.Text = cog.NrUnit.ToString
            txtNrUnit.ReadOnly = True
        Else
            txtNrUnit.ReadOnly = False
        End If

        Aggiorna()

    End Sub

    Private Sub TxtFCmin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFCmin.TextChanged
        cog.FCmin = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtFCmin.Text))
        Aggiorna()
    End Sub

    Private Sub TxtNrUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNrUnit.KeyPress
        e.KeyChar = e.KeyChar.Interi
    End Sub

    Private Sub TxtNrUnit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNrUnit.TextChanged
        ' An empty box leaves NrUnit unchanged instead of converting empty text.
        If txtNrUnit.Text <> "" Then cog.NrUnit = CInt(txtNrUnit.Text)
        Aggiorna()
    End Sub

    Private Sub TxtNrUnit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNrUnit.Validating
        ' An empty box is reset to "1" first, so the following positive-number check always has
        ' text to convert; resetting the text also stores 1 through TextChanged.
        If txtNrUnit.Text = "" Then
            MessageBox.Show("Inserire un numero positivo", "Numero di unità")
            txtNrUnit.Text = "1"
        End If
        If CInt(txtNrUnit.Text) <= 0 Then
            MessageBox.Show("Inserire un numero positivo", "Numero di unità")
            txtNrUnit.Text = "1"
        End If
    End Sub

    Private Sub TxtFCmin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFCmin.Validating
        ' Clamps the factor to the range 0 to 1 by rewriting the text, which stores it again
        ' through TxtFCmin_TextChanged; for example, 1.5 becomes "1".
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
        ' An empty year is stored as 0, and text that does not parse leaves the previous year in
        ' place; like the land-registry field, it marks the form as changed without recalculating.
        If txtAnno.Text = "" Then
            cog.Anno = 0
        Else
            Dim anno As Integer
            If Integer.TryParse(txtAnno.Text, anno) Then cog.Anno = anno
        End If
        bSalva = 0
    End Sub

    Private Sub TxtCatasto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCatasto.TextChanged
        cog.catasto = txtCatasto.Text
        bSalva = 0
    End Sub


    Private Sub TxtAnno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = e.KeyChar.Interi
    End Sub

End Class
