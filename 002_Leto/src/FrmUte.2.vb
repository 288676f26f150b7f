Imports torvemex.base
Partial Public Class FrmUte
    Inherits System.Windows.Forms.Form

    Private Sub CaricaPhiHu()
        Dim cC As ClsCarico
        ' indZona is 1-based and CarichiZo is 0-based, so zone 1 is element 0.
        cC = Prog.Edif.CarichiZo(indZona - 1)
        If cC.TipoCalcPhiHu = 2 Then
            RbtPhiHuDTsb.Checked = True
            ' DeltaTsb maps to SelectedIndex minus one, so 3 selects index 2.
            CboDTsb.SelectedIndex = CInt(cC.DeltaTsb) - 1
        Else
            RbtPhiHuTdu.Checked = True
            CboTdu.SelectedIndex = cC.IndTdu - 1
        End If
        ' Any Nsb other than 0.5 shows index 0, which CboNsb_SelectedIndexChanged stores back as
        ' 0.1.
        If cC.Nsb = 0.5 Then
            CboNsb.SelectedIndex = 1
        Else
            CboNsb.SelectedIndex = 0
        End If
        Select Case cC.Thu
            Case 0.5 : CboThu.SelectedIndex = 0
            ' Thu values between 1 and 4 are rounded by CInt to an index. Values matching no case
            ' leave the selection unchanged.
            Case 1 To 4 : CboThu.SelectedIndex = CInt(cC.Thu)
            Case 6 : CboThu.SelectedIndex = 4
            Case 12 : CboThu.SelectedIndex = 5
        End Select
        cC.CalcCarico()
        LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
    End Sub

    ''' <summary>
    ''' Gestione del tipo di calcolo di Phi Hu
    ''' </summary>
    Private Sub RbtPhiHuTdu_CheckedChanged(sender As Object, e As EventArgs)
        Dim rBtn As RadioButton
        rBtn = CType(sender, RadioButton)
        ' CheckedChanged fires on both the unchecked and the checked button; only the checked one
        ' applies.
        If rBtn.Checked AndAlso indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            ' A Tag of 2 selects the DeltaTsb method; any other value selects Tdu.
            cC.TipoCalcPhiHu = CByte(rBtn.Tag)
            CboTdu.Visible = False : CboDTsb.Visible = False : PnlDTsb.Visible = False
            ' In a single-line If, the Else part runs both statements after the colon. PnlDTsb is
            ' therefore shown only with CboTdu, never with CboDTsb.
            If cC.TipoCalcPhiHu = 2 Then CboDTsb.Visible = True Else CboTdu.Visible = True : PnlDTsb.Visible = True
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub CboTdu_SelectedIndexChanged(sender As Object, e As EventArgs)
        If indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            cC.IndTdu = CboTdu.SelectedIndex + 1
            ' The label is refreshed after IndTdu is stored.
            LblDTsb.Text = cC.DeltaTsb.ToString("0.0")
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub CboDTsb_SelectedIndexChanged(sender As Object, e As EventArgs)
        If indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            cC.DeltaTsb = CboDTsb.SelectedIndex + 1
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub CboThu_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' A cleared combo has SelectedIndex -1 and no SelectedItem, so it is skipped.
        If CboThu.SelectedIndex >= 0 AndAlso indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            cC.Thu = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(CboThu.SelectedItem.ToString))
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub CboNsb_SelectedIndexChanged(sender As Object, e As EventArgs)
        If CboNsb.SelectedIndex >= 0 AndAlso indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            cC.Nsb = If(CboNsb.SelectedIndex = 1, 0.5, 0.1)
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub TxtApporti_TextChanged(sender As Object, e As EventArgs)
        ' PhiGain is stored without CalcCarico, so LblPhiSpec is not refreshed until another
        ' setting changes.
        If indZona <> 0 Then Prog.Edif.CarichiZo(indZona - 1).PhiGain = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtApporti.Text))
    End Sub

    Private Sub TabCarico_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub LblPhiSpec_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ChkSemplTerr_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtVolN_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtVolN_KeyDown(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub grdQsens_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub RbtVisualMesi_CheckedChanged(sender As Object, e As EventArgs)
        Dim rBtn As RadioButton
        rBtn = CType(sender, RadioButton)
        If rBtn.Checked Then
            bMese = CByte(rBtn.Tag)
            AggQint()
        End If
    End Sub

End Class
