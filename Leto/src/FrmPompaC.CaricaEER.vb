' Edits one heat-pump generator of a cooling plant, picked by indImp and indGen, directly in the
' project model and shows its monthly results. On activation the form takes the live generator as
' pdc, keeps a clone in pdcV and copies pdc into the controls with Carica. Each control handler
' then writes its value straight into pdc and calls Aggiorna, which recalculates the plant and
' refreshes the results grid. The bSalva code, set by edits and by the OK and Annulla buttons,
' tells Deactivate whether to keep pdc or to put a clone of pdcV back into the generator list.
' GrafEER plots the EER reference values against load percentage.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Leto.modLeto
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base.ZenvozoForm

Partial Public Class FrmPompaC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pdc is the same object held in the plant's generator list, so every edit is live at once;
    ''' pdcV is the untouched copy used to roll back.
    ''' </summary>
    Private pdc As New ClsPompaC, pdcV As New ClsPompaC
    ''' <summary>
    ''' bSalva codes: 0 means unsaved edits, 1 means saved or confirmed, -1 means discard. bCaricato
    ''' stops Activated from reloading while the form stays visible.
    ''' </summary>
    Private bLoading As Boolean = True, bSalva As Integer = 1, bCaricato As Boolean

    ''' <summary>
    ''' Recalculates the plant, then writes pdc's monthly values into grdQgn: month i (1 to 12) goes
    ''' to row i-1 and row 12 holds the yearly totals. It does nothing while the grid has no rows.
    ''' </summary>
    Private Sub Aggiorna()
        Prog.edif.impRaffr(indImp - 1).CalcQin()
        If grdQgn.RowCount <> 0 Then
            With grdQgn
                For i = 1 To 12
                    .Rows(i - 1).Cells(0).Value = pdc.Qout(i).ToString("0.00")
                    .Rows(i - 1).Cells(1).Value = pdc.FC(i).ToString("0.00")
                    .Rows(i - 1).Cells(2).Value = pdc.EER(i).ToString("0.00")
                    .Rows(i - 1).Cells(3).Value = pdc.COP(i).ToString("0.00")
                    .Rows(i - 1).Cells(4).Value = pdc.Qaux(i).ToString("0.00")
                    .Rows(i - 1).Cells(5).Value = pdc.Ql(i).ToString("0.00")
                    .Rows(i - 1).Cells(6).Value = pdc.Qin(i).ToString("0.00")
                    .Rows(i - 1).Cells(7).Value = pdc.Qelettr(i).ToString("0.00")
                    .Rows(i - 1).Cells(8).Value = pdc.QpNren(i).ToString("0.00")
                    .Rows(i - 1).Cells(9).Value = pdc.QpRen(i).ToString("0.00")
                    .Rows(i - 1).Cells(10).Value = pdc.Qres(i).ToString("0.00")
                Next
                ' The totals row fills only the energy columns; columns 1 to 3 (FC, EER, COP) have
                ' no yearly value here and stay empty.
                .Rows(12).Cells(0).Value = pdc.QoutTot.ToString("0.00")
                .Rows(12).Cells(4).Value = pdc.QauxTot.ToString("0.00")
                .Rows(12).Cells(5).Value = pdc.QlTot.ToString("0.00")
                .Rows(12).Cells(6).Value = pdc.QinTot.ToString("0.00")
                .Rows(12).Cells(7).Value = pdc.QelettrTot.ToString("0.00")
                .Rows(12).Cells(8).Value = pdc.QpNrenTot.ToString("0.00")
                .Rows(12).Cells(9).Value = pdc.QpRenTot.ToString("0.00")
                .Rows(12).Cells(10).Value = pdc.QresTot.ToString("0.00")
            End With
            lblCopm.Text = pdc.COPm.ToString("0.000")
            lblEta.Text = pdc.Eta.ToString("0.000")
            ' Any refresh counts as an edit. So Carica's own combo changes mark the form dirty,
            ' and Activated resets bSalva to 1 afterwards.
            bSalva = 0
        End If
    End Sub
    ''' <summary>
    ''' Copies pdc into the controls. Stored indices are 1-based and the combo indices 0-based, so
    ''' each is shifted by one; Bmod is stored 0-based and used as is. Setting SelectedIndex fires
    ''' the combo handlers, which write the same values back into pdc and call Aggiorna.
    ''' </summary>
    Private Sub Carica()
        Prog.edif.impRaffr(indImp - 1).CalcQin()
        bLoading = True

        With pdc
            txtDescr.Text = .descr
            ' The fuel combo is set only for types 2 and 3, the types that show the fuel panel.
            If .TipoGen > 1 Then cboCombust.SelectedIndex = .IndCombust - 1
            cboTipo.SelectedIndex = .TipoGen - 1
            cboFunz.SelectedIndex = .Bmod
            cboSorgFd.SelectedIndex = .IndElemIn - 1
            cboPozzoCd.SelectedIndex = .IndElemOut - 1
            For i = 1 To 12
                grdTemp.Rows(i - 1).Cells(0).Value = .ThetaIn(i).ToString("0.00")
                grdTemp.Rows(i - 1).Cells(1).Value = .ThetaOut(i).ToString("0.00")
            Next
            For i = 1 To 4
                ' Only the four load-factor rows (100%, 75%, 50%, 25%) of EERrif are shown and
                ' editable; indices 5 to 10 are only read by GrafEER.
                grdEER.Rows(i - 1).Cells(0).Value = (.EERrif(i).ToString)
            Next
            txtGUE.Text = .GUE.ToString
            txtPhiPn.Text = .PhiPn.ToString
            txtWint.Text = .Wint.ToString
            txtWaux.Text = .Waux.ToString
            txtAnno.Text = .Anno.ToString
            txtCatasto.Text = .catasto
        End With
        Aggiorna()
        bLoading = False
    End Sub

    Public Sub New()
        InitializeComponent()
        Prog.ColForm(Me)
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt()
        grdTemp.DefaultCellStyle.SelectionBackColor = SystemColors.Highlight
        grdTemp.DefaultCellStyle.SelectionForeColor = SystemColors.HighlightText
        MesiGrd(grdTemp, 0)
        MesiGrd(grdQgn, 1)
        ' The four rows match EERrif(1) to EERrif(4), in decreasing load order.
        With grdEER
            .Rows.Add(4)
            .Rows(0).HeaderCell.Value = "100%"
            .Rows(1).HeaderCell.Value = "75%"
            .Rows(2).HeaderCell.Value = "50%"
            .Rows(3).HeaderCell.Value = "25%"
            .TopLeftHeaderCell.Value = "Fattori di carico"
        End With
    End Sub

#Region "Form"

    Private Sub FrmPompaC_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Loaded once per showing, so a return to the form keeps pdcV and the pending edits.
        If bCaricato Then Exit Sub
        bCaricato = True
        ' pdc is taken by reference from the model, and pdcV is cloned before any edit so it holds
        ' the state as it was on opening.
        pdc = Prog.edif.impRaffr(indImp - 1).generazione.generatori(indGen - 1)
        pdcV = pdc.Clone
        Carica()
        ' Set after Carica, because the events raised while loading have already set bSalva to 0.
        bSalva = 1
    End Sub

    Private Sub FrmPompaC_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Hiding the form clears the guard, so the next showing reloads pdc and takes a fresh
        ' pdcV.
        If Not Me.Visible Then bCaricato = False
    End Sub

    'Salva l'elemento del vano
    Private Sub FrmPompaC_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' The default Yes means a form already saved (bSalva = 1) keeps pdc with no question
        ' asked.
        Dim dlgres As DialogResult = DialogResult.Yes
        If bSalva = 0 Then
            dlgres = MessageBox.Show("Salvare le modifiche al generatore?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If dlgres = Windows.Forms.DialogResult.Cancel Then 'Se si è selezionato su annulla
                ' Cancel leaves the edits in pdc and brings the form back; bSalva stays 0, so the
                ' question comes again next time.
                Me.Show()  'si visualizza la maschera
                Exit Sub 'E non si esegue altro
            End If
        ElseIf bSalva = -1 Then
            dlgres = DialogResult.No
        End If
        If dlgres = Windows.Forms.DialogResult.No Then 'Se si è selezionato su no
            ' A clone is stored rather than pdcV itself, so the list entry and the backup are
            ' separate objects. The exit skips the tree refresh below.
            Prog.edif.impRaffr(indImp - 1).generazione.generatori(indGen - 1) = pdcV.Clone
            Prog.edif.impRaffr(indImp - 1).generazione.CalcQin() 'Se si è selezionato no si ripristina l'elemento precedente
            Exit Sub  'Si esce
        ElseIf pdc.descr = "" Or pdc.TipoGen = 0 Or pdc.IndElemIn = 0 Or pdc.IndElemOut = 0 Then
            dlgres = MessageBox.Show("Elemento non valido, salvare comunque?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If dlgres = Windows.Forms.DialogResult.No Then
                Prog.edif.impRaffr(indImp - 1).generazione.generatori(indGen - 1) = pdcV.Clone
                Prog.edif.impRaffr(indImp - 1).generazione.generatori(indGen - 1).CalcQin()
            End If
        End If
        ' The generator nodes of this plant are rebuilt so a changed description or type shows in
        ' the project tree.
        FrmMainLeto.InitNodiRaffrGen(indImp)
        FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRaffrescamento").Nodes(indImp).Nodes("ndRaffrGenerazione").Expand()
    End Sub

    Private Sub FrmPompaC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bLoading = False
    End Sub


#End Region

    Private Sub CboTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTipo.SelectedIndexChanged
        If cboTipo.SelectedIndex < 0 Then Exit Sub
        ' Types are 1 to 3 in combo order. Type 1 shows the EER panel, type 2 the fuel and GUE
        ' panels, type 3 the EER and fuel panels.
        pdc.TipoGen = cboTipo.SelectedIndex + 1
        pnlEER.Visible = False
        pnlGUE.Visible = False
        Select Case pdc.TipoGen
            Case 1
                pnlCombust.Visible = False
                pnlEER.Visible = True
            Case 2
                pnlCombust.Visible = True
                ' The fuel index comes from whatever the fuel combo shows now; with no selection
                ' (-1) it becomes 0.
                pdc.IndCombust = cboCombust.SelectedIndex + 1
                pnlGUE.Visible = True
            Case 3
                pnlCombust.Visible = False
                pnlEER.Visible = True
                pnlCombust.Visible = True
                pdc.IndCombust = cboCombust.SelectedIndex + 1
        End Select
        Aggiorna()
    End Sub

    Private Sub CboFunz_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFunz.SelectedIndexChanged
        If cboFunz.SelectedIndex < 0 Then Exit Sub
        pdc.Bmod = cboFunz.SelectedIndex
        Aggiorna()
    End Sub

    Private Sub CboSorgFd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSorgFd.SelectedIndexChanged
        If cboSorgFd.SelectedIndex < 0 Then Exit Sub
        pdc.IndElemIn = cboSorgFd.SelectedIndex + 1
        ' With default temperatures on, the grid is read-only, so it is refilled from pdc's
        ' ThetaIn and ThetaOut after the source changes.
        CaricaCorrEta()
        If chkThetaDefault.Checked Then
            For i = 1 To 12
                grdTemp.Rows(i - 1).Cells(0).Value = pdc.ThetaIn(i).ToString("0.00")
                grdTemp.Rows(i - 1).Cells(1).Value = pdc.ThetaOut(i).ToString("0.00")
            Next
        End If
        Aggiorna()
    End Sub

    Private Sub CboPozzoCd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPozzoCd.SelectedIndexChanged
        If cboPozzoCd.SelectedIndex < 0 Then Exit Sub
        pdc.IndElemOut = cboPozzoCd.SelectedIndex + 1
        CaricaCorrEta()
        If chkThetaDefault.Checked Then
            For i = 1 To 12
                grdTemp.Rows(i - 1).Cells(0).Value = pdc.ThetaIn(i).ToString("0.00")
                grdTemp.Rows(i - 1).Cells(1).Value = pdc.ThetaOut(i).ToString("0.00")
            Next
        End If
        ' Unlike the cold-source handler, a change of hot sink also redraws the EER chart.
        GrafEER(picEER)
        Aggiorna()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnAnn.Click
        Dim b As Button = CType(sender, Button)
        ' The button's Tag carries the bSalva code. A value of 1 runs the checks below; any other
        ' value skips them and so leaves without validating.
        bSalva = b.Tag
        If bSalva = 1 Then
            If pdc.descr = "" Then
                MessageBox.Show("Inserire la descrizione")
                txtDescr.Focus()
                Exit Sub
            ElseIf pdc.TipoGen = 0 Then
                MessageBox.Show("Selezionare il tipo di pompa di calore")
                cboTipo.Focus()
                Exit Sub
            ElseIf pdc.IndElemIn = 0 Then
                MessageBox.Show("Selezionare la sorgente fredda")
                cboSorgFd.Focus()
                Exit Sub
            ElseIf pdc.IndElemOut = 0 Then
                MessageBox.Show("Selezionare il pozzo caldo")
                cboPozzoCd.Focus()
                Exit Sub
            End If
        End If
        ' Hiding the form and showing the plant generation form leaves the bSalva code set here
        ' for Deactivate to act on.
        Me.Hide()
        FrmImpRaffrGen.indImp = indImp
        FrmImpRaffrGen.Show()
    End Sub

    Private Sub CboCombust_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCombust.SelectedIndexChanged
        If cboCombust.SelectedIndex < 0 Then Exit Sub
        pdc.IndCombust = cboCombust.SelectedIndex + 1
        Aggiorna()
    End Sub

    Private Sub TxtDescr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescr.TextChanged
        ' The description is stored trimmed, so a text of only spaces counts as empty for the
        ' checks. It marks the form dirty without recalculating.
        pdc.descr = txtDescr.Text.Trim
        bSalva = 0
    End Sub

    Private Sub GrdTemp_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTemp.CellEndEdit
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' The cell is checked by ValCella before parsing. Val reads the leading number of the text
        ' and gives 0 when there is none.
        ValCella(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, 0, -1, 0)

        ' Row r is month r+1; column 0 is ThetaIn and any other column is ThetaOut.
        If e.ColumnIndex = 0 Then
            pdc.ThetaIn(e.RowIndex + 1) = Val(VirgPunto(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
        Else
            pdc.ThetaOut(e.RowIndex + 1) = Val(VirgPunto(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))

        End If
        Aggiorna()
    End Sub

    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWint.KeyPress, txtWaux.KeyPress, txtPhiPn.KeyPress, txtGUE.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtWint_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWint.TextChanged
        pdc.Wint = Val(VirgPunto(txtWint.Text))
        Aggiorna()
    End Sub

    Private Sub TxtWaux_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWaux.TextChanged
        pdc.Waux = Val(VirgPunto(txtWaux.Text))
        Aggiorna()
    End Sub

    Private Sub ChkThetaDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkThetaDefault.CheckedChanged
        ' Default mode: the grid shows pdc's temperatures on a white, read-only background and the
        ' panel for a constant outlet temperature is hidden. Manual mode turns the cells yellow
        ' and editable and shows that panel.
        If chkThetaDefault.Checked Then
            pdc.BthetaDef = 1
            For i = 1 To 12
                grdTemp.Rows(i - 1).Cells(0).Value = pdc.ThetaIn(i).ToString("0.00")
                grdTemp.Rows(i - 1).Cells(1).Value = pdc.ThetaOut(i).ToString("0.00")
                For j = 0 To 1
                    grdTemp.Rows(i - 1).Cells(j).Style.BackColor = SystemColors.Window
                Next
            Next
            grdTemp.ReadOnly = True
            pnlToutCost.Visible = False
        Else
            pdc.BthetaDef = 0
            For i = 1 To 12
                For j = 0 To 1
                    grdTemp.Rows(i - 1).Cells(j).Style.BackColor = Color.LightYellow
                Next
            Next
            grdTemp.ReadOnly = False
            pnlToutCost.Visible = True
        End If
        Aggiorna()
    End Sub

    Private Sub GrdEER_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEER.CellEndEdit
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' The value is always read from column 0, the only column filled by Carica, and row r sets
        ' EERrif(r+1).
        ValCella(grdEER.Rows(e.RowIndex).Cells(0).Value, 0, -1, 0)
        pdc.EERrif(e.RowIndex + 1) = Val(VirgPunto(grdEER.Rows(e.RowIndex).Cells(0).Value.ToString))
        GrafEER(picEER)
        Aggiorna()

    End Sub

    ''' <summary>
    ''' Draws into a new bitmap and hands a clone to the picture box; nothing is drawn when every
    ''' EERrif from 1 to 10 is 0, and then the old image stays.
    ''' </summary>
    Private Sub GrafEER(ByRef pic As PictureBox)
        Dim w, h, perc As Integer, x1, y1, x2, y2, ms As Single, maxY As Double, bor As Single
        Dim k As Single, BmpGrf As Bitmap, GrGrafico As Graphics, PenGrf As Pen, f As Font, m As String, gg() As Integer

        w = pic.Width
        h = pic.Height
        bor = 20

        maxY = Math.Max(pdc.EERrif(1), pdc.EERrif(2))
        For i = 3 To 10
            maxY = Math.Max(maxY, pdc.EERrif(i))
        Next

        ' 10% headroom above the highest EER. For example, a top value of 4.0 gives an axis of
        ' 4.4.
        maxY = maxY * 1.1

        If maxY <> 0 Then
            BmpGrf = New Bitmap(w, h)        'devo comunicare al programma le dimensioni della figura 
            GrGrafico = Graphics.FromImage(BmpGrf)
            If pic IsNot Nothing AndAlso pic.Image IsNot Nothing Then
                Dim vecchia As Image = pic.Image
                pic.Image = Nothing
                ' The old image is disposed before the new one is set, so repeated redraws do not
                ' keep earlier bitmaps alive.
                vecchia.Dispose()
            End If
            GrGrafico.FillRectangle(Brushes.White, 0, 0, w, h)
            PenGrf = New Pen(Color.Black, 2)
            GrGrafico.DrawRectangle(PenGrf, bor, bor, w - 2 * bor, h - 2 * bor)

            ' ms is pixels per percent of load and k pixels per EER unit. With a 420x240 box: ms =
            ' (420-40)/100 = 3.8 and, for maxY 4.4, k = 200/4.4 ≈ 45.45.
            ms = (w - 2 * bor) / 100
            k = (h - 2 * bor) / maxY
            ' Inner grid lines at 25%, 50% and 75% load, and at each quarter of the EER axis.
            For i = 1 To 3
                x1 = bor + i * 25 * ms
                x2 = x1
                y1 = bor
                y2 = pic.Height - bor
                GrGrafico.DrawLine(Pens.Blue, x1, y1, x2, y2)

                x1 = bor
                x2 = pic.Width - bor
                y1 = bor + i * 0.25 * maxY * k
                y2 = y1
                GrGrafico.DrawLine(Pens.Blue, x1, y1, x2, y2)
            Next
            f = New Font("Microsoft sans serif", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            m = ""
            For i = 1 To 4
                perc = (i * 25)
                m = perc.ToString & "%"
                ' Each label is moved left by 5 pixels per character so it sits near its grid
                ' line.
                GrGrafico.DrawString(m, f, Brushes.Black, bor - m.Length * 5 + i * 25 * ms, pic.Height - bor)
            Next
            For i = 0 To 4
                GrGrafico.DrawString((i * 0.25 * maxY).ToString("0.0"), f, Brushes.Black, 1, pic.Height - bor - i * 0.25 * maxY * k - f.Size)
            Next
            x1 = bor
            y1 = pic.Height - bor
            ' gg maps EERrif index to load percent: 1 is 100%, 4 is 25% and 10 is 1%. Entry 0 is
            ' unused.
            gg = New Integer() {0, 100, 75, 50, 25, 20, 15, 10, 5, 2, 1}
            ' The line starts at (0% load, EER 0) and runs from the 1% point up to 100%. With the
            ' numbers above, EER 4.0 at 100% lands at x = 20 + 100*3.8 = 400, y = 240 - 20 -
            ' 4.0*45.45 ≈ 38.
            For i = 10 To 1 Step -1
                x2 = bor + gg(i) * ms
                y2 = pic.Height - bor - pdc.EERrif(i) * k
                GrGrafico.DrawLine(Pens.Black, x1, y1, x2, y2)
                x1 = x2
                y1 = y2
            Next

            GrGrafico.Flush()
            ' The box gets a clone because the drawing bitmap is disposed on the next lines.
            pic.Image = CType(BmpGrf.Clone, Bitmap)
            GrGrafico.Dispose()
            BmpGrf.Dispose()
            PenGrf.Dispose()
            f.Dispose()
        End If
    End Sub

    Private Sub TxtPhiPn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhiPn.TextChanged
        pdc.PhiPn = Val(VirgPunto(txtPhiPn.Text))
        ' The generation block is recalculated first; Aggiorna then recalculates the whole plant
        ' before refreshing the grid.
        Prog.edif.impRaffr(indImp - 1).generazione.CalcQin()
        Aggiorna()
    End Sub

    Private Sub TxtGUE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGUE.TextChanged
        pdc.GUE = Val(VirgPunto(txtGUE.Text))
        Aggiorna()
    End Sub

    Private Sub TxtEtaArAr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEta3ArAr.KeyPress, txtEta4ArAr.KeyPress, txtEta5ArAr.KeyPress, txtEta3ArAc.KeyPress, txtEta4ArAc.KeyPress, txtEta5ArAc.KeyPress, txtEta2ArAc.KeyPress, txtEta6AcAr.KeyPress, txtEta7AcAr.KeyPress, txtEta2AcAc.KeyPress, txtEta6AcAc.KeyPress, txtEta7AcAc.KeyPress, txtEta3AcAc.KeyPress, txtEta5AcAr.KeyPress, txtEta3AcAr.KeyPress, txtEta4AcAr.KeyPress, txtEta6ArAc.KeyPress, txtEta5AcAc.KeyPress, txtEta4AcAc.KeyPress
        ' Same key filter as Txt_KeyPress, applied to the efficiency text boxes for each source
        ' and sink combination.
        e.KeyChar = Reali(e.KeyChar)
    End Sub


End Class
