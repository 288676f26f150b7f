' Edits one heat-pump generator that belongs to a heating or hot-water system of the project,
' chosen by bServizio, indImp and indGen. FrmPompaH_Activated fetches the generator into pdc,
' keeps a clone in pdcV as the undo copy, and calls Carica, which fills every control. Each edit
' handler writes its value into pdc and calls Aggiorna, which recomputes the monthly energies with
' CalcQin and refreshes the results grid. Reference-table changes go through AggDimRif, which
' rebuilds the grid layout, then AggRif, which fills the values, then Aggiorna.
' FrmPompaH_Deactivate reads bSalva to keep the edits or restore pdcV into the project list.
Imports torvemex.base

Public Class FrmPompaH
    ''' <summary>
    ''' 1-based system index: the project lists are read at indImp - 1, while the tree node lookup
    ''' and the InitNodi calls receive it unchanged.
    ''' </summary>
    Public indImp As Integer
    ''' <summary>
    ''' 1-based position of the generator in imp.generazione.generatori.
    ''' </summary>
    Public indGen As Integer
    ''' <summary>
    ''' Compared with ClsGeneratore.enumServ.acs to choose between the hot-water and heating system
    ''' lists, tree nodes and parent forms.
    ''' </summary>
    Public bServizio As Byte
    Private pdc As New ClsPompaH(0)
    ''' <summary>
    ''' Snapshot taken on activation; it is written back into the project list whenever the changes
    ''' are discarded.
    ''' </summary>
    Private pdcV As New ClsPompaH(0)
    Private imp As New ClsImpianto(0)
    ''' <summary>
    ''' 1-based row and reference-pair index of the last clicked grdRif cell; 0 means nothing is
    ''' selected, and the delete buttons refuse to run in that case.
    ''' </summary>
    Private indTf As Integer
    Private indTc As Integer
    ''' <summary>
    ''' True while Carica runs. Only RbtDato_CheckedChanged checks it, so setting the data-type
    ''' radio buttons during loading does not refill the grid twice.
    ''' </summary>
    Private bLoading As Boolean = True
    ''' <summary>
    ''' Form-only display mode, not stored in pdc: 1 shows the second column of each pair as input
    ''' power Pi = Phi / COP; any other value shows the COP itself.
    ''' </summary>
    Private tipoDato As Byte
    ''' <summary>
    ''' Dirty state read by FrmPompaH_Deactivate: 0 asks whether to save, -1 discards silently, and
    ''' any other value keeps the edits. Aggiorna and the text handlers set it to 0.
    ''' </summary>
    Private bSalva As Integer = 1

    ''' <summary>
    ''' Rebuilds grdRif from the reference temperatures: one row per ThetaFrif, and for each
    ''' ThetaCrif a pair of columns after column 0. Pair n occupies columns 2n-1 (Ph) and 2n (COP or
    ''' Pi), so with DimCrif = 2 the columns are 1..4. The edit and click handlers depend on this
    ''' layout.
    ''' </summary>
    Private Sub AggDimRif()

        With grdRif
            .Rows.Clear()

            Dim i As Integer
            For i = 1 To pdc.DimFrif
                .Rows.Add()
                .Rows(.RowCount - 1).HeaderCell.Value = pdc.ThetaFrif(i) & "°C"
            Next

            Dim n As Integer
            ' Removes columns from the last one down to index 1, which keeps column 0 and leaves
            ' the indices still to be removed valid.
            For n = .Columns.Count - 1 To 1 Step -1
                .Columns.RemoveAt(n)
            Next n
            For n = 1 To pdc.DimCrif
                .Columns.Add("colPhi" & 1, "Ph " & pdc.ThetaCrif(n) & "°C")
                If tipoDato = 1 Then
                    .Columns.Add("colCOP" & 1, "Pi " & pdc.ThetaCrif(n) & "°C")
                Else
                    .Columns.Add("colCOP" & 1, "COP " & pdc.ThetaCrif(n) & "°C")
                End If

            Next

            For n = 1 To .Columns.Count - 1
                With .Columns(n)
                    .Width = 60
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            Next

        End With

        ' Both combos list the same temperatures in the same order, so SelectedIndex + 1 is the
        ' 1-based ThetaFrif/ThetaCrif index. Clearing the items also clears the current selection.
        With cboTf
            .Items.Clear()
            For n = 1 To pdc.DimFrif
                .Items.Add(pdc.ThetaFrif(n).ToString & "°C")
            Next
        End With

        With cboTc
            .Items.Clear()
            For n = 1 To pdc.DimCrif
                .Items.Add(pdc.ThetaCrif(n).ToString & "°C")
            Next
        End With

        AggRif()
    End Sub

    ''' <summary>
    ''' Writes pdc's reference values into the grid already laid out by AggDimRif. Zero or negative
    ''' values show as empty cells. In Pi mode the second cell is computed, for example Phi 10 and
    ''' COP 4 give 2.50.
    ''' </summary>
    Private Sub AggRif()
        Dim r As Integer
        Dim c As Integer

        With grdRif

            ' Grid row r-1 holds cold-side temperature r, and pair c holds Phi in column 2c-1 and
            ' COP/Pi in column 2c.
            For r = 1 To .Rows.Count
                For c = 1 To pdc.DimCrif
                    If pdc.PhiRif(r, c) > 0 Then
                        .Rows(r - 1).Cells(c * 2 - 1).Value = pdc.PhiRif(r, c).ToString
                    Else
                        .Rows(r - 1).Cells(c * 2 - 1).Value = ""
                    End If

                    If pdc.COPrif(r, c) > 0 Then
                        If tipoDato = 1 Then
                            .Rows(r - 1).Cells(c * 2).Value = (pdc.PhiRif(r, c) / pdc.COPrif(r, c)).ToString("0.00")
                        Else
                            .Rows(r - 1).Cells(c * 2).Value = pdc.COPrif(r, c).ToString("0.00")
                        End If

                    Else
                        .Rows(r - 1).Cells(c * 2).Value = ""
                    End If
                Next
            Next

        End With

        Aggiorna()
    End Sub

    ''' <summary>
    ''' Recomputes pdc and shows twelve monthly rows plus a totals row at index 12. Phi, CR and COP
    ''' have no total. It always marks the form dirty, which is why FrmPompaH_Activated resets
    ''' bSalva after Carica.
    ''' </summary>
    Private Sub Aggiorna()

        pdc.CalcQin()

        With grdQgn
            For i = 1 To 12
                .Rows(i - 1).Cells(0).Value = pdc.Qout(i).ToString("0.00")
                .Rows(i - 1).Cells(1).Value = pdc.Phi(i).ToString("0.00")
                .Rows(i - 1).Cells(2).Value = pdc.CR(i).ToString("0.00")
                .Rows(i - 1).Cells(3).Value = pdc.COP(i).ToString("0.00")
                .Rows(i - 1).Cells(4).Value = pdc.Qaux(i).ToString("0.00")
                .Rows(i - 1).Cells(5).Value = pdc.Ql(i).ToString("0.00")
                .Rows(i - 1).Cells(6).Value = pdc.Qin(i).ToString("0.00")
                .Rows(i - 1).Cells(7).Value = pdc.QHin(i).ToString("0.00")
                .Rows(i - 1).Cells(8).Value = pdc.Qelettr(i).ToString("0.00")
                .Rows(i - 1).Cells(9).Value = pdc.QpNren(i).ToString("0.00")
                .Rows(i - 1).Cells(10).Value = pdc.QpRen(i).ToString("0.00")
                .Rows(i - 1).Cells(11).Value = pdc.Qres(i).ToString("0.00")
                .Rows(i - 1).Cells(12).Value = pdc.Qsuppl(i).ToString("0.00")
            Next

            .Rows(12).Cells(0).Value = pdc.QoutTot.ToString("0.00")
            .Rows(12).Cells(4).Value = pdc.QauxTot.ToString("0.00")
            .Rows(12).Cells(5).Value = pdc.QlTot.ToString("0.00")
            .Rows(12).Cells(6).Value = pdc.QinTot.ToString("0.00")
            .Rows(12).Cells(7).Value = pdc.QHinTot.ToString("0.00")
            .Rows(12).Cells(8).Value = pdc.QelettrTot.ToString("0.00")
            .Rows(12).Cells(9).Value = pdc.QpNrenTot.ToString("0.00")
            .Rows(12).Cells(10).Value = pdc.QpRenTot.ToString("0.00")
            .Rows(12).Cells(11).Value = pdc.QresTot.ToString("0.00")
            .Rows(12).Cells(12).Value = pdc.QsupplTot.ToString("0.00")

        End With

        lblCopm.Text = pdc.COPm.ToString("0.000")
        ' Shows the minimum COP threshold as 1.15 times the non-renewable factor, for example
        ' FpNren 2.0 gives 2.300.
        lblCOPmin.Text = (1.15 * pdc.FpNren).ToString("0.000")

        lblEta.Text = pdc.Eta.ToString("0.000")

        bSalva = 0
    End Sub

    ''' <summary>
    ''' Fills the controls from pdc. Setting a control fires its handler, and those handlers write
    ''' into pdc and may rebuild tables or overwrite temperatures. Values are therefore read from
    ''' the clone pdc0, and the monthly temperatures and reference tables are copied back into pdc
    ''' afterwards, so the loaded state wins over handler side effects.
    ''' </summary>
    Private Sub Carica()

        imp.CalcQin()

        bLoading = True

        Dim pdc0 As ClsPompaH = pdc.Clone

        txtDescr.Text = pdc0.descr

        ' Only absorption (2) and engine-driven (3) types use a fuel; the combo index is
        ' IndCombust - 1.
        If pdc0.TipoGen = 2 Or pdc0.TipoGen = 3 Then
            cboCombust.SelectedIndex = pdc0.IndCombust - 1
            cboCombustET.SelectedIndex = pdc0.IndCombust - 1
        End If

        ' zeroAss marks "no cut-off" and is shown as an empty box. The TextChanged handler maps an
        ' empty box back to zeroAss.
        If pdc0.ThetaCutOff = zeroAss Then
            txtThetaCutOff.Text = ""
        Else
            txtThetaCutOff.Text = pdc0.ThetaCutOff.ToString
        End If
        txtThetaGen.Text = pdc0.ThetaGen.ToString

        ' cboTipo index 0 covers both TipoGen 1 and 4. The combo handler gives 4 only while the
        ' declared-factor button is checked, then the radio button's Tag (4 or 1) sets the final
        ' value, so this order must be kept.
        Select Case pdc0.TipoGen
            Case 4
                cboTipo.SelectedIndex = 0
                RbtFcopMis.Checked = True
            Case 1

                cboTipo.SelectedIndex = pdc0.TipoGen - 1
                RbtFcopCalc.Checked = True
            Case Else
                cboTipo.SelectedIndex = pdc0.TipoGen - 1
        End Select

        AggFcop()
        ' cboFunz maps Bmod directly (0-based), while the source and sink combos use the 1-based
        ' index minus 1.
        cboFunz.SelectedIndex = pdc0.Bmod
        cboSorgFd.SelectedIndex = pdc0.IndElemIn - 1
        cboPozzoCd.SelectedIndex = pdc0.IndElemOut - 1

        Dim bThetaDef As Byte = pdc0.BthetaDef

        ' Both arrays are sized 0..12; only months 1..12 are used.
        Dim tIn() As Double, tOut() As Double
        ReDim tIn(12)
        ReDim tOut(12)

        For i = 1 To 12
            tIn(i) = pdc0.ThetaIn(i)
            tOut(i) = pdc0.ThetaOut(i)
        Next

        ' The indoor-air option is offered only when Bservizio is 1 and the cold source is air;
        ' CboSorgFd_SelectedIndexChanged applies the same rule.
        If pdc0.Bservizio = 1 And pdc0.IndElemIn = ClsGeneratore.SorgenteFredda.Aria Then
            chkAriaInt.Visible = True
        Else
            chkAriaInt.Visible = False
        End If

        ' If this changes the check state, ChkAriaInt_CheckedChanged forces default temperatures
        ' on. The check box state read into bThetaDef is set afterwards, so it overrides that.
        If pdc0.BariaInt = 1 Then
            chkAriaInt.Checked = True
        Else
            chkAriaInt.Checked = False
        End If

        txtCcr.Text = pdc0.Ccr.ToString
        txtCRmin.Text = pdc0.CRmin.ToString
        txtCRminET.Text = pdc0.CRmin.ToString
        ' The three boxes show CdGue at indices 7, 5 and 0. TxtCd_TextChanged writes back to the
        ' index held in each box's Tag.
        txtCd70.Text = pdc0.CdGue(7).ToString
        txtCd50.Text = pdc0.CdGue(5).ToString
        txtCdMin.Text = pdc0.CdGue(0).ToString

        If bThetaDef = 1 Then
            chkThetaDefault.Checked = True
        Else
            chkThetaDefault.Checked = False
        End If


        ' Restores the snapshot temperatures in both the grid and pdc, replacing anything
        ' ScriviGrdTemp wrote while the combos were being set.
        For i = 1 To 12
            grdTemp.Rows(i - 1).Cells(0).Value = tIn(i).ToString("0.00")
            grdTemp.Rows(i - 1).Cells(1).Value = tOut(i).ToString("0.00")
            pdc.ThetaIn(i) = tIn(i)
            pdc.ThetaOut(i) = tOut(i)
        Next

        ' Dimensions are restored before the tables, because AggDimRif and AggRif loop on them.
        pdc.DimFrif = pdc0.DimFrif
        pdc.DimCrif = pdc0.DimCrif

        For n = 1 To pdc0.DimFrif
            pdc.ThetaFrif(n) = pdc0.ThetaFrif(n)
        Next

        For n = 1 To pdc0.DimCrif
            pdc.ThetaCrif(n) = pdc0.ThetaCrif(n)
        Next

        For r = 1 To pdc0.DimFrif
            For c = 1 To pdc0.DimCrif
                pdc.PhiRif(r, c) = pdc0.PhiRif(r, c)
                pdc.COPrif(r, c) = pdc0.COPrif(r, c)
            Next
        Next

        txtAnno.Text = pdc0.Anno.ToString
        txtCatasto.Text = pdc0.catasto

        pdc0 = Nothing


        ' The QHin column is shown only when Bservizio is 2.
        If pdc.Bservizio = 2 Then
            grdQgn.Columns("colQhIn").Visible = True
        Else
            grdQgn.Columns("colQhIn").Visible = False
        End If

        ' The RbtDato handler returns early here because bLoading is set; AggDimRif below builds
        ' the headers for the chosen mode.
        If tipoDato = 1 Then
            rbtDatoPhi.Checked = True
        Else
            rbtDatoCOP.Checked = True
        End If


        AggDimRif()

        ' An index of 0 becomes -1, which simply clears the selection. An index outside the
        ' rebuilt lists throws, and the exception is ignored, so the combo stays empty. Each valid
        ' selection fires its handler, which writes IndPnC/IndPnF back unchanged.
        Try
            cboTc.SelectedIndex = pdc.IndPnC - 1
            cboTf.SelectedIndex = pdc.IndPnF - 1
        Catch ex As Exception

        End Try

        ' Set from code, so only the TextChanged handler runs, not TxtPhiPn_KeyUp, and the nominal
        ' point indices are kept.
        txtPhiPn.Text = pdc.PhiPn.ToString
        txtWint.Text = pdc.Wint.ToString
        txtWaux.Text = pdc.Waux.ToString
        txtWsuppl.Text = pdc.Wsuppl.ToString

        Aggiorna()

        bLoading = False
    End Sub

    ''' <summary>
    ''' Runs each time the form gains focus. It re-reads the generator from the project, takes a
    ''' fresh undo copy and reloads every control. bSalva becomes -1 afterwards, so a form left
    ''' unchanged restores pdcV silently.
    ''' </summary>
    Private Sub FrmPompaH_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bServizio = ClsGeneratore.enumServ.acs Then
            imp = Prog.edif.impAcs(indImp - 1)
        Else
            imp = Prog.edif.impRisc(indImp - 1)
        End If

        pdc = imp.generazione.generatori(indGen - 1)

        pdcV = pdc.Clone
        Carica()
        bSalva = -1
    End Sub

    ''' <summary>
    ''' Decides the fate of the edits. Cancel shows the form again and keeps pdc as it is. No, or a
    ''' bSalva of -1, writes the pdcV clone back and recomputes the generation group. Any other
    ''' answer validates the generator, then refreshes the generator nodes in the main tree and
    ''' expands them.
    ''' </summary>
    Private Sub FrmPompaH_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Dim r As DialogResult = DialogResult.Yes
        If bSalva = 0 Then
            r = MessageBox.Show("Salvare le modifiche al generatore?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If r = Windows.Forms.DialogResult.Cancel Then
                Me.Show()
                Return
            End If
        ElseIf bSalva = -1 Then
            r = Windows.Forms.DialogResult.No
        End If

        If r = Windows.Forms.DialogResult.No Then
            imp.generazione.generatori(indGen - 1) = pdcV.Clone
            imp.generazione.CalcQin()
        Else
            ' Uses the same four checks as BtnOK_Click, but only as a warning the user can
            ' override.
            If pdc.descr = "" Or pdc.TipoGen = ClsGeneratore.TipoPompaH.daDefinire Or pdc.IndElemIn = ClsGeneratore.SorgenteFredda.DaDefinire Or pdc.IndElemOut = ClsGeneratore.PozzoCaldo.DaDefinire Then
                r = MessageBox.Show("Elemento non valido, salvare comunque?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If r = Windows.Forms.DialogResult.No Then
                    imp.generazione.generatori(indGen - 1) = pdcV.Clone
                    imp.generazione.CalcQin()
                    Return
                End If
            End If

            If bServizio = ClsGeneratore.enumServ.acs Then
                FrmMainLeto.InitNodiAcsGen(indImp)
                FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndAcquaCalda").Nodes(indImp).Nodes("ndAcsGenerazione").Expand()
            Else
                FrmMainLeto.InitNodiRiscGen(indImp)
                FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRiscaldamento").Nodes(indImp).Nodes("ndRiscGenerazione").Expand()
            End If
        End If
    End Sub

    Private Sub FrmPompaH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bLoading = False
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        Prog.ColForm(Me)
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt

        btnInfo.BackColor = SystemColors.Control
        grdTemp.DefaultCellStyle.SelectionBackColor = SystemColors.Highlight
        grdTemp.DefaultCellStyle.SelectionForeColor = SystemColors.HighlightText

        grdRif.DefaultCellStyle.SelectionBackColor = SystemColors.Highlight
        grdRif.DefaultCellStyle.SelectionForeColor = SystemColors.HighlightText
        grdRif.DefaultCellStyle.BackColor = Color.LightYellow

        ZenvozoForm.MesiGrd(grdTemp, 0)
        ZenvozoForm.MesiGrd(grdQgn, 1)
        GrdFcop.TopLeftHeaderCell.Value = "CR"
    End Sub

    ''' <summary>
    ''' Hides every type-specific group, then shows the one matching the new TipoGen. Index 1 gives
    ''' absorption (2) and index 2 gives engine-driven (3); for type 3 the auxiliary unit becomes %
    ''' and the supplementary column is shown. Index 0 gives 4 or 1 depending on the factor option.
    ''' </summary>
    Private Sub CboTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipo.SelectedIndexChanged
        If cboTipo.SelectedIndex >= 0 Then

            GrpElettr.Visible = False
            GrpAssorb.Visible = False
            GrpET.Visible = False
            pnlQsuppl.Visible = False
            lblUmAux.Text = "kW"
            grdQgn.Columns("colQsuppl").Visible = False

            ' Item 0 gives 4 when the declared-factor option is checked.
            pdc.TipoGen = If(cboTipo.SelectedIndex = 0 AndAlso RbtFcopMis.Checked, 4, cboTipo.SelectedIndex + 1)
            If pdc.TipoGen = 2 Or pdc.TipoGen = 3 Then
                If pdc.TipoGen = 3 Then
                    GrpET.Visible = True
                    pdc.IndCombust = cboCombustET.SelectedIndex + 1
                    pnlQsuppl.Visible = True
                    lblUmAux.Text = "%"
                    grdQgn.Columns("colQsuppl").Visible = True
                Else
                    GrpAssorb.Visible = True
                    pdc.IndCombust = cboCombust.SelectedIndex + 1
                End If

                ' The relabelling to GUE runs only when the grid already has 2*DimCrif+1 columns,
                ' that is, after AggDimRif has built it. Otherwise AggDimRif sets the headers
                ' later.
                If grdRif.Columns.Count = 2 * pdc.DimCrif + 1 Then
                    For i = 1 To pdc.DimCrif
                        grdRif.Columns(2 * i).HeaderCell.Value = "GUE " & pdc.ThetaCrif(i) & "°C"
                    Next
                End If
                btnCd.Visible = True
            Else
                GrpElettr.Visible = True
                If grdRif.Columns.Count = 2 * pdc.DimCrif + 1 Then
                    For i = 1 To pdc.DimCrif
                        grdRif.Columns(2 * i).HeaderCell.Value = If(tipoDato = 1, "Pi ", "COP ") & pdc.ThetaCrif(i) & "°C"
                    Next
                End If
                btnCd.Visible = False

            End If
            Aggiorna()
        End If
    End Sub

    Private Sub CboFunz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFunz.SelectedIndexChanged
        If cboFunz.SelectedIndex >= 0 Then
            ' Bmod equals the combo index. Only 1 shows both modulation panels, whose two boxes
            ' share pdc.CRmin.
            pdc.Bmod = cboFunz.SelectedIndex
            If pdc.Bmod = 1 Then
                pnlMod.Visible = True
                txtCRmin.Text = pdc.CRmin.ToString
                pnlModET.Visible = True
                txtCRminET.Text = pdc.CRmin.ToString
            Else
                pnlMod.Visible = False
                pnlModET.Visible = False
            End If
            Aggiorna()
        End If
    End Sub

    Private Sub CboSorgFd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSorgFd.SelectedIndexChanged
        If cboSorgFd.SelectedIndex >= 0 Then
            ' With default temperatures on, the grid is rewritten from pdc's ThetaIn/ThetaOut,
            ' which are then shown again. AggDimRif already ends in Aggiorna, so the results are
            ' computed twice.
            pdc.IndElemIn = cboSorgFd.SelectedIndex + 1
            If pdc.BthetaDef = 1 Then ScriviGrdTemp()

            If pdc.IndElemIn = ClsGeneratore.SorgenteFredda.Aria And pdc.Bservizio = 1 Then
                chkAriaInt.Visible = True
            Else
                chkAriaInt.Visible = False
            End If

            AggDimRif()

            Aggiorna()
        End If
    End Sub

    ''' <summary>
    ''' Only displays pdc's monthly temperatures; pdc is not modified.
    ''' </summary>
    Private Sub ScriviGrdTemp()
        For i = 1 To 12
            grdTemp.Rows(i - 1).Cells(0).Value = pdc.ThetaIn(i).ToString("0.00")
            grdTemp.Rows(i - 1).Cells(1).Value = pdc.ThetaOut(i).ToString("0.00")
        Next
    End Sub

    Private Sub CboPozzoCd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPozzoCd.SelectedIndexChanged
        If cboPozzoCd.SelectedIndex >= 0 Then
            pdc.IndElemOut = cboPozzoCd.SelectedIndex + 1
            ' Writing txtCcr fires TxtCcr_TextChanged, which stores the parsed value back into
            ' pdc.Ccr.
            txtCcr.Text = pdc.Ccr.ToString
            If pdc.BthetaDef = 1 Then ScriviGrdTemp()

            AggDimRif()
            Aggiorna()
        End If
    End Sub

    ''' <summary>
    ''' Shared by OK and cancel; each button's Tag becomes bSalva. Only Tag 1 runs the validation,
    ''' and any failure returns with the form still open. The save or restore itself happens in
    ''' FrmPompaH_Deactivate, which reads bSalva.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnAnn.Click
        Dim bot As Button = sender
        bSalva = bot.Tag
        If bSalva = 1 Then
            If pdc.descr = "" Then
                MessageBox.Show("Inserire la descrizione")
                txtDescr.Focus()
                Return
            End If

            If pdc.TipoGen = ClsGeneratore.TipoPompaH.daDefinire Then
                MessageBox.Show("Selezionare il tipo di pompa di calore")
                cboTipo.Focus()
                Return
            End If

            If pdc.IndElemIn = ClsGeneratore.SorgenteFredda.DaDefinire Then
                MessageBox.Show("Selezionare la sorgente fredda")
                cboSorgFd.Focus()
                Return
            End If

            If pdc.IndElemOut = ClsGeneratore.PozzoCaldo.DaDefinire Then
                MessageBox.Show("Selezionare il pozzo caldo")
                cboPozzoCd.Focus()
                Return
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

    ''' <summary>
    ''' Every keystroke is replaced by the character that ZenvozoUtil.Reali returns.
    ''' </summary>
    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtThetaC.KeyPress, txtThetaCutOff.KeyPress, txtThetaF.KeyPress, txtThetaGen.KeyPress, txtPhiPn.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Typing a nominal power by hand detaches it from the reference table: both combos are cleared
    ''' and IndPnC/IndPnF set to 0. Clearing fires the combo handlers, but they ignore index -1. The
    ''' group is recomputed only when Prior is 0.
    ''' </summary>
    Private Sub TxtPhiPn_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPhiPn.KeyUp
        cboTc.SelectedIndex = -1
        cboTf.SelectedIndex = -1
        pdc.IndPnC = 0
        pdc.IndPnF = 0
        pdc.PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPn.Text))
        If imp.generazione.Prior = 0 Then
            imp.generazione.CalcQin()
            Aggiorna()
        End If
    End Sub

    Private Sub CboCombust_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCombust.SelectedIndexChanged, cboCombustET.SelectedIndexChanged
        Dim cbo As ComboBox = sender
        If cbo.SelectedIndex >= 0 Then pdc.IndCombust = cbo.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Converts the clicked cell to 1-based indices for the delete buttons. Column 3 or 4 gives
    ''' pair 2, and column 1 or 2 gives pair 1. A header click gives -1 on one axis, which turns
    ''' into 0, meaning no selection.
    ''' </summary>
    Private Sub GrdRif_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRif.CellClick
        indTf = e.RowIndex + 1
        indTc = (e.ColumnIndex + 1) \ 2
    End Sub

    Private Sub GrdRif_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdRif.CellEndEdit
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return

        With grdRif.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ZenvozoForm.ValCella(.Value, 0, -1, 0)
        End With

        ' An odd column holds Phi, with pair (col+1)/2; for example column 3 gives 1.5 > 1 and cc
        ' = 2. An even column holds COP/Pi for pair col/2.
        If e.ColumnIndex / 2 > Fix(e.ColumnIndex / 2) Then
            Dim rr As Integer = e.RowIndex + 1
            Dim cc As Integer = Fix(e.ColumnIndex / 2) + 1

            pdc.PhiRif(rr, cc) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdRif.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))

            'cambio il valore a potenza nominale
            If pdc.IndPnF = rr And pdc.IndPnC = cc Then
                pdc.PhiPn = pdc.PhiRif(rr, cc)
                txtPhiPn.Text = pdc.PhiPn.ToString
                If imp.generazione.Prior = 0 Then
                    imp.generazione.CalcQin()
                End If
            End If
        Else
            Dim v As Double = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdRif.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
            ' In Pi mode the entered input power becomes a COP using the Phi of the same pair, for
            ' example Phi 10 and Pi 2.5 store COP 4. Zero or empty input is stored as 0.
            If tipoDato = 1 And v > 0 Then
                v = pdc.PhiRif(e.RowIndex + 1, e.ColumnIndex / 2) / ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdRif.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
            End If
            pdc.COPrif(e.RowIndex + 1, e.ColumnIndex / 2) = v
        End If

        Aggiorna()
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        ' The description is stored trimmed. The form is marked dirty without a recompute.
        pdc.descr = txtDescr.Text.Trim
        bSalva = 0
    End Sub

    Private Sub TxtThetaCutOff_TextChanged(sender As Object, e As EventArgs) Handles txtThetaCutOff.TextChanged
        ' An empty box stores zeroAss, the no-cut-off marker that Carica shows back as an empty
        ' box.
        If txtThetaCutOff.Text = "" Then
            pdc.ThetaCutOff = zeroAss
        Else
            pdc.ThetaCutOff = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaCutOff.Text))
        End If
        Aggiorna()
    End Sub

    Private Sub GrdTemp_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTemp.CellEndEdit
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return

        With grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ZenvozoForm.ValCella(.Value, 0, -1, 0)
        End With

        ' Column 0 is the source temperature and column 1 the sink temperature for month row + 1.
        ' The grid is read-only while default temperatures are on.
        If e.ColumnIndex = 0 Then
            pdc.ThetaIn(e.RowIndex + 1) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
        Else
            pdc.ThetaOut(e.RowIndex + 1) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
        End If

        Aggiorna()
    End Sub

    Private Sub BtnTf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTf.Click
        If txtThetaF.Text = "" Then
            MessageBox.Show("Inserire la temperatura")
            txtThetaF.Focus()
            Return
        End If

        ' AggTf adds the temperature to pdc's reference table, and AggDimRif then rebuilds the
        ' whole grid around it.
        pdc.AggTf(ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaF.Text)))

        AggDimRif()
    End Sub

    Private Sub BtnTc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTc.Click
        If txtThetaC.Text = "" Then
            MessageBox.Show("Inserire la temperatura")
            txtThetaC.Focus()
            Return
        End If

        pdc.AggTc(ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaC.Text)))

        AggDimRif()
    End Sub

    ''' <summary>
    ''' Needs a row chosen through GrdRif_CellClick. After a deletion the selection resets to 0,
    ''' because the row indices shift. The grid is rebuilt even when the answer is No.
    ''' </summary>
    Private Sub BtnElimTf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimTf.Click
        If indTf = 0 Then
            MessageBox.Show("Selezionare la riga da eliminare", "Elimina")
            Return
        End If

        If MessageBox.Show("Eliminare tutti i dati corrispondenti alla temperatura " & pdc.ThetaFrif(indTf) & " °C?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            pdc.DelTf(indTf)
            indTf = 0
        End If

        AggDimRif()
    End Sub

    ''' <summary>
    ''' Needs a column pair chosen through GrdRif_CellClick; the selection resets after a deletion.
    ''' </summary>
    Private Sub BtnElimTc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimTc.Click
        If indTc = 0 Then
            MessageBox.Show("Selezionare le colonne da eliminare", "Elimina")
            Return
        End If

        If MessageBox.Show("Eliminare tutti i dati corrispondenti alla temperatura " & pdc.ThetaCrif(indTc) & " °C?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            pdc.DelTc(indTc)
            indTc = 0
        End If

        AggDimRif()
    End Sub

    ''' <summary>
    ''' Selects the nominal cold-side reference point. txtPhiPn then shows pdc.PhiPn as it stands
    ''' after the index change, and the group is recomputed only when Prior is 0.
    ''' </summary>
    Private Sub CboTf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTf.SelectedIndexChanged
        If cboTf.SelectedIndex >= 0 Then
            pdc.IndPnF = cboTf.SelectedIndex + 1
            txtPhiPn.Text = pdc.PhiPn.ToString
            If imp.generazione.Prior = 0 Then
                imp.generazione.CalcQin()
                Aggiorna()
            End If
        End If
    End Sub

    Private Sub CboTc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTc.SelectedIndexChanged
        If cboTc.SelectedIndex >= 0 Then
            pdc.IndPnC = cboTc.SelectedIndex + 1
            txtPhiPn.Text = pdc.PhiPn.ToString
            If imp.generazione.Prior = 0 Then
                imp.generazione.CalcQin()
                Aggiorna()
            End If
        End If
    End Sub

    Private Sub TxtW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWint.KeyPress, txtWaux.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Text handlers like this one store each parsed value and recompute at once, so a refresh
    ''' happens on every keystroke.
    ''' </summary>
    Private Sub TxtWint_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWint.TextChanged
        pdc.Wint = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWint.Text))
        Aggiorna()
    End Sub

    Private Sub TxtWaux_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWaux.TextChanged
        pdc.Waux = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWaux.Text))
        Aggiorna()
    End Sub

    Private Sub TxtThetaGen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThetaGen.TextChanged
        pdc.ThetaGen = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaGen.Text))
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Ignored while loading. The checked button's Tag becomes tipoDato, the second-column headers
    ''' are relabelled, and AggRif refills the values in the new mode from the stored COPs.
    ''' </summary>
    Private Sub RbtDato_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtDatoCOP.CheckedChanged, rbtDatoPhi.CheckedChanged
        If bLoading Then Return
        Dim r As RadioButton = sender
        If r.Checked Then
            tipoDato = r.Tag
            For c = 1 To pdc.DimCrif
                If tipoDato = 1 Then
                    grdRif.Columns(2 * c).HeaderCell.Value = "Pi " & pdc.ThetaCrif(c) & "°C"
                Else
                    grdRif.Columns(2 * c).HeaderCell.Value = "COP " & pdc.ThetaCrif(c) & "°C"
                End If
            Next
            AggRif()
        End If

    End Sub

    Private Sub BtnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        MessageBox.Show("Valore utilizzato solo in presenza di più generatori, con ripartizione uniforme, per determinare l'energia utile che deve essere fornita dal generatore (Qgn,out)", "Potenza utile nominale", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Checked: pdc uses default temperatures, the grid shows them on a white background and is
    ''' read-only. Unchecked: the cells turn light yellow and become editable through
    ''' GrdTemp_CellEndEdit.
    ''' </summary>
    Private Sub ChkThetaDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkThetaDefault.CheckedChanged
        If chkThetaDefault.Checked Then
            pdc.BthetaDef = 1
            ScriviGrdTemp()

            Dim i As Integer
            Dim n As Integer
            For i = 1 To 12
                For n = 0 To 1
                    grdTemp.Rows(i - 1).Cells(n).Style.BackColor = SystemColors.Window
                Next
            Next
            grdTemp.ReadOnly = True
        Else
            pdc.BthetaDef = 0
            Dim i As Integer
            Dim n As Integer
            For i = 1 To 12
                For n = 0 To 1
                    grdTemp.Rows(i - 1).Cells(n).Style.BackColor = Color.LightYellow
                Next
            Next
            grdTemp.ReadOnly = False
        End If

        Aggiorna()
    End Sub

    ''' <summary>
    ''' Copies CdGue 1..10 and the user flag into FrmCd, shows it modally, and copies the flag and
    ''' all ten values back without checking how the dialog was closed.
    ''' </summary>
    Private Sub BtnCd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCd.Click
        With FrmCd
            .bCdUte = pdc.BcdUte
            .bMod = pdc.Bmod

            For n = 1 To 10
                .cd(n) = pdc.CdGue(n)
            Next

            .ShowDialog()

            pdc.BcdUte = .bCdUte

            For n = 1 To 10
                pdc.CdGue(n) = .cd(n)
            Next

        End With
    End Sub

    Private Sub TxtC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCcr.KeyPress, txtCRmin.KeyPress, txtCRminET.KeyPress, txtCd50.KeyPress, txtCd70.KeyPress, txtCdMin.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtCcr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCcr.TextChanged
        pdc.Ccr = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtCcr.Text))
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Both CRmin boxes write the same field, so editing either one changes the value shown in the
    ''' other only after it is rewritten.
    ''' </summary>
    Private Sub TxtCRmin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCRmin.TextChanged, txtCRminET.TextChanged
        Dim t As TextBox = sender
        pdc.CRmin = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(t.Text))
        Aggiorna()
    End Sub

    ''' <summary>
    ''' The box's Tag is the CdGue index to write.
    ''' </summary>
    Private Sub TxtCd_TextChanged(sender As Object, e As EventArgs) Handles txtCd50.TextChanged, txtCd70.TextChanged, txtCdMin.TextChanged
        Dim t As TextBox = sender
        pdc.CdGue(t.Tag) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(t.Text))
        Aggiorna()
    End Sub

    Private Sub TxtWsuppl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWsuppl.TextChanged
        pdc.Wsuppl = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWsuppl.Text))
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Changing the indoor-air option forces default temperatures on and shows them. Setting the
    ''' check box fires ChkThetaDefault_CheckedChanged only if its state actually changes.
    ''' </summary>
    Private Sub ChkAriaInt_CheckedChanged(sender As Object, e As EventArgs) Handles chkAriaInt.CheckedChanged
        If chkAriaInt.Checked Then
            pdc.BariaInt = 1
        Else
            pdc.BariaInt = 0
        End If

        chkThetaDefault.Checked = True
        ScriviGrdTemp()
        Aggiorna()

    End Sub

    ''' <summary>
    ''' The checked button's Tag becomes TipoGen: 4 shows the declared-factor panel, and any other
    ''' value shows the Ccr panel. Aggiorna also runs for the button being unchecked, so one switch
    ''' recomputes twice.
    ''' </summary>
    Private Sub RbtFcop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtFcopMis.CheckedChanged, RbtFcopCalc.CheckedChanged
        Dim r As RadioButton = sender
        If r.Checked Then
            PnlFcop.Visible = False
            PnlCcr.Visible = False
            pdc.TipoGen = r.Tag
            If pdc.TipoGen = 4 Then
                PnlFcop.Visible = True
            Else
                PnlCcr.Visible = True
            End If
        End If
        Aggiorna()

    End Sub


    ''' <summary>
    ''' Inserts the new (CR, Fcop) pair keeping CrF ascending, and keeps the two lists in step. For
    ''' example, CrF [0.2, 0.5, 1] with CR 0.4 stops at i = 1 and inserts there; a CR above every
    ''' entry is appended. A factor of 0 or less adds nothing.
    ''' </summary>
    Private Sub BtnFcop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFcop.Click
        FrmFcop.ShowDialog()
        Dim CR As Double = FrmFcop.CR
        Dim Fcop As Double = FrmFcop.Fcop
        If Fcop > 0 Then
            Dim i As Integer = 0
            Do
                If CR <= pdc.CrF(i) Then Exit Do
                i += 1
                If i = pdc.CrF.Count Then Exit Do
            Loop
            If i >= pdc.CrF.Count Then
                pdc.CrF.Add(CR)
                pdc.fCop.Add(Fcop)
            Else
                pdc.CrF.Insert(i, CR)
                pdc.fCop.Insert(i, Fcop)

            End If

            AggFcop()
            Aggiorna()
        End If

        FrmFcop.Close()
        FrmFcop.Dispose()

    End Sub

    ''' <summary>
    ''' Shows every pair except the last, so three entries give two rows, and nothing appears until
    ''' there are two. Row i maps to list index i, and column 1 holds the delete marker.
    ''' </summary>
    Private Sub AggFcop()
        With GrdFcop.Rows
            .Clear()
            If pdc.CrF.Count > 1 Then
                .Add(pdc.CrF.Count - 1)
                For i = 0 To pdc.CrF.Count - 2
                    .Item(i).HeaderCell.Value = pdc.CrF.Item(i).ToString
                    .Item(i).Cells(0).Value = pdc.fCop.Item(i).ToString
                    .Item(i).Cells(1).Value = "-"
                Next

            End If
        End With

    End Sub

    Private Sub GrdFcop_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdFcop.CellContentClick

    End Sub

    Private Sub TxtAnno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnno.TextChanged
        ' An empty box stores 0, and text TryParse cannot read also leaves 0.
        If txtAnno.Text = "" Then
            pdc.Anno = 0
        Else
            Dim iAnno As Integer
            Integer.TryParse(txtAnno.Text, iAnno)
            pdc.Anno = iAnno
        End If
        bSalva = 0
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        pdc.catasto = txtCatasto.Text
        bSalva = 0
    End Sub

    ''' <summary>
    ''' Clicking the marker column removes the pair at that row from both lists.
    ''' </summary>
    Private Sub GrdFcop_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdFcop.CellClick
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex = 1 Then
            If MessageBox.Show("Eliminare il fattore correttivo relativo al carico " & pdc.CrF.Item(e.RowIndex) & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                pdc.CrF.RemoveAt(e.RowIndex)
                pdc.fCop.RemoveAt(e.RowIndex)
                AggFcop()
                Aggiorna()
            End If
        End If

    End Sub

    Private Sub lblCopm_Click(sender As Object, e As EventArgs) Handles lblCopm.Click

    End Sub

    Private Sub txtPhiPn_TextChanged(sender As Object, e As EventArgs) Handles txtPhiPn.TextChanged
        bSalva = 0
    End Sub


    ''' <summary>
    ''' Column 0 edits fCop at the same index as the row, because rows mirror list entries
    ''' 0..Count-2.
    ''' </summary>
    Private Sub GrdFcop_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdFcop.CellEndEdit
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex = 0 Then
            With GrdFcop.Rows(e.RowIndex).Cells(0)
                ZenvozoForm.ValCella(.Value, 0, 1000, 0)
            End With
            pdc.fCop(e.RowIndex) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(GrdFcop.Rows(e.RowIndex).Cells(0).Value.ToString))
            Aggiorna()
        End If
    End Sub

    ''' <summary>
    ''' Keystrokes pass through ZenvozoUtil.Interi, which returns the character to insert.
    ''' </summary>
    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub
End Class
