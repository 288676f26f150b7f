' Provides an MDI child form for editing the emission and regulation settings of one zone
' (indZona) within one system (indImp) of Prog.edif.impRaffr. Both indexes are 1-based and
' converted with "- 1" when indexing the arrays. On every activation the form recalculates,
' fetches reg, emi and circErog, and fills the controls through CaricaEmiss, then CaricaReg, then
' AggErog. After that, each control handler writes its value into emi or reg and calls AggErog.
' AggErog reruns the edifice calculations and refills the two monthly grids.
Imports torvemex.base

Public Class FrmImpRaffrErog
    Public indImp As Integer
    Public indZona As Integer
    ''' <summary>
    ''' reg and emi are assigned only in the Activated handler, so every handler below relies on
    ''' activation having run first.
    ''' </summary>
    Dim reg As ClsRegolazione
    Dim emi As ClsEmissione
    Dim circErog As New ClsCircuito(0)

    Public Sub New()
        InitializeComponent()
        Prog.ColForm(Me)
        MdiParent = FrmMainLeto
        Size = FrmMainLeto.Size
        ' Prepares the two monthly grids that AggErog fills by row index.
        MesiGrd(grdThetaWemiss, 0)
        MesiGrd(grdQe, 1)
    End Sub

    Private Sub CboVent_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboVent.SelectedIndexChanged
        ' Combo positions are 0-based and IndAux is 1-based, so SelectedIndex 2 gives IndAux 3; -1
        ' means no selection and is ignored.
        Dim Cbo As ComboBox = CType(sender, ComboBox)
        If Cbo.SelectedIndex >= 0 Then
            emi.IndAux = Cbo.SelectedIndex + 1
            ' Assigning the text fires TxtWaux_TextChanged, which parses it back into emi.Waux and
            ' calls AggErog.
            TxtWauxE.Text = emi.Waux.ToString
        End If
    End Sub


    Private Sub CaricaReg()
        ' Setting SelectedIndex fires the combo handlers, which write the same 1-based value back
        ' to reg and recompute.
        CboCar.SelectedIndex = reg.CarReg - 1
        CboReg.SelectedIndex = reg.IDreg - 1

        ' Each assignment fires its TextChanged handler, which parses the text back into emi, so
        ' the stored values pass through VirgPunto and Val on load.
        TxtThetaFdes.Text = emi.ThetaWFdes.ToString
        TxtThetaRdes.Text = emi.ThetaWRdes.ToString
        TxtN.Text = emi.N.ToString

        ' Captures PhiPn after the temperatures and N have been written back, then assigns it to
        ' emi again before displaying it with two decimals.
        Dim PhiPn As Double = emi.PhiPn
        TxtPhiEdes.Text = ""
        emi.PhiPn = PhiPn
        TxtPhiEdes.Text = emi.PhiPn.ToString("0.00")

        If emi.BcalcPhiPn = 1 Then
            ChkCalc.Checked = True
            PnlB.Visible = True
        Else
            ChkCalc.Checked = False
            PnlB.Visible = False
        End If
        TxtB.Text = emi.B.ToString

        If emi.BvCost = 1 Then
            RbtVcost.Checked = True
            TxtVdesDistr.Text = emi.Vdes.ToString
        Else
            RbtVvar.Checked = True
        End If
        If emi.BtfCost = 1 Then
            RbtTfCost.Checked = True
        Else
            RbtTfVar.Checked = True
        End If

        If emi.BonOff = 1 Then
            ChkBonOff.Checked = True
        Else
            ChkBonOff.Checked = False
        End If

        If emi.Bvalv = 1 Then
            ChkBvalv.Checked = True
        Else
            ChkBvalv.Checked = False
        End If
    End Sub

    Private Sub CaricaEmiss()
        Dim s As String = emi.Waux.ToString
        CboEmiss.SelectedIndex = emi.IDcat - 1
        CboVent.SelectedIndex = emi.IndAux - 1

        TxtWauxE.Text = s
        If emi.Bfunz = 1 Then
            ChkFunzEmiss.Checked = True
        Else
            ChkFunzEmiss.Checked = False
        End If

        AggErog()
    End Sub

    Private Sub AggErog()
        ' Recomputes system and zone distribution results before any figure is read for display.
        Prog.edif.CalcQcr(indImp)
        Prog.edif.CalcThetaDistrUteC(indZona)
        LblEtaE.Text = emi.Eta.ToString("0.000")
        lblEtaRg.Text = reg.Eta.ToString("0.000")

        With grdQe
            If .Rows.Count >= 1 Then
                Dim i As Integer
                ' Rows 0 to 11 hold months 1 to 12 because the emi and reg monthly values are
                ' indexed from 1, so month i goes to row i - 1. Row 12 holds the yearly totals.
                For i = 1 To 12
                    .Rows(i - 1).Cells(0).Value = emi.GiorniAtt(i).ToString
                    .Rows(i - 1).Cells(1).Value = (emi.Qout(i)).ToString("0.0")
                    .Rows(i - 1).Cells(2).Value = (emi.Ql(i)).ToString("0.0")
                    .Rows(i - 1).Cells(3).Value = (emi.Qaux(i)).ToString("0.0")
                    .Rows(i - 1).Cells(4).Value = (reg.Ql(i)).ToString("0.0")
                    .Rows(i - 1).Cells(5).Value = (reg.Qin(i)).ToString("0.0")
                Next

                .Rows(12).Cells(0).Value = emi.GiorniAttTot.ToString
                .Rows(12).Cells(1).Value = (emi.QoutTot).ToString("0.0")
                .Rows(12).Cells(2).Value = (emi.QlTot).ToString("0.0")
                .Rows(12).Cells(3).Value = (emi.QauxTot).ToString("0.0")
                .Rows(12).Cells(4).Value = (reg.QlTot).ToString("0.0")
                .Rows(12).Cells(5).Value = (reg.QinTot).ToString("0.0")

            End If
        End With

        With grdThetaWemiss
            If .Rows.Count >= 1 Then
                ' Shows the monthly values with two decimals, using the same 1-based month to row
                ' mapping as grdQe but with no totals row.
                For i = 1 To 12
                    .Rows(i - 1).Cells(0).Value = emi.FC(i).ToString("0.00")
                    .Rows(i - 1).Cells(1).Value = emi(i).ToString("0.00")
                    .Rows(i - 1).Cells(2).Value = (emi.ThetaWavg(i)).ToString("0.00")
                    .Rows(i - 1).Cells(3).Value = (emi.ThetaWf(i)).ToString("0.00")
                    .Rows(i - 1).Cells(4).Value = (emi.ThetaWr(i)).ToString("0.00")
                    .Rows(i - 1).Cells(5).Value = (emi.Vavg(i)).ToString("0.00")
                Next
            End If
        End With
    End Sub

    Private Sub CboReg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboReg.SelectedIndexChanged
        If CboReg.SelectedIndex >= 0 Then
            reg.IDreg = CboReg.SelectedIndex + 1
            AggErog()
        End If
    End Sub

    Private Sub CboCar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCar.SelectedIndexChanged
        If CboCar.SelectedIndex >= 0 Then
            reg.CarReg = CboCar.SelectedIndex + 1
            ' Updates the regulation efficiency label immediately, although AggErog writes it
            ' again.
            lblEtaRg.Text = reg.Eta.ToString("0.000")
            AggErog()
        End If
    End Sub

    Private Sub CboEmiss_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboEmiss.SelectedIndexChanged
        Dim Cbo As ComboBox = CType(sender, ComboBox)
        If Cbo.SelectedIndex >= 0 Then
            emi.IDcat = Cbo.SelectedIndex + 1
            pnlWvn.Visible = False
            ' Waux is cleared on every category change. It is re-derived only for IDcat 1 to 4,
            ' where the fan panel is shown and the current fan selection is reapplied. For
            ' example, IDcat 5 leaves the panel hidden and Waux at 0.
            emi.Waux = 0
            If emi.IDcat <= 4 Then
                pnlWvn.Visible = True
                CboVent.Visible = True
                ' Reusing the CboVent handler recomputes Waux from IndAux; it does nothing if
                ' CboVent has no selection.
                CboVent_SelectedIndexChanged(CboVent, Nothing)
            End If
            TxtN.Text = emi.N.ToString
            AggErog()
        End If
    End Sub

    Private Sub TxtWvn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtWauxE.KeyPress
        ' Every numeric text box filters typed characters through Reali.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtWaux_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtWauxE.TextChanged
        ' Val returns 0 for empty or non-numeric text, so clearing the box stores 0.
        emi.Waux = Val(VirgPunto(TxtWauxE.Text))
        AggErog()
    End Sub

    Private Sub TxtThetaFdes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtThetaFdes.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtThetaFdes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtThetaFdes.TextChanged
        emi.ThetaWFdes = Val(VirgPunto(TxtThetaFdes.Text))
        ' Refreshes the displayed PhiPn after the design flow temperature changes.
        TxtPhiEdes.Text = emi.PhiPn.ToString("0.00")
        AggErog()
    End Sub

    Private Sub TxtThetaRdes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtThetaRdes.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtThetaRdes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtThetaRdes.TextChanged
        emi.ThetaWRdes = Val(VirgPunto(TxtThetaRdes.Text))
        TxtPhiEdes.Text = emi.PhiPn.ToString("0.00")
        AggErog()
    End Sub

    Private Sub TxtPhiEdes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPhiEdes.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Uses KeyUp rather than TextChanged, so the many programmatic assignments to TxtPhiEdes.Text
    ''' never write into emi.PhiPn; only typing does.
    ''' </summary>
    Private Sub TxtPhiEdes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhiEdes.KeyUp
        emi.PhiPn = Val(VirgPunto(TxtPhiEdes.Text))
        AggErog()
    End Sub

    Private Sub ChkCalc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCalc.CheckedChanged
        ' When checked, PhiPn is shown read-only, B becomes editable, and BcalcPhiPn = 1.
        If ChkCalc.Checked Then
            emi.BcalcPhiPn = 1
            PnlB.Visible = True
            TxtPhiEdes.Text = emi.PhiPn.ToString("0.00")
            TxtPhiEdes.ReadOnly = True
        Else
            emi.BcalcPhiPn = 0
            PnlB.Visible = False
            TxtPhiEdes.ReadOnly = False
        End If
        AggErog()
    End Sub

    Private Sub TxtN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtN.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtN.TextChanged
        emi.N = Val(VirgPunto(TxtN.Text))
        ' Only in calculated mode is the displayed PhiPn refreshed after N changes.
        If emi.BcalcPhiPn = 1 Then TxtPhiEdes.Text = emi.PhiPn.ToString("0.00")
        AggErog()
    End Sub

    Private Sub TxtB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtB.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtB.TextChanged
        emi.B = Val(VirgPunto(TxtB.Text))
        AggErog()
    End Sub

    Private Sub ChkFunzEmiss_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkFunzEmiss.CheckedChanged
        If ChkFunzEmiss.Checked Then
            emi.Bfunz = 1
        Else
            emi.Bfunz = 0
        End If
        AggErog()
    End Sub

    Private Sub RbtV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtVvar.CheckedChanged, RbtVcost.CheckedChanged
        Dim Rbt As RadioButton = CType(sender, RadioButton)
        ' The handler fires for both the radio being unchecked and the one being checked; only the
        ' checked one acts, so AggErog runs once per switch. Tag holds the 0/1 flag.
        If Rbt.Checked Then
            emi.BvCost = Rbt.Tag
            ' ChkBonOff is visible only when both BvCost and BtfCost are 0. ChkBvalv additionally
            ' requires BonOff = 0. RbtTf_CheckedChanged applies the same rule from the other
            ' flag's side.
            If emi.BvCost = 1 Then
                PnlVdesDistr.Visible = True
                ChkBonOff.Visible = False
                ChkBvalv.Visible = False
            Else
                PnlVdesDistr.Visible = False
                If emi.BtfCost = 1 Then
                    ChkBonOff.Visible = False
                    ChkBvalv.Visible = False
                Else
                    ChkBonOff.Visible = True
                    If emi.BonOff = 1 Then
                        ChkBvalv.Visible = False
                    Else
                        ChkBvalv.Visible = True
                    End If
                End If

            End If
            AggErog()
        End If
    End Sub

    Private Sub RbtTf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtTfVar.CheckedChanged, RbtTfCost.CheckedChanged
        Dim Rbt As RadioButton = CType(sender, RadioButton)
        If Rbt.Checked Then
            ' BtfCost comes from the checked radio's Tag, and the visibility rule is then
            ' re-evaluated with the current BvCost.
            emi.BtfCost = Rbt.Tag
            If emi.BtfCost = 1 Then
                ChkBonOff.Visible = False
                ChkBvalv.Visible = False
            ElseIf emi.BvCost = 1 Then
                ChkBonOff.Visible = False
                ChkBvalv.Visible = False
            Else
                ChkBonOff.Visible = True
                If emi.BonOff = 1 Then
                    ChkBvalv.Visible = False
                Else
                    ChkBvalv.Visible = True
                End If
            End If
            AggErog()
        End If
    End Sub


    Private Sub TxtV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtVdesDistr.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtVdesDistr.TextChanged
        ' Vdes is editable only while PnlVdesDistr is visible, which is when BvCost = 1.
        emi.Vdes = Val(VirgPunto(TxtVdesDistr.Text))
        AggErog()
    End Sub

    Private Sub ChkBonOff_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBonOff.CheckedChanged
        If ChkBonOff.Checked Then
            emi.BonOff = 1
            ' Hiding ChkBvalv leaves emi.Bvalv at its last value.
            ChkBvalv.Visible = False
        Else
            emi.BonOff = 0
            ChkBvalv.Visible = True
        End If
        AggErog()
    End Sub

    Private Sub ChkBvalv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBvalv.CheckedChanged
        If ChkBvalv.Checked Then
            emi.Bvalv = 1
        Else
            emi.Bvalv = 0
        End If
        AggErog()
    End Sub

    Private Sub FrmImpRaffrErog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on each activation, so switching back to the form always recalculates and reloads.
        ' CalcQzona takes the 0-based zone index, while CalcQimpC takes indImp as is.
        Prog.edif.CalcQzona(indZona - 1)
        Prog.edif.CalcQimpC(indImp)

        reg = Prog.edif.impRaffr(indImp - 1).regol(indZona - 1)
        emi = Prog.edif.impRaffr(indImp - 1).emiss(indZona - 1)
        circErog = Prog.edif.impRaffr(indImp - 1).distrUtenza.circAcqua(indZona - 1)

        ' CaricaEmiss runs before CaricaReg, so the category and fan choices, which reset Waux and
        ' N, are applied before the design values are loaded.
        CaricaEmiss()
        CaricaReg()
        AggErog()
    End Sub

End Class
