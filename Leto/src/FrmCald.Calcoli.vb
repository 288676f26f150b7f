' Keeps the generator calculation object cald in step with three groups of form controls. The load
' routines CaricaGen2 and CaricaGen3 copy cald's values into the controls. The change handlers
' write user edits back into cald fields and then call the matching refresh routine (AggGen1,
' AggGen2 or AggGen3). Each refresh fills the monthly grids: rows 0 to 11 take months 1 to 12 of
' cald's arrays, row 12 takes the yearly totals, and every refresh ends by setting bSalva to 0.
' Typed numbers are read with Val after VirgPunto, so only the leading number of the text is used.
Imports torvemex.base

Partial Public Class FrmCald
    Inherits Form
#Region "Sezione 1"

    ''' <summary>
    ''' Each of the four flag check boxes (F3 to F6) stores 1 when checked and 0 when not, then
    ''' triggers a full section 1 recalculation through AggGen1.
    ''' </summary>
    Private Sub ChkF3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkF3.CheckedChanged
        If chkF3.Checked Then
            cald.F3 = 1
        Else
            cald.F3 = 0
        End If
        AggGen1()
    End Sub

    Private Sub ChkF4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkF4.CheckedChanged
        If chkF4.Checked Then
            cald.F4 = 1
        Else
            cald.F4 = 0
        End If
        AggGen1()
    End Sub

    Private Sub ChkF5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkF5.CheckedChanged
        If chkF5.Checked Then
            cald.F5 = 1
        Else
            cald.F5 = 0
        End If
        AggGen1()
    End Sub

    Private Sub ChkF6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkF6.CheckedChanged
        If chkF6.Checked Then
            cald.F6 = 1
        Else
            cald.F6 = 0
        End If
        AggGen1()
    End Sub

    ''' <summary>
    ''' Items map to Dt values starting at 1: index 0 gives Dt 1 and index 2 gives Dt 3. A cleared
    ''' selection (-1) leaves Dt unchanged and skips the recalculation.
    ''' </summary>
    Private Sub CboDT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDT.SelectedIndexChanged
        If cboDT.SelectedIndex >= 0 Then
            cald.Dt = cboDT.SelectedIndex + 1
            AggGen1()
        End If
    End Sub

    ''' <summary>
    ''' Unlike Dt, F7 takes the raw zero-based index, so the first item stores 0.
    ''' </summary>
    Private Sub CboF7_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboF7.SelectedIndexChanged
        If cboF7.SelectedIndex >= 0 Then
            cald.F7 = cboF7.SelectedIndex

            AggGen1()
        End If
    End Sub

    ''' <summary>
    ''' Recalculates section 1 and refreshes its widgets. Bmult is forced to 0 before CalcQin, so
    ''' this section always computes with it off. FC has no cell in the totals row 12.
    ''' </summary>
    Private Sub AggGen1()
        cald.Bmult = 0
        cald.CalcQin()
        lblPhiGnAvg.Text = cald.PhiGnAvg.ToString("0.00")
        ' The FC label comes from the climate data in Prog.Clima, not from cald.
        lblFC.Text = Prog.Clima.FC.ToString("0.00")
        ' When cald computes PhiProg itself (BcalcPhiProg = 1), the result is echoed into the
        ' read-only box; otherwise the typed value is left alone.
        If cald.BcalcPhiProg = 1 Then txtPhiProg.Text = cald.PhiProg.ToString("0.00")
        lblF1.Text = cald.F1.ToString("0.00")
        With grdQgn1
            ' The warning state is cleared first and re-armed by any month flagged below, so it
            ' reflects only the current results.
            txtPhiPn.ForeColor = Color.Black
            ttpDim.Active = False
            For k = 1 To 12
                .Rows(k - 1).Cells(0).Value = cald.Qout(k).ToString("0.0")
                .Rows(k - 1).Cells(1).Value = cald.FC(k).ToString("0.00")
                .Rows(k - 1).Cells(1).Style.ForeColor = Color.Black
                If cald.FC(1) < 0.1 Then
                    .Rows(k - 1).Cells(1).Style.ForeColor = Color.Red
                    txtPhiPn.ForeColor = Color.Red
                    ttpDim.Active = True
                End If
                ' A month whose FC exceeds 1 is shown in red, and the warning is enabled.
                If cald.FC(k) > 1D Then
                    .Rows(k - 1).Cells(1).Style.ForeColor = Color.Red
                    txtPhiPn.ForeColor = Color.Red
                    ttpDim.Active = True
                End If
                .Rows(k - 1).Cells(2).Value = cald.Qaux(k).ToString("0.0")
                .Rows(k - 1).Cells(3).Value = cald.Ql(k).ToString("0.0")
                .Rows(k - 1).Cells(4).Value = cald.Qin(k).ToString("0.0")
                ' Column 5 (QHin) is shown only when Bservizio is 2; visibility is set once per
                ' month with the same outcome each time.
                If cald.Bservizio = 2 Then
                    .Columns(5).Visible = True
                    .Rows(k - 1).Cells(5).Value = cald.QHin(k).ToString("0.0")
                Else
                    .Columns(5).Visible = False
                End If
                .Rows(k - 1).Cells(6).Value = cald.QpNren(k).ToString("0.0")
                .Rows(k - 1).Cells(7).Value = cald.QpRen(k).ToString("0.0")
                .Rows(k - 1).Cells(8).Value = cald.Qres(k).ToString("0.0")
            Next
            .Rows(12).Cells(0).Value = cald.QoutTot.ToString("0.0")
            .Rows(12).Cells(2).Value = cald.QauxTot.ToString("0.0")
            .Rows(12).Cells(3).Value = cald.QlTot.ToString("0.0")
            .Rows(12).Cells(4).Value = cald.QinTot.ToString("0.0")
            ' Without Bservizio 2 the QHin total cell is not rewritten and stays in the hidden
            ' column.
            If cald.Bservizio = 2 Then
                .Rows(12).Cells(5).Value = cald.QHinTot.ToString("0.0")
            End If
            .Rows(12).Cells(6).Value = cald.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(7).Value = cald.QpRenTot.ToString("0.0")
            .Rows(12).Cells(8).Value = cald.QresTot.ToString("0.0")
        End With

        With grdThetaGn1
            For k = 1 To 12
                .Rows(k - 1).Cells(0).Value = cald.ThetaWavg(k).ToString("0.0")
                .Rows(k - 1).Cells(1).Value = cald.ThetaWr(k).ToString("0.0")
            Next
        End With

        lblEtaGn.Text = cald.Eta.ToString("0.000")
        bSalva = 0
    End Sub

    Private Sub TxtPhiProg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhiProg.KeyPress
        ' The typed character is replaced by whatever Reali returns for it, the same filter the
        ' other numeric boxes use.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtPhiProg_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhiProg.KeyUp
        ' KeyUp is used instead of TextChanged, so only user typing writes back here; the
        ' programmatic write in AggGen1 does not raise it and cannot loop.
        cald.PhiProg = Val(VirgPunto(txtPhiProg.Text))
        AggGen1()
    End Sub

    ''' <summary>
    ''' Checked means cald computes PhiProg: the box becomes read-only with the colLeto background
    ''' and AggGen1 refills it. Unchecked lets the user type the value.
    ''' </summary>
    Private Sub ChkCalcPhiProg_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCalcPhiProg.CheckedChanged
        If chkCalcPhiProg.Checked Then
            cald.BcalcPhiProg = 1
            txtPhiProg.ReadOnly = True
            txtPhiProg.BackColor = ZenvozoGraf.colLeto
        Else
            cald.BcalcPhiProg = 0
            txtPhiProg.ReadOnly = False
            txtPhiProg.BackColor = Color.White
        End If
        AggGen1()
    End Sub

    ''' <summary>
    ''' Loads section 2 controls from cald. The six values are captured first because assigning Text
    ''' and SelectedIndex below raises handlers such as TxtPhiPint_TextChanged and
    ''' CboGener2_SelectedIndexChanged that write to cald; the restore afterwards leaves cald
    ''' holding the values it had on entry.
    ''' </summary>
    Private Sub CaricaGen2()
        With cald
            Dim ETAPn As Double = .EtaPn
            Dim EtaPint As Double = .EtaPint
            Dim PhiLP0 As Double = .PhiLP0
            Dim WauxPn As Double = .WauxPn
            Dim WauxPint As Double = .WauxPint
            Dim WauxP0 As Double = .WauxP0
            txtPhiPn.Text = cald.PhiPn.ToString
            ' Setting this text raises TxtPhiPint_TextChanged when the text differs, which runs
            ' AggGen2 before the combos are set.
            txtPhiPint.Text = .PhiPint.ToString
            ' TipoGen is 1-based: TipoGen 2 selects index 1. A TipoGen above the item count leaves
            ' the combo as it was.
            If .TipoGen <= cboGener2.Items.Count Then cboGener2.SelectedIndex = .TipoGen - 1
            cboUbic2.SelectedIndex = .Bubic - 1
            .EtaPn = ETAPn
            .EtaPint = EtaPint
            .PhiLP0 = PhiLP0
            .WauxPn = WauxPn
            .WauxPint = WauxPint
            .WauxP0 = WauxP0
            ' Bservizio 0 hides the ACS temperature group. Bservizio 1 shows the group without the
            ' priority panel. Any other value shows both and picks the radio button from
            ' BpriorAcs.
            If .Bservizio = 0 Then
                GrpThetaAcs.Visible = False
            Else
                GrpThetaAcs.Visible = True
                txtThetaAcs.Text = cald.ThetaAcs.ToString
                If .Bservizio = 1 Then
                    PnlPriorAcs.Visible = False
                Else
                    PnlPriorAcs.Visible = True
                    If .BpriorAcs = 1 Then
                        RbtPriorAcs1.Checked = True
                    Else
                        RbtPriorAcs0.Checked = True
                    End If
                End If
            End If
        End With
        ' The text boxes are written only after the restore, so they show the captured values
        ' rather than anything the handlers produced.
        ScriviPnPintP0()
        AggGen2()
    End Sub

    ''' <summary>
    ''' Writing these boxes does not feed back into cald, because their handlers listen to KeyUp,
    ''' which programmatic text changes do not raise.
    ''' </summary>
    Private Sub ScriviPnPintP0()
        With cald
            txtEtaGnPn.Text = .EtaPn.ToString("0.0")
            txtEtaGnPint.Text = .EtaPint.ToString("0.0")
            txtPhiGnLP0.Text = .PhiLP0.ToString("0.0")
            txtWauxPn.Text = .WauxPn.ToString("0.0")
            txtWauxPint.Text = .WauxPint.ToString("0.0")
            txtWauxP0.Text = .WauxP0.ToString("0.0")

        End With
    End Sub

    ''' <summary>
    ''' Same pattern for the Bm boxes; PhiPint is written unformatted, unlike the one-decimal Waux
    ''' values.
    ''' </summary>
    Private Sub ScriviPnPintP0bm()
        With cald
            txtPhiPintBm.Text = .PhiPint.ToString
            txtWauxPnBm.Text = .WauxPn.ToString("0.0")
            txtWauxPintBm.Text = .WauxPint.ToString("0.0")
            txtWauxP0Bm.Text = .WauxP0.ToString("0.0")
        End With
    End Sub

    ''' <summary>
    ''' Refreshes section 2. Temperatures come from ThetaWavg/ThetaWr when Bservizio is below 2 or
    ''' BpriorAcs is 1; only Bservizio 2 without priority uses the Hacs arrays.
    ''' </summary>
    Private Sub AggGen2()
        With grdThetaGn2
            If cald.Bservizio < 2 Or cald.BpriorAcs = 1 Then
                For k = 1 To 12
                    .Rows(k - 1).Cells(0).Value = cald.ThetaWavg(k).ToString("0.0")
                    .Rows(k - 1).Cells(1).Value = cald.ThetaWr(k).ToString("0.0")
                Next
            Else
                For k = 1 To 12
                    .Rows(k - 1).Cells(0).Value = cald.ThetaWavgHacs(k).ToString("0.0")
                    .Rows(k - 1).Cells(1).Value = cald.ThetaWrHacs(k).ToString("0.0")
                Next
            End If
        End With
        ' The monthly values of cald are read into grdQgn2 only after imp.CalcQin has run.
        imp.CalcQin()
        With grdQgn2
            For k = 1 To 12
                .Rows(k - 1).Cells(0).Value = cald.Qout(k).ToString("0.0")
                .Rows(k - 1).Cells(1).Value = cald.FC(k).ToString("0.00")
                .Rows(k - 1).Cells(2).Value = cald.FC(k).ToString("0.00")
                .Rows(k - 1).Cells(3).Value = cald.PhiL(k).ToString("0.0")
                .Rows(k - 1).Cells(4).Value = cald.Ql(k).ToString("0.0")
                .Rows(k - 1).Cells(5).Value = cald.WauxPx(k).ToString("0.0")
                .Rows(k - 1).Cells(6).Value = cald.Qaux(k).ToString("0.0")
                .Rows(k - 1).Cells(7).Value = cald.QlRh(k).ToString("0.0")
                .Rows(k - 1).Cells(8).Value = cald.Qin(k).ToString("0.0")
                ' Cell 9 (QHin) is filled only for Bservizio 2. This routine never changes column
                ' visibility, so with other services the cell keeps whatever it held.
                If cald.Bservizio = 2 Then .Rows(k - 1).Cells(9).Value = cald.QHin(k).ToString("0.0")
                .Rows(k - 1).Cells(10).Value = cald.QpNren(k).ToString("0.0")
                .Rows(k - 1).Cells(11).Value = cald.Qres(k).ToString("0.0")
            Next
            ' The totals row fills only the summable columns; cells 1, 2, 3 and 5 (FC, PhiL,
            ' WauxPx) get no total.
            .Rows(12).Cells(0).Value = cald.QoutTot.ToString("0.0")
            .Rows(12).Cells(4).Value = cald.QlTot.ToString("0.0")
            .Rows(12).Cells(6).Value = cald.QauxTot.ToString("0.0")
            .Rows(12).Cells(7).Value = cald.QlRhTot.ToString("0.0")
            .Rows(12).Cells(8).Value = cald.QinTot.ToString("0.0")
            If cald.Bservizio = 2 Then .Rows(12).Cells(9).Value = cald.QHinTot.ToString("0.0")
            .Rows(12).Cells(10).Value = cald.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(11).Value = cald.QresTot.ToString("0.0")
        End With
        lblEtaGn.Text = cald.Eta.ToString("0.000")
        bSalva = 0
    End Sub

    Private Sub Txt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEtaGnPint.KeyPress, txtEtaGnPn.KeyPress, txtPhiGnLP0.KeyPress, txtPhiPint.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' TextChanged also fires on programmatic changes, so the load in CaricaGen2 updates
    ''' cald.PhiPint and refreshes too.
    ''' </summary>
    Private Sub TxtPhiPint_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhiPint.TextChanged
        cald.PhiPint = Val(VirgPunto(txtPhiPint.Text))
        AggGen2()
    End Sub

    Private Sub TxtWaux_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWauxP0.KeyPress, txtWauxPint.KeyPress, txtWauxPn.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Selection -1 only blanks the efficiency label and leaves cald untouched. Otherwise TipoGen
    ''' is the 1-based position, and the Pn/Pint/P0 boxes are rewritten from cald before the grids
    ''' refresh.
    ''' </summary>
    Private Sub CboGener2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboGener2.SelectedIndexChanged
        If cboGener2.SelectedIndex < 0 Then
            lblEtaGn.Text = ""
        Else
            cald.TipoGen = cboGener2.SelectedIndex + 1
            ScriviPnPintP0()
            AggGen2()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves three boxes, and the Tag picks the field: 100 for EtaPn, 50 for EtaPint,
    ''' 0 for PhiLP0. Another number writes nothing but still refreshes, and a non-numeric Tag
    ''' string makes CInt throw.
    ''' </summary>
    Private Sub TxtEta_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhiGnLP0.KeyUp, txtEtaGnPint.KeyUp, txtEtaGnPn.KeyUp
        With CType(sender, TextBox)
            Select Case CInt(.Tag)
                Case 50 : cald.EtaPint = Val(VirgPunto(.Text))
                Case 0 : cald.PhiLP0 = Val(VirgPunto(.Text))
                Case 100 : cald.EtaPn = Val(VirgPunto(.Text))
            End Select
        End With
        AggGen2()
    End Sub

    ''' <summary>
    ''' Same Tag scheme for the auxiliary power boxes: 100 goes to WauxPn, 50 to WauxPint, 0 to
    ''' WauxP0.
    ''' </summary>
    Private Sub TxtWaux_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWauxP0.KeyUp, txtWauxPint.KeyUp, txtWauxPn.KeyUp
        With CType(sender, TextBox)
            Select Case CInt(.Tag)
                Case 50 : cald.WauxPint = Val(VirgPunto(.Text))
                Case 0 : cald.WauxP0 = Val(VirgPunto(.Text))
                Case 100 : cald.WauxPn = Val(VirgPunto(.Text))
            End Select
        End With
        AggGen2()
    End Sub

    ''' <summary>
    ''' Refreshes section 3. Each grid is skipped while it has at most one row. Here the Hacs
    ''' temperatures are chosen by Bservizio = 2 alone, without the priority test AggGen2 uses.
    ''' </summary>
    Private Sub AggGen3()
        With grdThetaGn3
            If .Rows.Count > 1 Then
                For k = 1 To 12

                    If cald.Bservizio = 2 Then
                        .Rows(k - 1).Cells(0).Value = cald.ThetaWavgHacs(k).ToString("0.0")
                        .Rows(k - 1).Cells(1).Value = cald.ThetaWrHacs(k).ToString("0.0")
                    Else
                        .Rows(k - 1).Cells(0).Value = cald.ThetaWavg(k).ToString("0.0")
                        .Rows(k - 1).Cells(1).Value = cald.ThetaWr(k).ToString("0.0")
                    End If
                Next

            End If
        End With
        cald.CalcQin()
        ' Shows the iteration count IterTot left by the CalcQin call just made.
        lblConv.Text = "Convergenza in " & cald.IterTot & " iterazioni."
        lblEtaGn.Text = cald.Eta.ToString("0.000")
        With grdQgn3
            If .Rows.Count > 1 Then
                ' Column visibility follows the options: colPhiAvg with Bmult = 1, colR with Bcond
                ' = 1, colRavg only when both are 1, and colN with Bmod = 1.
                If cald.Bmult = 1 Then
                    .Columns("colPhiAvg").Visible = True
                Else
                    .Columns("colPhiAvg").Visible = False
                End If
                If cald.Bcond = 1 Then
                    .Columns("colR").Visible = True
                Else
                    .Columns("colR").Visible = False
                End If
                If cald.Bcond = 1 And cald.Bmult = 1 Then
                    .Columns("colRavg").Visible = True
                Else
                    .Columns("colRavg").Visible = False
                End If
                If cald.Bmod = 1 Then
                    .Columns("colN").Visible = True
                Else
                    .Columns("colN").Visible = False
                End If
                'Arrivato a questo punto cald è completa
                txtPhiPn.ForeColor = Color.Black
                ttpDim.Active = False
                For k = 1 To 12
                    .Rows(k - 1).Cells(0).Value = cald.Qout(k).ToString("0.0")
                    .Rows(k - 1).Cells(1).Value = cald.PchOn(k).ToString("0.0")
                    .Rows(k - 1).Cells(2).Value = cald.PchOff(k).ToString("0.0")
                    .Rows(k - 1).Cells(3).Value = cald.PgnEnv(k).ToString("0.0")
                    .Rows(k - 1).Cells(4).Value = cald.FC(k).ToString("0.00")
                    .Rows(k - 1).Cells(4).Style.ForeColor = Color.Black
                    If cald.FC(1) < 0.1 Then
                        .Rows(k - 1).Cells(4).Style.ForeColor = Color.Red
                        txtPhiPn.ForeColor = Color.Red
                        ttpDim.Active = True
                    End If
                    ' With Bmult = 1, FC above 1 is not flagged. Instead a month is flagged when
                    ' PhiCnAvg exceeds PhiPn: PhiCnAvg 25.3 against PhiPn 24.0 turns cell 6 and
                    ' txtPhiPn red and enables the tooltip.
                    If cald.Bmult = 0 AndAlso cald.FC(k) > 1D Then
                        .Rows(k - 1).Cells(4).Style.ForeColor = Color.Red
                        txtPhiPn.ForeColor = Color.Red
                        ttpDim.Active = True
                    End If
                    .Rows(k - 1).Cells(5).Value = cald.Nmod(k).ToString("0")
                    .Rows(k - 1).Cells(6).Value = cald.PhiCnAvg(k).ToString("0.0")
                    .Rows(k - 1).Cells(6).Style.ForeColor = Color.Black
                    If cald.Bmult = 1 AndAlso cald.PhiCnAvg(k) > cald.PhiPn Then
                        .Rows(k - 1).Cells(6).Style.ForeColor = Color.Red
                        txtPhiPn.ForeColor = Color.Red
                        ttpDim.Active = True
                    End If

                    .Rows(k - 1).Cells(7).Value = cald.R(k).ToString("0.0")
                    .Rows(k - 1).Cells(8).Value = cald.Ravg(k).ToString("0.0")
                    .Rows(k - 1).Cells(9).Value = cald.Qbr(k).ToString("0.0")
                    .Rows(k - 1).Cells(10).Value = cald.Qaf(k).ToString("0.0")
                    .Rows(k - 1).Cells(11).Value = cald.Ql(k).ToString("0.0")
                    .Rows(k - 1).Cells(12).Value = cald.Qin(k).ToString("0.0")
                    If cald.Bservizio = 2 Then
                        .Columns(13).Visible = True
                        .Rows(k - 1).Cells(13).Value = cald.QHin(k).ToString("0.0")
                    Else
                        .Columns(13).Visible = False
                    End If
                    .Rows(k - 1).Cells(14).Value = cald.QpNren(k).ToString("0.0")
                    .Rows(k - 1).Cells(15).Value = cald.Qres(k).ToString("0.0")
                Next
                ' Only cells 0 and 11 to 15 get yearly totals; cells 1 to 10 have none.
                .Rows(12).Cells(0).Value = cald.QoutTot.ToString("0.0")
                .Rows(12).Cells(11).Value = cald.QlTot.ToString("0.0")
                .Rows(12).Cells(12).Value = cald.QinTot.ToString("0.0")
                If cald.Bservizio = 2 Then .Rows(12).Cells(13).Value = cald.QHinTot.ToString("0.0")
                .Rows(12).Cells(14).Value = cald.QpNrenTot.ToString("0.0")
                .Rows(12).Cells(15).Value = cald.QresTot.ToString("0.0")
            End If
        End With
        lblEtaGn.Text = cald.Eta.ToString("0.000")
        bSalva = 0
    End Sub

    ''' <summary>
    ''' Loads section 3 controls from cald. Values that the control assignments below can overwrite
    ''' through change handlers are copied to locals first and written back into cald afterwards.
    ''' Mult keeps Bmult as read on entry, so later branches follow the loaded setting even if a
    ''' handler changes cald.Bmult meanwhile.
    ''' </summary>
    Private Sub CaricaGen3()
        Dim Pchon As Double
        Dim Pchoff As Double
        Dim Pgnenv As Double
        Dim KgnEnv As Double
        Dim Wbr As Double
        Dim Waf As Double
        Dim PhiCnMin As Double
        Dim PchonMin As Double
        Dim WbrMin As Double
        Dim Mult As Byte
        With cald
            Pchon = .P1chOn
            Pchoff = .P1chOff
            Pgnenv = .P1gnEnv
            KgnEnv = .KgnEnv
            Wbr = .Wbr
            Waf = .Waf
            PhiCnMin = .PhiCnMin
            PchonMin = .P1chOnMin
            WbrMin = .WbrMin
            Mult = .Bmult
            txtPhiPn.Text = .PhiPn.ToString
            ' These locals hold the codes cald had before the generator combo is set, and those
            ' are the values used below.
            Dim Tipoaria As Integer = .TipoAria
            Dim tipocam As Integer = .TipoCam
            ' Unlike CaricaGen2, a TipoGen beyond the list clears the selection with -1 instead of
            ' leaving it as is.
            If .TipoGen <= cboGener3.Items.Count Then cboGener3.SelectedIndex = .TipoGen - 1 Else cboGener3.SelectedIndex = -1
            ' The air combo applies only to TipoGen 3. The chimney combo is set for types 1 and 3
            ' and uses TipoCam directly as a zero-based index, and is skipped when TipoCam is not
            ' below the item count.
            If .TipoGen = 3 Then
                cboAria.SelectedIndex = Tipoaria - 1
            End If
            If (.TipoGen = 1 Or .TipoGen = 3) AndAlso tipocam < cboCamino.Items.Count Then cboCamino.SelectedIndex = tipocam

            ' cboUbic3, cboMgn and cboIsol take their cald codes minus 1; no range check is made,
            ' so a code of 0 clears the selection.
            cboUbic3.SelectedIndex = .Bubic - 1
            cboMgn.SelectedIndex = .IndMgn - 1
            If .BcircPerm = 1 Then chkCirc.Checked = True Else chkCirc.Checked = False
            cboIsol.SelectedIndex = .IndIsol - 1
            ' With Bcond = 1, dth is read before the rbtEtaPn radio is set and written to the box
            ' afterwards, so the box shows the loaded value. The minimum fields are filled only
            ' when Mult is 1, with the same ordering.
            If .Bcond = 1 Then
                chkCond.Checked = True
                txtHUMair.Text = .HUMair.ToString
                txtHUMfl.Text = .HUMfl.ToString
                Dim dth As Double = .DeltaThetaWfl
                If .BetaPn = 1 Then rbtEtaPn1.Checked = True Else rbtEtaPn0.Checked = True
                txtDeltaWfl.Text = dth.ToString
                txtO2flDry.Text = .O2flDry.ToString
                If Mult = 1 Then
                    Dim dthmin As Double = .DeltaThetaWflmin
                    If .BetaPmin = 1 Then rbtEtaPmin1.Checked = True Else rbtEtaPmin0.Checked = True
                    txtDeltaWflMin.Text = dthmin.ToString
                    Dim o2min As Double = .O2flDryMin
                    If .BmodGas = 1 Then rbtModGas.Checked = True Else rbtModAria.Checked = True
                    txtO2flDryMin.Text = o2min.ToString
                End If
            Else
                chkCond.Checked = False
            End If
            ' Restored after every check box, radio and combo assignment above, then echoed to the
            ' text boxes.
            .P1chOn = Pchon
            .P1chOff = Pchoff
            .P1gnEnv = Pgnenv
            .KgnEnv = KgnEnv
            .Wbr = Wbr
            .Waf = Waf
            txtP1chOn.Text = .P1chOn.ToString
            txtP1chOff.Text = .P1chOff.ToString
            txtP1gnEnv.Text = .P1gnEnv.ToString("0.00")
            lblKgnEnv.Text = .KgnEnv.ToString
            txtWaf.Text = .Waf.ToString("0.00")
            txtWbr.Text = .Wbr.ToString("0.00")
            If .Bmod = 1 Then
                chkModul.Checked = True
                txtNt.Text = .Nt.ToString
                txtPhiMaxMod.Text = .PhiMaxMod.ToString
                txtPhiMinMod.Text = .PhiMinMod.ToString
                ' TipoMod values other than 1, 2 or 3 leave the radio buttons as they were.
                Select Case .TipoMod
                    Case 1 : rbtTipoMod1.Checked = True
                    Case 2 : rbtTipoMod2.Checked = True
                    Case 3 : rbtTipoMod3.Checked = True
                End Select
            End If
            If Mult = 1 Then
                chkMult.Checked = True
                If .Brisc = 1 Then chkWbrMin.Checked = True Else chkWbrMin.Checked = False
                ' The minimum values are restored after chkMult and chkWbrMin are set, for the
                ' same reason as the restore above.
                .PhiCnMin = PhiCnMin
                .P1chOnMin = PchonMin
                .WbrMin = WbrMin
                txtPhiCnMin.Text = .PhiCnMin.ToString
                txtP1chOnMin.Text = .P1chOnMin.ToString
                txtWbrMin.Text = .WbrMin.ToString("0.00")
            Else
                chkMult.Checked = False
            End If
            ' The ACS temperature group is hidden only for Bservizio 0.
            If .Bservizio = 0 Then
                GrpThetaAcs3.Visible = False
            Else
                GrpThetaAcs3.Visible = True
                TxtThetaAcs3.Text = cald.ThetaAcs.ToString
            End If
        End With
        ' The final refresh recomputes with the restored values and fills both section 3 grids.
        AggGen3()
    End Sub
#End Region
End Class
