' Provides an edit window for one heat pump held in the public field pdc, created with
' ClsPompaH(0). Carica fills every control from pdc each time the form is activated. Setting a
' control fires its handler, which writes the value straight back into pdc, so pdc always holds
' the current edits. grdRif shows a reference table with one row per cold-source temperature and,
' for each hot-sink temperature, a pair of columns: delivered power, then COP or input power. The
' field tipoDato selects which of the two the second column shows, and every grid routine reads
' it. OK checks the required choices and hides the form; Cancel blanks the description before
' hiding.
Imports torvemex.base

Public Class FrmPompaHprog

    ''' <summary>
    ''' Public so the code that opens the form can load a pump into it before showing it and read
    ''' the edited pump afterwards.
    ''' </summary>
    Public pdc As New ClsPompaH(0)
    ''' <summary>
    ''' 1-based row and column-pair indices of the last clicked grdRif cell; 0 means nothing is
    ''' selected, which the delete buttons test for.
    ''' </summary>
    Dim indTf, indTc As Integer
    ''' <summary>
    ''' When 1, the second column of each pair holds input power Pi instead of COP, and values are
    ''' converted both ways in AggRif and GrdRif_CellEndEdit.
    ''' </summary>
    Dim tipoDato As Byte

    Private Sub AggDimRif()
        '
        ' Imposta le dimensioni della griglia dei dati di riferimento
        '
        With grdRif
            ' aggiorna numero di righe
            .Rows.Clear()
            ' Rows are rebuilt from scratch, one per cold-source reference temperature, with the
            ' temperature shown in the row header.
            For i = 1 To pdc.DimFrif
                .Rows.Add()
                .Rows(.RowCount - 1).HeaderCell.Value = pdc.ThetaFrif(i) & "°C"
            Next
            ' aggiorna numero di colonne
            For i = .Columns.Count - 1 To 1 Step -1
                .Columns.RemoveAt(i)
            Next
            ' Column 0 is left in place, and each hot-sink temperature i adds column 2i-1 for
            ' power and 2i for COP/Pi. For example, DimCrif = 3 gives 7 columns, and the pair for
            ' i = 2 is columns 3 and 4.
            For i = 1 To pdc.DimCrif
                .Columns.Add("colPhi" & 1, "Ph " & pdc.ThetaCrif(i) & "°C")
                If tipoDato = 1 Then
                    .Columns.Add("colCOP" & 1, "Pi " & pdc.ThetaCrif(i) & "°C")
                Else
                    .Columns.Add("colCOP" & 1, "COP " & pdc.ThetaCrif(i) & "°C")
                End If
            Next
            ' formatta colonne
            For i = 1 To .Columns.Count - 1
                ' Sorting is disabled because AggRif and GrdRif_CellEndEdit map cell positions
                ' directly to PhiRif/COPrif indices, so rows must keep their order.
                With .Columns(i)
                    .Width = 60
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            Next
        End With
        ' The nominal-power combos list the same temperatures as the grid, so their 0-based index
        ' plus one is the reference index stored in IndPnF/IndPnC.
        With cboTf
            .Items.Clear()
            For i = 1 To pdc.DimFrif
                .Items.Add(pdc.ThetaFrif(i).ToString & "°C")
            Next
        End With
        With cboTc
            .Items.Clear()
            For i = 1 To pdc.DimCrif
                .Items.Add(pdc.ThetaCrif(i).ToString & "°C")
            Next
        End With
        ' Values are written only after the rows and columns exist, because AggRif addresses cells
        ' by position.
        AggRif()
    End Sub

    Private Sub AggRif()
        '
        ' Aggiorna dati di riferimento a phi e COP
        '

        Dim indRig, indCol As Integer
        With grdRif
            ' legge gli altri dati
            For indRig = 1 To .Rows.Count
                For indCol = 1 To pdc.DimCrif
                    ' A zero or negative stored value shows as an empty cell rather than a number.
                    If pdc.PhiRif(indRig, indCol) > 0 Then
                        .Rows(indRig - 1).Cells(indCol * 2 - 1).Value = pdc.PhiRif(indRig, indCol).ToString
                    Else
                        .Rows(indRig - 1).Cells(indCol * 2 - 1).Value = ""
                    End If
                    If pdc.COPrif(indRig, indCol) > 0 Then
                        If tipoDato = 1 Then
                            ' Input power is derived as power divided by COP; for example, PhiRif
                            ' 10 with COPrif 4 shows 2.50.
                            .Rows(indRig - 1).Cells(indCol * 2).Value = (pdc.PhiRif(indRig, indCol) / pdc.COPrif(indRig, indCol)).ToString("0.00")
                        Else
                            .Rows(indRig - 1).Cells(indCol * 2).Value = pdc.COPrif(indRig, indCol).ToString("0.00")
                        End If

                    Else
                        .Rows(indRig - 1).Cells(indCol * 2).Value = ""
                    End If
                Next
            Next

        End With
    End Sub

    Private Sub Carica()
        '
        ' Carica i dati della pompa da modificare
        '
        With pdc.Clone

            ' Descrizione
            txtDescr.Text = .descr

            ' tipo di combustibile
            If .TipoGen = 2 Or .TipoGen = 3 Then
                ' A fuel index is read only for pump types 2 and 3; the combos are 0-based while
                ' IndCombust is 1-based.
                cboCombust.SelectedIndex = .IndCombust - 1
                cboCombustET.SelectedIndex = .IndCombust - 1
            End If

            ' temperatura di cutoff
            If .ThetaCutOff = zeroAss Then
                ' zeroAss marks no cut-off and shows as an empty box; TxtThetaCutOff_TextChanged
                ' maps empty back to it.
                txtThetaCutOff.Text = ""
            Else
                txtThetaCutOff.Text = .ThetaCutOff.ToString
            End If

            ' temperatura in ingresso
            txtThetaGen.Text = .ThetaGen.ToString

            ' tipo di pompa, funzionamento
            Select Case .TipoGen
                ' Type 4 appears as combo item 0 with the declared-factor radio button checked.
                ' CboTipo_SelectedIndexChanged rebuilds TipoGen from that pair of controls.
                Case 4
                    cboTipo.SelectedIndex = 0
                    RbtFcopMis.Checked = True
                Case 1, 2, 3
                    cboTipo.SelectedIndex = .TipoGen - 1
                    If .TipoGen = 1 Then RbtFcopCalc.Checked = True
            End Select
            ' Refills the factor table from pdc.CrF and pdc.fCop, whatever pump type was loaded.
            AggFcop()

            ' The operating-mode combo index equals Bmod directly; selecting it shows or hides the
            ' modulation panels.
            cboFunz.SelectedIndex = .Bmod

            ' parametri termici della pdc
            cboSorgFd.SelectedIndex = .IndElemIn - 1
            ' Setting these combos fires their handlers, which store the indices in pdc, may
            ' redraw the temperature grid and rebuild the reference grid.
            cboPozzoCd.SelectedIndex = .IndElemOut - 1

            ' legge dati salvati
            Dim bthetaDef As Byte
            ' The monthly temperatures and the default flag are captured into locals first,
            ' because later control assignments fire handlers that can change pdc's own values
            ' before the grid is filled.
            Dim theta(12) As Double
            Dim thetaOut(12) As Double
            bthetaDef = .BthetaDef
            For i = 1 To 12
                theta(i) = .ThetaIn(i)
                thetaOut(i) = .ThetaOut(i)
            Next

            ' funzione dell'aria di aspirazione interna
            If .Bservizio = ClsGeneratore.TipoServizio.termico And .IndElemIn = ClsGeneratore.SorgenteFredda.Aria Then
                ' The internal-air option applies only to heating service with an air cold source,
                ' the same rule that CboSorgFd_SelectedIndexChanged applies.
                chkAriaInt.Visible = True
            Else
                chkAriaInt.Visible = False
            End If

            ' Setting Checked fires ChkAriaInt_CheckedChanged only when the state changes, and
            ' that handler also forces default temperatures on.
            If .BariaInt = 1 Then
                chkAriaInt.Checked = True
            Else
                chkAriaInt.Checked = False
            End If

            ' coeff carico minimo, correttivo Ccr
            txtCcr.Text = .Ccr.ToString
            ' The same CRmin value appears in two boxes, one on the modulation panel and one on
            ' the panel for type 3. Both handlers write pdc.CRmin.
            txtCRmin.Text = .CRmin.ToString
            txtCRminET.Text = .CRmin.ToString
            ' coeff correttivi Cd per vari fattori di carico
            txtCd70.Text = .CdGue(7).ToString
            ' The text boxes map to CdGue indices 7, 5 and 0; TxtCd_TextChanged writes back using
            ' each box's Tag as the index.
            txtCd50.Text = .CdGue(5).ToString
            txtCdMin.Text = .CdGue(0).ToString
            ' temperature in ingresso
            If bthetaDef = 1 Then
                ' With defaults on, the grid is filled by the check-box handler through
                ' ScriviGrdTemp. Otherwise the saved values are written to both the grid and pdc.
                chkThetaDefault.Checked = True
            Else
                chkThetaDefault.Checked = False
                For i = 1 To 12
                    grdTemp.Rows(i - 1).Cells(0).Value = theta(i).ToString("0.00")
                    grdTemp.Rows(i - 1).Cells(1).Value = thetaOut(i).ToString("0.00")
                    pdc.ThetaIn(i) = theta(i)
                    pdc.ThetaOut(i) = thetaOut(i)
                Next
            End If
            ' legge dati salvati
            pdc.DimFrif = .DimFrif
            ' The reference-table dimensions, temperatures and values are copied into pdc before
            ' AggDimRif reads them to build the grid.
            pdc.DimCrif = .DimCrif
            For i = 1 To .DimFrif
                pdc.ThetaFrif(i) = .ThetaFrif(i)
            Next
            For i = 1 To .DimCrif
                pdc.ThetaCrif(i) = .ThetaCrif(i)
            Next
            For i = 1 To .DimFrif
                For j = 1 To .DimCrif
                    pdc.PhiRif(i, j) = .PhiRif(i, j)
                    pdc.COPrif(i, j) = .COPrif(i, j)
                Next
            Next
            ' A year of 0 is shown as "0"; TxtAnno_TextChanged maps empty text back to 0.
            txtAnno.Text = .Anno.ToString
            txtCatasto.Text = .catasto
        End With

        ' passa a modalità potenza o COP
        If tipoDato = 1 Then
            ' Checking a radio button runs RbtDato_CheckedChanged, which sets tipoDato from the
            ' button's Tag before the grid is rebuilt.
            rbtDatoPhi.Checked = True
        Else
            rbtDatoCOP.Checked = True
        End If
        ' visualizza dimensioni dati
        AggDimRif()

        ' potenza utile nominale
        Try
            ' An index of 0 gives SelectedIndex -1 (no selection). An index beyond the combo's
            ' items raises an exception, and the empty catch leaves the selection unchanged.
            cboTc.SelectedIndex = pdc.IndPnC - 1
            cboTf.SelectedIndex = pdc.IndPnF - 1
        Catch ex As Exception

        End Try
        ' Written after the combos because their handlers also overwrite txtPhiPn with pdc.PhiPn.
        txtPhiPn.Text = pdc.PhiPn.ToString

        ' potenze ausiliari
        txtWint.Text = pdc.Wint.ToString
        ' Each assignment runs its TextChanged handler, which parses the text back into the same
        ' pdc property.
        txtWaux.Text = pdc.Waux.ToString
        txtWsuppl.Text = pdc.Wsuppl.ToString
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Inizializzazioni
        Prog.ColForm(Me)
        ' Restores the standard colour on the info button after Prog.ColForm has recoloured the
        ' form.
        btnInfo.BackColor = SystemColors.Control

        grdTemp.DefaultCellStyle.SelectionBackColor = SystemColors.Highlight
        grdTemp.DefaultCellStyle.SelectionForeColor = SystemColors.HighlightText

        ' Light yellow marks the editable grid, matching the colour ChkThetaDefault_CheckedChanged
        ' gives grdTemp cells when they can be edited.
        grdRif.DefaultCellStyle.SelectionBackColor = SystemColors.Highlight
        grdRif.DefaultCellStyle.SelectionForeColor = SystemColors.HighlightText
        grdRif.DefaultCellStyle.BackColor = Color.LightYellow

        ' grdTemp must end up with 12 rows, because ScriviGrdTemp, Carica and
        ' ChkThetaDefault_CheckedChanged address rows 0 to 11 directly.
        ZenvozoForm.MesiGrd(grdTemp, 0)

        ' Labels the row-header column of the factor table, where AggFcop writes each CR value.
        GrdFcop.TopLeftHeaderCell.Value = "CR"

    End Sub

    Private Sub FrmPompaHprog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Activated fires each time the form becomes active, so the controls are reloaded from pdc
        ' each time.
        Carica()

    End Sub

    Private Sub CboTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipo.SelectedIndexChanged
        '
        '   Selezione del tipo di pompa
        '
        If cboTipo.SelectedIndex < 0 Then Exit Sub
        ' All type-specific groups are hidden first, so exactly one group shown below matches the
        ' selected type.
        GrpElettr.Visible = False
        GrpAssorb.Visible = False
        GrpET.Visible = False
        pnlQsuppl.Visible = False

        lblUmAux.Text = "kW"

        ' Combo index 0 to 2 gives TipoGen 1 to 3; item 0 gives 4 when the declared-factor option is checked.
        pdc.TipoGen = If(cboTipo.SelectedIndex = 0 AndAlso RbtFcopMis.Checked, 4, cboTipo.SelectedIndex + 1)
        Select Case pdc.TipoGen
            Case 1, 4
                ' For electric types the second column of each pair keeps the COP/Pi heading
                ' chosen by tipoDato.
                GrpElettr.Visible = True
                ' aggiorna griglia del rendimento nominale
                If grdRif.Columns.Count = 2 * pdc.DimCrif + 1 Then
                    For indCol = 1 To pdc.DimCrif
                        ' Headers are rewritten only when the grid already has 2*DimCrif+1
                        ' columns; otherwise the indices could address columns that do not exist.
                        grdRif.Columns(2 * indCol).HeaderCell.Value = If(tipoDato = 1, "Pi ", "COP ") & pdc.ThetaCrif(indCol) & "°C"
                    Next
                End If
                btnCd.Visible = False
            Case 2, 3
                If pdc.TipoGen = 3 Then
                    GrpET.Visible = True
                    ' The fuel is taken from whichever combo belongs to the visible group, so
                    ' switching between types 2 and 3 re-reads the matching combo.
                    pdc.IndCombust = cboCombustET.SelectedIndex + 1
                    pnlQsuppl.Visible = True

                    ' For type 3 the auxiliary supplementary value is shown as a percentage
                    ' instead of kW.
                    lblUmAux.Text = "%"
                Else
                    GrpAssorb.Visible = True
                    pdc.IndCombust = cboCombust.SelectedIndex + 1
                End If

                ' aggiorna griglia del rendimento nominale
                If grdRif.Columns.Count = 2 * pdc.DimCrif + 1 Then
                    For indCol = 1 To pdc.DimCrif
                        ' For types 2 and 3 the second column is always headed GUE, regardless of
                        ' tipoDato.
                        grdRif.Columns(2 * indCol).HeaderCell.Value = "GUE " & pdc.ThetaCrif(indCol) & "°C"
                    Next
                End If
                btnCd.Visible = True
        End Select


    End Sub

    Private Sub CboFunz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFunz.SelectedIndexChanged
        If cboFunz.SelectedIndex < 0 Then Exit Sub
        pdc.Bmod = cboFunz.SelectedIndex
        ' Bmod 1 shows both modulation panels and refreshes their minimum-load boxes from
        ' pdc.CRmin.
        If pdc.Bmod = 1 Then
            pnlMod.Visible = True
            txtCRmin.Text = pdc.CRmin.ToString
            pnlModET.Visible = True
            txtCRminET.Text = pdc.CRmin.ToString
        Else
            pnlMod.Visible = False
            pnlModET.Visible = False
        End If
    End Sub

    Private Sub CboSorgFd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSorgFd.SelectedIndexChanged
        '
        ' Sorgente fredda
        '
        If cboSorgFd.SelectedIndex < 0 Then Exit Sub
        ' Combo index 0 maps to IndElemIn 1, the same offset Carica subtracts when loading.
        pdc.IndElemIn = cboSorgFd.SelectedIndex + 1
        If pdc.BthetaDef = 1 Then
            ' When default temperatures are in use, the grid is redrawn from pdc after the source
            ' changes.
            ScriviGrdTemp()
        End If
        ' visualizza l'opzione dell'aria interna in caso di sorgente fredda nell'aria
        If pdc.IndElemIn = ClsGeneratore.SorgenteFredda.Aria And pdc.Bservizio = ClsGeneratore.TipoServizio.termico Then
            chkAriaInt.Visible = True
        Else
            chkAriaInt.Visible = False
        End If

        AggDimRif()
    End Sub

    Private Sub ScriviGrdTemp()
        ' Always writes all 12 months, in both columns, formatted to two decimals.
        For i = 1 To 12
            grdTemp.Rows(i - 1).Cells(0).Value = pdc.ThetaIn(i).ToString("0.00")
            grdTemp.Rows(i - 1).Cells(1).Value = pdc.ThetaOut(i).ToString("0.00")
        Next
    End Sub

    Private Sub CboPozzoCd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPozzoCd.SelectedIndexChanged
        '
        ' Pozzo caldo
        '
        If cboPozzoCd.SelectedIndex < 0 Then Exit Sub
        pdc.IndElemOut = cboPozzoCd.SelectedIndex + 1

        ' Coefficiente correttivo Ccr
        txtCcr.Text = pdc.Ccr.ToString
        If pdc.BthetaDef = 1 Then
            ScriviGrdTemp()
        End If

        AggDimRif()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '
        ' click su OK
        '
        If pdc.descr = "" Then
            MessageBox.Show("Inserire la descrizione")
            txtDescr.Focus()
            Exit Sub
        End If
        If pdc.TipoGen = ClsGeneratore.TipoPompaH.daDefinire Then
            MessageBox.Show("Selezionare il tipo di pompa di calore")
            cboTipo.Focus()
            Exit Sub
        End If
        If pdc.IndElemIn = ClsGeneratore.SorgenteFredda.DaDefinire Then
            MessageBox.Show("Selezionare la sorgente fredda")
            cboSorgFd.Focus()
            Exit Sub
        End If
        If pdc.IndElemOut = ClsGeneratore.PozzoCaldo.DaDefinire Then
            MessageBox.Show("Selezionare il pozzo caldo")
            cboPozzoCd.Focus()
            Exit Sub
        End If

        ' The form is hidden, not closed, so the same instance and its pdc remain available to the
        ' code that showed it.
        Me.Hide()

    End Sub

    Private Sub BtnAnn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnn.Click
        '
        ' Annulla
        '
        pdc.descr = ""
        Me.Hide()

    End Sub

    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtThetaCutOff.KeyPress, txtThetaGen.KeyPress, txtThetaF.KeyPress, txtThetaC.KeyPress, txtPhiPn.KeyPress
        '
        ' Permette l'inserimento solo di valori reali
        '
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)

    End Sub


    Private Sub TxtPhiPn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhiPn.KeyUp
        '
        ' Inserimento dato diretto
        '
        cboTc.SelectedIndex = -1
        cboTf.SelectedIndex = -1
        pdc.IndPnC = 0
        pdc.IndPnF = 0
        ' Text goes through ZenvozoUtil.VirgPunto and then ZenvozoUtil.Val, the same parse used by
        ' every numeric box on the form.
        pdc.PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPn.Text))

    End Sub

    Private Sub CboCombust_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCombust.SelectedIndexChanged, cboCombustET.SelectedIndexChanged
        ' Both fuel combos share this handler; a cleared selection (-1) leaves IndCombust
        ' unchanged.
        Dim cd As ComboBox = sender
        If cd.SelectedIndex >= 0 Then
            pdc.IndCombust = cd.SelectedIndex + 1
        End If
    End Sub

    Private Sub GrdRif_CellClick(ByVal sender As System.Object, _
                            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRif.CellClick
        '
        ' Click su cella della griglia
        '
        indTf = e.RowIndex + 1 : indTc = (e.ColumnIndex + 1) \ 2

    End Sub
    Private Sub GrdRif_CellEndEdit(ByVal sender As System.Object, _
                            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRif.CellEndEdit
        ' Header cells are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        Dim cella As DataGridViewCell
        With grdRif.Rows(e.RowIndex).Cells(e.ColumnIndex)
            cella = grdRif.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim obj = cella.Value
            ZenvozoForm.ValCella(obj, 0, -1, 0)
            cella.Value = obj
            ' Odd columns hold power. For example, column 3 gives 1.5 > 1, so it is treated as
            ' power and maps to pair 2.
            If e.ColumnIndex / 2 > Fix(e.ColumnIndex / 2) Then
                ' dato su potenza
                Dim indRig As Integer = e.RowIndex + 1
                Dim indCol As Integer = Fix(e.ColumnIndex / 2) + 1
                pdc.PhiRif(indRig, indCol) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdRif.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
                ' If the edited cell is the one chosen as nominal power, PhiPn and its box follow
                ' the new value.
                If pdc.IndPnF = indRig And pdc.IndPnC = indCol Then
                    pdc.PhiPn = pdc.PhiRif(indRig, indCol)
                    txtPhiPn.Text = pdc.PhiPn.ToString
                End If
            Else

                ' dato su COP
                Dim cop As Double = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdRif.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
                ' An entered input power is stored as COP = power / Pi. For example, power 10 and
                ' Pi 2.5 give COPrif 4. A zero or negative entry is stored unchanged.
                If tipoDato = 1 And cop > 0 Then
                    cop = pdc.PhiRif(e.RowIndex + 1, e.ColumnIndex / 2) / ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdRif.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
                End If
                ' The even column index halves exactly; column 4 maps to pair 2.
                pdc.COPrif(e.RowIndex + 1, e.ColumnIndex / 2) = cop
            End If

        End With
    End Sub

    Private Sub TxtDescr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescr.TextChanged

        ' Trimmed, so a description of only spaces counts as empty for the check in BtnOK_Click.
        pdc.descr = txtDescr.Text.Trim

    End Sub

    Private Sub TxtThetaCutOff_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtThetaCutOff.TextChanged

        ' Empty text stores the zeroAss marker instead of parsing.
        If txtThetaCutOff.Text = "" Then
            pdc.ThetaCutOff = zeroAss
            Exit Sub
        End If
        pdc.ThetaCutOff = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaCutOff.Text))
    End Sub

    Private Sub GrdTemp_CellEndEdit(ByVal sender As System.Object, _
                              ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTemp.CellEndEdit
        '
        ' riempie la tabella delle temperature
        '
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        Dim cella As DataGridViewCell
        With grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex)
            cella = grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim obj = cella.Value
            ZenvozoForm.ValCella(obj, 0, -1, 0)
            cella.Value = obj
            ' Column 0 is the inlet temperature, and any other column is the outlet temperature
            ' for that month.
            If e.ColumnIndex = 0 Then
                pdc.ThetaIn(e.RowIndex + 1) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))

            Else
                pdc.ThetaOut(e.RowIndex + 1) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
            End If

        End With

    End Sub

    Private Sub BtnTf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTf.Click
        '
        ' inserisce nuova temp sorg fredda
        '
        If txtThetaF.Text = "" Then
            MessageBox.Show("Inserire la temperatura")
            txtThetaF.Focus()
            Exit Sub
        End If
        ' pdc adds the temperature to the reference table, and the grid and combos are rebuilt
        ' from the new dimensions.
        pdc.AggTf(ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaF.Text)))
        AggDimRif()
    End Sub

    Private Sub BtnTc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTc.Click
        '
        ' inserisce nuova temp pozzo caldo
        '
        If txtThetaC.Text = "" Then
            MessageBox.Show("Inserire la temperatura")
            txtThetaC.Focus()
            Exit Sub
        End If
        ' Same as BtnTf_Click, but for a hot-sink temperature, which adds a column pair.
        pdc.AggTc(ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaC.Text)))
        AggDimRif()
    End Sub

    Private Sub BtnElimTf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimTf.Click
        '
        ' elimina temp sorg fredda
        '
        If indTf = 0 Then
            MessageBox.Show("Selezionare la riga da eliminare", "Elimina")
            Exit Sub
        End If
        If MessageBox.Show("Eliminare tutti i dati corrispondenti alla temperatura " & pdc.ThetaFrif(indTf) & " °C?", _
                        "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            pdc.DelTf(indTf)
            ' Reset after deletion, because the stored index could point at a different or missing
            ' row.
            indTf = 0
        End If
        ' The grid is rebuilt whether or not the deletion was confirmed.
        AggDimRif()
    End Sub

    Private Sub BtnElimTc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimTc.Click
        '
        ' elimina temp pozzo caldo
        '
        If indTc = 0 Then
            MessageBox.Show("Selezionare le colonne da eliminare", "Elimina")
            Exit Sub
        End If
        If MessageBox.Show("Eliminare tutti i dati corrispondenti alla temperatura " & pdc.ThetaCrif(indTc) & " °C?", _
                        "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            pdc.DelTc(indTc)
            ' Reset for the same reason as indTf: the remaining columns shift after a deletion.
            indTc = 0
        End If
        AggDimRif()
    End Sub

    ''' <summary>
    ''' Combo temp sorgente fredda potenza nominale
    ''' </summary>
    Private Sub CboTf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTf.SelectedIndexChanged
        If cboTf.SelectedIndex < 0 Then Exit Sub
        ' The combo's 0-based index becomes a 1-based reference index. The box then shows whatever
        ' pdc.PhiPn returns after the change.
        pdc.IndPnF = cboTf.SelectedIndex + 1
        txtPhiPn.Text = pdc.PhiPn.ToString
    End Sub

    ''' <summary>
    ''' Combo temp pozzo caldo potenza nominale
    ''' </summary>
    Private Sub CboTc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTc.SelectedIndexChanged
        If cboTc.SelectedIndex < 0 Then Exit Sub
        ' Mirrors CboTf_SelectedIndexChanged for the hot-sink index.
        pdc.IndPnC = cboTc.SelectedIndex + 1
        txtPhiPn.Text = pdc.PhiPn.ToString
    End Sub

    Private Sub TxtW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWint.KeyPress, txtWaux.KeyPress
        '
        ' Permette l'inserimento solo di valori reali
        '
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)

    End Sub

    Private Sub TxtWint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWint.TextChanged
        pdc.Wint = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWint.Text))

    End Sub

    Private Sub TxtWaux_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWaux.TextChanged
        pdc.Waux = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWaux.Text))

    End Sub

    Private Sub TxtThetaGen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtThetaGen.TextChanged
        pdc.ThetaGen = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaGen.Text))

    End Sub

    Private Sub RbtDato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDatoCOP.CheckedChanged, rbtDatoPhi.CheckedChanged
        Dim rbt As RadioButton = sender
        ' Both buttons share this handler; the one being unchecked exits, so the work runs once
        ' per switch.
        If rbt.Checked = False Then Exit Sub
        ' The button's Tag gives the mode, and 1 selects input power.
        tipoDato = rbt.Tag
        For i = 1 To pdc.DimCrif
            If tipoDato = 1 Then
                grdRif.Columns(2 * i).HeaderCell.Value = "Pi " & pdc.ThetaCrif(i) & "°C"
            Else
                grdRif.Columns(2 * i).HeaderCell.Value = "COP " & pdc.ThetaCrif(i) & "°C"
            End If
        Next
        ' The cell values are recomputed for the new mode, because the second column shows
        ' different quantities.
        AggRif()
    End Sub


    Private Sub BtnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        MessageBox.Show("Valore utilizzato solo in presenza di più generatori, con ripartizione uniforme, per determinare l'energia utile che deve essere fornita dal generatore (Qgn,out)", _
                        "Potenza utile nominale", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ChkThetaDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkThetaDefault.CheckedChanged
        '
        ' gestisce le temperature di default
        '
        If chkThetaDefault.Checked Then
            ' Default mode shows pdc's monthly values, marks the cells as not editable with the
            ' window colour and locks the grid.
            pdc.BthetaDef = 1

            ScriviGrdTemp()

            For indRow = 1 To 12
                For ind = 0 To 1
                    grdTemp.Rows(indRow - 1).Cells(ind).Style.BackColor = SystemColors.Window
                Next
            Next
            grdTemp.ReadOnly = True
        Else
            ' Custom mode keeps the values already shown and reopens the cells for editing.
            pdc.BthetaDef = 0

            For indRow = 1 To 12
                For ind = 0 To 1
                    grdTemp.Rows(indRow - 1).Cells(ind).Style.BackColor = Color.LightYellow
                Next

            Next
            grdTemp.ReadOnly = False
        End If

    End Sub

    Private Sub BtnCd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCd.Click
        '
        '   Imposta i coeff correttivi Cd per fatt carico nel caso di calore utile
        '
        With FrmCd
            ' The dialog receives Bmod but does not send it back; only BcdUte and CdGue 1 to 10
            ' are copied back, so CdGue(0) is not touched.
            .bCdUte = pdc.BcdUte
            .bMod = pdc.Bmod
            For i = 1 To 10
                .cd(i) = pdc.CdGue(i)
            Next
            ' The form is modal, so the values are read back only after it closes.
            .ShowDialog()
            pdc.BcdUte = .bCdUte
            For i = 1 To 10
                pdc.CdGue(i) = .cd(i)
            Next
        End With


    End Sub

    Private Sub TxtC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCcr.KeyPress, txtCRmin.KeyPress, txtCRminET.KeyPress, txtCd70.KeyPress, txtCd50.KeyPress, txtCdMin.KeyPress
        '
        ' Permette l'inserimento solo di valori reali
        '
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)

    End Sub

    Private Sub TxtCcr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCcr.TextChanged
        '
        ' Coeff correttivo dichiarato
        '
        pdc.Ccr = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtCcr.Text))
    End Sub

    Private Sub TxtCRmin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCRmin.TextChanged, txtCRminET.TextChanged
        '
        ' Valore minimo di modulazione
        '
        Dim cd As TextBox = sender
        ' Both CRmin boxes share this handler, so the last one edited sets pdc.CRmin.
        pdc.CRmin = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(cd.Text))
    End Sub

    Private Sub TxtCd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCd70.TextChanged, txtCd50.TextChanged, txtCdMin.TextChanged
        '
        ' Coeff correttivo dichiarato
        '
        Dim cd As TextBox = sender
        ' The text box's Tag holds the CdGue index: 7, 5 or 0 as loaded in Carica.
        pdc.CdGue(cd.Tag) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(cd.Text))
    End Sub

    Private Sub TxtWsuppl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWsuppl.TextChanged
        pdc.Wsuppl = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWsuppl.Text))
    End Sub

    Private Sub ChkAriaInt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAriaInt.CheckedChanged
        '
        ' Aria interna
        '
        If chkAriaInt.Checked Then
            ' The flag is stored as 1 or 0, matching the test in Carica.
            pdc.BariaInt = 1
        Else
            pdc.BariaInt = 0
        End If
        ' Changing the internal-air option forces default temperatures on and redraws the grid
        ' from pdc.
        chkThetaDefault.Checked = True
        ScriviGrdTemp()
    End Sub

    Private Sub RbtFcop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtFcopCalc.CheckedChanged, RbtFcopMis.CheckedChanged
        '
        ' tipo di pompa
        '
        Dim rbt As RadioButton = sender
        ' Only the newly checked button acts, so TipoGen is set once per switch.
        If rbt.Checked = False Then Exit Sub
        PnlFcop.Visible = False
        PnlCcr.Visible = False
        ' The button's Tag is the pump type; 4 shows the factor table, and any other value shows
        ' the Ccr panel.
        pdc.TipoGen = rbt.Tag
        If pdc.TipoGen = 4 Then
            PnlFcop.Visible = True
        Else
            PnlCcr.Visible = True
        End If
    End Sub

    Private Sub BtnFcop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFcop.Click
        '
        ' aggiunge un nuovo valore di PLR e corrispondente fcop
        '
        FrmFcop.ShowDialog()
        Dim nCR As Double = FrmFcop.CR
        Dim nFcop As Double = FrmFcop.Fcop
        If nFcop > 0 Then
            ' aggiunge alla lista
            Dim indCr As Integer
            indCr = 0
            ' The search stops at the first entry not smaller than the new CR, so CrF stays in
            ' ascending order. For example, with [0.3, 0.6, 1.0] a new 0.5 stops at index 1.
            Do While nCR > pdc.CrF(indCr)
                indCr += 1
                If indCr = pdc.CrF.Count Then
                    Exit Do
                End If
            Loop
            ' Reaching the end of the list means the new CR is the largest, so it is appended.
            If indCr >= pdc.CrF.Count Then
                pdc.CrF.Add(nCR)
                pdc.fCop.Add(nFcop)
            Else
                ' fCop is inserted at the same index, so the two lists stay paired entry by entry.
                pdc.CrF.Insert(indCr, nCR)
                pdc.fCop.Insert(indCr, nFcop)
            End If
            AggFcop()
        End If
        ' The dialog is closed and disposed even when no factor was added.
        FrmFcop.Close()
        FrmFcop.Dispose()
    End Sub

    Private Sub AggFcop()
        ' aggiorna la lista dei valori di fCop
        With GrdFcop.Rows
            .Clear()
            ' Only Count-1 rows are shown, so the last CrF/fCop pair has no row. For example, four
            ' entries show rows for indices 0 to 2, and one or zero entries leave the table empty.
            If pdc.CrF.Count > 1 Then
                .Add(pdc.CrF.Count - 1)
                For ind = 0 To pdc.CrF.Count - 2
                    .Item(ind).HeaderCell.Value = pdc.CrF.Item(ind).ToString
                    .Item(ind).Cells(0).Value = pdc.fCop.Item(ind).ToString
                    ' The "-" cell in column 1 is the delete target handled by GrdFcop_CellClick.
                    .Item(ind).Cells(1).Value = "-"
                Next
            End If
        End With
    End Sub

    Private Sub GrdFcop_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdFcop.CellContentClick

    End Sub

    Private Sub TxtAnno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnno.TextChanged
        ' Anno di installazione
        If txtAnno.Text = "" Then
            ' Empty text stores year 0; text that fails to parse also leaves 0 through TryParse.
            pdc.Anno = 0
        Else
            Dim iAnno As Integer
            Integer.TryParse(txtAnno.Text, iAnno)
            pdc.Anno = iAnno
        End If
    End Sub

    Private Sub TxtCatasto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCatasto.TextChanged
        ' codice catasto Impianti Termici
        pdc.catasto = txtCatasto.Text
    End Sub

    Private Sub GrdFcop_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdFcop.CellClick
        ' elimina un valore da tabella
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 1 Then
                ' Row indices match list indices because AggFcop writes the rows in CrF order.
                If MessageBox.Show("Eliminare il fattore correttivo relativo al carico " & pdc.CrF.Item(e.RowIndex) & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Both lists lose the same index, so CrF and fCop stay aligned.
                    pdc.CrF.RemoveAt(e.RowIndex)
                    pdc.fCop.RemoveAt(e.RowIndex)
                    AggFcop()
                End If
            End If
        End If
    End Sub

    Private Sub txtPhiPn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhiPn.TextChanged

    End Sub

    Private Sub grdRif_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRif.CellContentClick

    End Sub

    Private Sub GrdFcop_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdFcop.CellEndEdit
        If e.RowIndex >= 0 Then
            ' Only the factor column (0) is editable data; the value is checked with
            ' ZenvozoForm.ValCella and then stored at the row's list index.
            If e.ColumnIndex = 0 Then
                Dim cella As DataGridViewCell = GrdFcop.Rows(e.RowIndex).Cells(0)
                Dim obj = cella.Value
                ZenvozoForm.ValCella(obj, 0, 1000, 0)
                cella.Value = obj
                pdc.fCop.Item(e.RowIndex) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(GrdFcop.Rows(e.RowIndex).Cells(0).Value.ToString))
            End If
        End If
    End Sub


    Private Sub TxtAnno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnno.KeyPress
        ' ZenvozoUtil.Interi returns the character to keep for the year box.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub FrmPompaHprog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
