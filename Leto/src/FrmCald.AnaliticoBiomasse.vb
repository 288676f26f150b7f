' Binds the generator editor's controls to the shared cald object: each handler writes a control's
' value into a cald property, re-displays any values cald derives from it, then calls a recompute
' routine. AggGen3 serves one calculation panel, AggGen1 the biomass panel and AggGen2 the
' remaining one, and txtPhiPn_TextChanged picks among them by cald.TipoCalc. Numeric boxes filter
' keystrokes through ZenvozoUtil.Reali or Interi and parse text with ZenvozoUtil.VirgPunto then
' Val. Every handler assigns before it reads back, so displayed derived values always reflect the
' new input. On Deactivate the form either keeps cald or puts caldV back into
' imp.generazione.generatori, then rebuilds the project tree.
Imports torvemex.base

Partial Public Class FrmCald
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the list position to a 1-based TipoGen, so index 0 becomes type 1. It shows only the
    ''' sub-combo that this type uses, pushes that combo's current choice into cald, refreshes the
    ''' dependent boxes and recomputes.
    ''' </summary>
    Public Sub CboGener3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGener3.SelectedIndexChanged

        ' A negative index means nothing is selected, for example while the list is being cleared
        ' or refilled. The efficiency label is blanked and TipoGen keeps its previous value.
        If cboGener3.SelectedIndex < 0 Then
            lblEtaGn.Text = ""
            Exit Sub
        End If

        cald.TipoGen = cboGener3.SelectedIndex + 1

        'caldaia gas atmosferica
        cboAria.Visible = False
        cboCamino.Visible = False

        With cald

            ' Both sub-combos were hidden just above, so moving from type 1 to type 3 cannot leave
            ' the chimney combo showing. Any type other than 1 or 3 leaves both combos hidden.
            Select Case .TipoGen
                Case 1
                    cboCamino.Visible = True
                    ' Calling the handler directly re-applies the combo's current index to
                    ' cald.TipoCam, which does not happen from changing TipoGen alone. The sender
                    ' and event arguments are only forwarded.
                    CboCamino_SelectedIndexChanged(sender, e)
                Case 3
                    cboAria.Visible = True
                    ' The air handler may in turn show cboCamino and re-apply its selection,
                    ' depending on the air index chosen.
                    CboAria_SelectedIndexChanged(sender, e)
            End Select

            ' These values are read only after TipoGen and the sub-combo types are set, so they
            ' show what cald returns for the new configuration.
            txtP1chOn.Text = .P1chOn.ToString
            txtP1chOff.Text = .P1chOff.ToString
            txtP1chOnMin.Text = .P1chOnMin.ToString
            lblKgnEnv.Text = .KgnEnv.ToString
        
            ' Formats to two decimals, so 1.5 is shown as "1.50".
            txtWaf.Text = .Waf.ToString("0.00")
            txtWbr.Text = .Wbr.ToString("0.00")

        End With

        ' Runs last so the recompute sees every property assigned above.
        AggGen3()

    End Sub

    ''' <summary>
    ''' Unlike TipoGen and TipoAria, TipoCam stores the index without adding 1, so the first entry
    ''' gives 0. P1chOff is re-displayed after the assignment so the box shows the value cald now
    ''' holds for the chosen chimney.
    ''' </summary>
    Public Sub CboCamino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCamino.SelectedIndexChanged
        If cboCamino.SelectedIndex >= 0 Then
            cald.TipoCam = cboCamino.SelectedIndex
            txtP1chOff.Text = cald.P1chOff.ToString
            AggGen3()
        End If
    End Sub

    ''' <summary>
    ''' TipoAria is 1-based. Index 0, which is TipoAria 1, hides the chimney combo, and any other
    ''' index shows it and re-applies its selection. TipoAria is assigned first, so P1chOff reflects
    ''' both choices when it is read.
    ''' </summary>
    Public Sub CboAria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAria.SelectedIndexChanged
        If cboAria.SelectedIndex >= 0 Then
            cald.TipoAria = cboAria.SelectedIndex + 1
            If cboAria.SelectedIndex = 0 Then
                cboCamino.Visible = False
            Else
                cboCamino.Visible = True
                CboCamino_SelectedIndexChanged(sender, e)
            End If
            txtP1chOff.Text = cald.P1chOff.ToString
            AggGen3()
        End If
    End Sub

    Private Sub TxtP1chOn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtP1chOn.KeyPress
        ' Each numeric box filters keystrokes through ZenvozoUtil.Reali and reads its value on KeyUp.
        ' Because KeyUp fires only on typing, assigning Text in code never writes the value back.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    ''' <summary>
    ''' The value is parsed again on every released key, so each keystroke triggers a full AggGen3
    ''' recompute.
    ''' </summary>
    Private Sub TxtP1chOn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtP1chOn.KeyUp
        cald.P1chOn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtP1chOn.Text))
        AggGen3()
    End Sub

    ''' <summary>
    ''' IndMgn is 1-based: the first entry stores 1.
    ''' </summary>
    Public Sub CboMgn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMgn.SelectedIndexChanged
        If cboMgn.SelectedIndex >= 0 Then
            cald.IndMgn = cboMgn.SelectedIndex + 1
            AggGen3()
        End If
    End Sub

    ''' <summary>
    ''' The checkbox is stored as a 1/0 flag rather than a Boolean, the same pattern used by Bmult,
    ''' Brisc, Bcond and Bmod below.
    ''' </summary>
    Public Sub ChkCirc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCirc.CheckedChanged
        If chkCirc.Checked Then
            cald.BcircPerm = 1
        Else
            cald.BcircPerm = 0
        End If
        AggGen3()
    End Sub

    ''' <summary>
    ''' IndIsol is 1-based. P1gnEnv is read back after the assignment, so the box shows the value
    ''' for the chosen insulation, formatted to two decimals.
    ''' </summary>
    Public Sub CboIsol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIsol.SelectedIndexChanged
        If cboIsol.SelectedIndex >= 0 Then
            cald.IndIsol = cboIsol.SelectedIndex + 1
            txtP1gnEnv.Text = cald.P1gnEnv.ToString("0.00")
            AggGen3()
        End If
    End Sub

    Private Sub TxtP1chOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtP1chOff.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtP1gnEnv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtP1gnEnv.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtWbr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWbr.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtWbr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWbr.KeyUp
        cald.Wbr = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWbr.Text))
        AggGen3()
    End Sub
    Private Sub TxtWaf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWaf.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtP1chOff_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtP1chOff.KeyUp
        cald.P1chOff = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtP1chOff.Text))
        AggGen3()
    End Sub
    Private Sub TxtP1gnEnv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtP1gnEnv.KeyUp
        cald.P1gnEnv = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtP1gnEnv.Text))
        AggGen3()
    End Sub
    Private Sub TxtWaf_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWaf.KeyUp
        cald.Waf = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWaf.Text))
        AggGen3()
    End Sub
    ''' <summary>
    ''' Bmult, grpMult and pnlMultCond are always switched together, so the two panels can never
    ''' disagree with the flag.
    ''' </summary>
    Public Sub ChkMult_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMult.CheckedChanged
        If chkMult.Checked Then
            grpMult.Visible = True
            cald.Bmult = 1
            pnlMultCond.Visible = True
        Else
            grpMult.Visible = False
            cald.Bmult = 0
            pnlMultCond.Visible = False
        End If
        AggGen3()
    End Sub

    Private Sub TxtPhiCnMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhiCnMin.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    ''' <summary>
    ''' WbrMin is re-displayed after PhiCnMin changes and before the recompute. The box is a KeyUp
    ''' box, so writing its text does not store a value back into cald.
    ''' </summary>
    Private Sub TxtPhiCnMin_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhiCnMin.KeyUp
        cald.PhiCnMin = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiCnMin.Text))
        txtWbrMin.Text = cald.WbrMin.ToString("0.00")
        AggGen3()
    End Sub
    Private Sub TxtP1chOnMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtP1chOnMin.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtP1chOnMin_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtP1chOnMin.KeyUp
        cald.P1chOnMin = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtP1chOnMin.Text))
        AggGen3()
    End Sub
    Private Sub TxtWbrMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWbrMin.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtWbrMin_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWbrMin.KeyUp
        cald.WbrMin = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWbrMin.Text))
        AggGen3()
    End Sub
    ''' <summary>
    ''' Here WbrMin is shown with the default ToString, not the "0.00" format used in
    ''' TxtPhiCnMin_KeyUp, so the number of decimals shown depends on which handler wrote the box
    ''' last.
    ''' </summary>
    Public Sub ChkWbrMin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWbrMin.CheckedChanged
        If chkWbrMin.Checked Then
            cald.Brisc = 1
        Else
            cald.Brisc = 0
        End If
        txtWbrMin.Text = cald.WbrMin.ToString
        AggGen3()
    End Sub
    ''' <summary>
    ''' Bcond drives both the flag and grpCond's visibility. P1chOnMin is re-read because its
    ''' displayed value is refreshed whenever the condensing option changes.
    ''' </summary>
    Public Sub ChkCond_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCond.CheckedChanged
        If chkCond.Checked Then
            cald.Bcond = 1
            grpCond.Visible = True
        Else
            cald.Bcond = 0
            grpCond.Visible = False
        End If
        txtP1chOnMin.Text = cald.P1chOnMin.ToString
        AggGen3()
    End Sub
    Private Sub TxtHUMair_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHUMair.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Unlike the KeyUp boxes, this box and the ones below handle TextChanged. Assigning their Text
    ''' from code therefore also parses the value into cald and runs AggGen3, as long as the text
    ''' actually changes.
    ''' </summary>
    Private Sub TxtHUMair_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHUMair.TextChanged
        cald.HUMair = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtHUMair.Text))
        AggGen3()
    End Sub
    Private Sub TxtHUMfl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHUMfl.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtHUMfl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHUMfl.TextChanged
        cald.HUMfl = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtHUMfl.Text))
        AggGen3()
    End Sub
    Private Sub TxtDeltaWfl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeltaWfl.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtDeltaWfl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeltaWfl.TextChanged
        cald.DeltaThetaWfl = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtDeltaWfl.Text))
        AggGen3()
    End Sub
    Private Sub TxtO2flDry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtO2flDry.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtO2flDry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtO2flDry.TextChanged
        cald.O2flDry = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtO2flDry.Text))
        AggGen3()
    End Sub
    ''' <summary>
    ''' Both radio buttons raise this event on a switch, once for the one being unchecked and once
    ''' for the one being checked. Only the checked one writes BmodGas, taken from its Tag.
    ''' </summary>
    Private Sub RbtMod_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtModAria.CheckedChanged, rbtModGas.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If rbt.Checked = True Then
            cald.BmodGas = CByte(rbt.Tag)
            ' There is no direct recompute here. Writing txtO2flDryMin.Text fires its TextChanged
            ' handler, which stores the value back into O2flDryMin and calls AggGen3 whenever the
            ' displayed text differs.
            txtO2flDryMin.Text = cald.O2flDryMin.ToString
        End If
    End Sub
    Private Sub TxtDeltaWflMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeltaWflMin.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtDeltaWflMin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeltaWflMin.TextChanged
        cald.DeltaThetaWflmin = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtDeltaWflMin.Text))
        AggGen3()
    End Sub
    Private Sub TxtO2flDryMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtO2flDryMin.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtO2flDryMin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtO2flDryMin.TextChanged
        cald.O2flDryMin = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtO2flDryMin.Text))
        AggGen3()
    End Sub

    ''' <summary>
    ''' Four buttons share this handler and are told apart by their Tag. Tags above 9 belong to the
    ''' minimum-power pair and are stored minus 10, so Tag 11 gives BetaPmin 1. Tags of 9 or less go
    ''' to BetaPn unchanged.
    ''' </summary>
    Private Sub RbtEtaPn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtEtaPn0.CheckedChanged, rbtEtaPn1.CheckedChanged, rbtEtaPmin0.CheckedChanged, rbtEtaPmin1.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If rbt.Checked Then
            If CByte(rbt.Tag) > 9 Then
                cald.BetaPmin = CByte(rbt.Tag) - 10
                ' The recompute happens through TxtDeltaWflMin_TextChanged, which parses this text
                ' back into DeltaThetaWflmin and calls AggGen3.
                txtDeltaWflMin.Text = cald.DeltaThetaWflmin.ToString
            Else
                cald.BetaPn = CByte(rbt.Tag)
                txtDeltaWfl.Text = cald.DeltaThetaWfl.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' When modulation is on, PhiPn and PhiCnMin come from cald and the boxes become read-only.
    ''' When it is off they are editable, and the last displayed values stay in place.
    ''' </summary>
    Private Sub ChkModul_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkModul.CheckedChanged

        If chkModul.Checked Then
            cald.Bmod = 1
            grpModul.Visible = True
            ' Writing txtPhiPn.Text raises txtPhiPn_TextChanged, which stores PhiPn back into cald
            ' and refreshes the panel chosen by TipoCalc, before AggGen3 runs below.
            txtPhiPn.Text = cald.PhiPn.ToString("0.00")
            txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
            'IMPONGO SOLO LA MODULAZIONE IN POTENZA POI si definiranno quella in temperatura ed altre miste
            txtPhiPn.ReadOnly = True
            txtPhiCnMin.ReadOnly = True
        Else
            cald.Bmod = 0
            grpModul.Visible = False
            'la potenza minima e nominale si possono immettere manualmente solo in assenza di modulazione
            txtPhiPn.ReadOnly = False
            txtPhiCnMin.ReadOnly = False
        End If

        AggGen3()
    End Sub

    ''' <summary>
    ''' TipoMod comes from the Tag of whichever modulation button is now checked. The rated and
    ''' minimum powers are re-displayed because they are read from cald after the change.
    ''' </summary>
    Private Sub RbtTipoMod_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTipoMod1.CheckedChanged, rbtTipoMod2.CheckedChanged, rbtTipoMod3.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If rbt.Checked Then
            cald.TipoMod = CByte(rbt.Tag)
            txtPhiPn.Text = cald.PhiPn.ToString("0.00")
            txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
            AggGen3()
        End If
    End Sub

    Private Sub TxtPhiMod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhiMaxMod.KeyPress, txtPhiMinMod.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtNt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNt.KeyPress
        ' Only ZenvozoUtil.Interi characters are let through, but CInt in TextChanged still throws if
        ' the digits exceed the Integer range.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub TxtNt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNt.TextChanged
        ' Leaving early when the box is empty keeps the previous Nt while the user clears the box
        ' to retype it.
        If txtNt.Text = "" Then Exit Sub
        cald.Nt = CInt(txtNt.Text)
        txtPhiPn.Text = cald.PhiPn.ToString("0.00")
        txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
        AggGen3()
    End Sub

    ''' <summary>
    ''' Each change to the maximum or minimum modulated power refreshes PhiPn. Through
    ''' txtPhiPn_TextChanged, that also runs CalcQin and the TipoCalc-specific refresh.
    ''' </summary>
    Private Sub TxtPhiMaxMod_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhiMaxMod.TextChanged
        cald.PhiMaxMod = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiMaxMod.Text))
        txtPhiPn.Text = cald.PhiPn.ToString("0.00")
        txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
        AggGen3()
    End Sub
    Private Sub TxtPhiMinMod_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhiMinMod.TextChanged
        cald.PhiMinMod = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiMinMod.Text))
        txtPhiPn.Text = cald.PhiPn.ToString("0.00")
        txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
        AggGen3()
    End Sub

    ''' <summary>
    ''' Biomass type selection hides every optional checkbox and panel, then shows only the ones for
    ''' the chosen type. Types 1 and 5 show F3; type 2 shows F2, F3 and F4; type 3 shows F2, F4 and
    ''' F5; type 4 shows F2, F5, F6 and pnlF7. pnlDt always stays hidden here.
    ''' </summary>
    Private Sub CboGener1bm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGener1bm.SelectedIndexChanged

        If cboGener1bm.SelectedIndex < 0 Then
            lblEtaGn.Text = ""
            Exit Sub
        End If

        cald.TipoGen = cboGener1bm.SelectedIndex + 1

        chkF2.Visible = False
        chkF3.Visible = False
        chkF4.Visible = False
        chkF5.Visible = False
        chkF6.Visible = False
        pnlF7.Visible = False
        pnlDt.Visible = False

        lblEtaGn.Text = ""

        Select Case cald.TipoGen
            Case 1, 5
                chkF3.Visible = True
            Case 2
                chkF2.Visible = True
                chkF3.Visible = True
                chkF4.Visible = True
            Case 3
                chkF2.Visible = True
                chkF4.Visible = True
                chkF5.Visible = True
                chkF5.Visible = True
            Case 4
                chkF2.Visible = True
                chkF5.Visible = True
                chkF6.Visible = True
                pnlF7.Visible = True
        End Select

        ' The cast requires cald to be a ClsBiomasse instance, otherwise it throws
        ' InvalidCastException. EtaBase is shown to three decimals, so 0.85 is displayed as
        ' "0.850".
        txtEtaBase.Text = CType(cald, ClsBiomasse).EtaBase.ToString("0.000")
        ' The power boxes are rewritten before AggGen1 so the recompute works from the values
        ' currently displayed.
        ScriviPnPintP0bm()

        AggGen1()

    End Sub

    Private Sub TxtEtaBase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEtaBase.KeyUp
        CType(cald, ClsBiomasse).EtaBase = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEtaBase.Text))
        AggGen1()
    End Sub

    ''' <summary>
    ''' BaccInerz is a 1/0 flag mirrored by lblAccum's visibility. EtaBase is re-read after the flag
    ''' is set so the box shows the value cald now reports.
    ''' </summary>
    Private Sub ChkSerbInerz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSerbInerz.CheckedChanged

        If chkSerbInerz.Checked = True Then
            CType(cald, ClsBiomasse).BaccInerz = 1
            lblAccum.Visible = True
        Else
            CType(cald, ClsBiomasse).BaccInerz = 0
            lblAccum.Visible = False
        End If

        txtEtaBase.Text = CType(cald, ClsBiomasse).EtaBase.ToString("0.000")

        AggGen1()

    End Sub
    Private Sub TxtPhiPintBm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhiPintBm.KeyUp
        cald.PhiPint = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPintBm.Text))
        AggGen1()
    End Sub

    ''' <summary>
    ''' One KeyPress handler filters all four biomass power and auxiliary boxes, while each box
    ''' keeps its own KeyUp handler to parse its value.
    ''' </summary>
    Private Sub TxtBm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhiPintBm.KeyPress, txtWauxPnBm.KeyPress, txtWauxPintBm.KeyPress, txtWauxP0Bm.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtWauxPnBm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWauxPnBm.KeyUp
        cald.WauxPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWauxPnBm.Text))
        AggGen1()
    End Sub
    Private Sub TxtWauxPintBm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWauxPintBm.KeyUp
        cald.WauxPint = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWauxPintBm.Text))
        AggGen1()
    End Sub
    Private Sub TxtWauxP0Bm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWauxP0Bm.KeyUp
        cald.WauxP0 = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWauxP0Bm.Text))
        AggGen1()
    End Sub
    Private Sub TxtP1g_el_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtP1g_el.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Writes the same P1gnEnv property as txtP1gnEnv, but recomputes through AggGen1 instead of
    ''' AggGen3.
    ''' </summary>
    Private Sub TxtP1g_el_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtP1g_el.KeyUp
        cald.P1gnEnv = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtP1g_el.Text))
        AggGen1()
    End Sub

    ''' <summary>
    ''' bSalva 0 means there are unsaved edits, so the user is asked Yes/No/Cancel, and Cancel
    ''' re-shows the form with nothing changed. bSalva -1 is treated as No. Any other value keeps
    ''' the initial Yes and saves without asking.
    ''' </summary>
    Private Sub FrmCald_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Dim ris As DialogResult = DialogResult.Yes

        If bSalva = 0 Then 'non faccio salvare prima exit form
            ris = MessageBox.Show("Salvare le modifiche al generatore?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ris = DialogResult.Cancel Then
                Me.Show()
                Exit Sub
            End If
        ElseIf bSalva = -1 Then ' ho premuto Elimina gen
            ris = DialogResult.No
        End If


        If ris = DialogResult.No Then
            ' indGen is 1-based, so generator 1 is stored at index 0. Putting caldV back discards
            ' the edits, and CalcQin recomputes the totals from the restored entry.
            imp.generazione.generatori(indGen - 1) = caldV
            imp.generazione.CalcQin()

            Exit Sub
        End If

        ' VB's And binds tighter than Or, so the test reads: (empty description And not in
        ' service) Or PhiPn = 0 Or (IndCombust = 0 And TipoGen not 12). VB's And and Or also
        ' evaluate every operand.
        If cald.descr = "" And Not (cald.Bservizio = 1) Or cald.PhiPn = 0 Or cald.IndCombust = 0 And Not (cald.TipoGen = 12) Then
            ris = MessageBox.Show("Elemento non valido, salvare comunque?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ris = DialogResult.No Then
                imp.generazione.generatori(indGen - 1) = caldV
                imp.generazione.CalcQin()
                Exit Sub
            End If
        End If

        ' The generator nodes are rebuilt under either the hot-water branch or the heating branch,
        ' chosen by bServizio, and that branch is then expanded so the saved generator is visible.
        If bServizio = ClsGeneratore.enumServ.acs Then
            FrmMainLeto.InitNodiAcsGen(indImp)
            FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndAcquaCalda").Nodes(indImp).Nodes("ndAcsGenerazione").Expand()
        Else
            FrmMainLeto.InitNodiRiscGen(indImp)
            FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRiscaldamento").Nodes(indImp).Nodes("ndRiscGenerazione").Expand()
        End If
    End Sub

    Private Sub FrmCald_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' The fuel index is the list position plus 6, so the first entry stores 6. No recompute
    ''' follows this change.
    ''' </summary>
    Private Sub CboCombustBio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCombustBio.SelectedIndexChanged
        If cboCombustBio.SelectedIndex < 0 Then Exit Sub
        cald.IndCombust = CByte(cboCombustBio.SelectedIndex + 6)
    End Sub

    Private Sub TxtAnno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnno.TextChanged
        ' An empty box, or text that is no whole number, stores year 0.
        Dim iAnno As Integer
        Integer.TryParse(txtAnno.Text, iAnno)
        cald.Anno = iAnno
        ' Resetting bSalva to 0 makes Deactivate ask whether to save.
        bSalva = 0
    End Sub

    Private Sub TxtCatasto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCatasto.TextChanged
        cald.catasto = txtCatasto.Text
        bSalva = 0
    End Sub
    Private Sub TxtThetaAcs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtThetaAcs.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Only the newly checked button writes BpriorAcs from its Tag, then the AggGen2 panel is
    ''' recomputed.
    ''' </summary>
    Private Sub RbtPriorAcs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtPriorAcs0.CheckedChanged, RbtPriorAcs1.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If rbt.Checked = True Then
            cald.BpriorAcs = CByte(rbt.Tag)
            AggGen2()
        End If
    End Sub
    Private Sub TxtThetaAcs_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtThetaAcs.KeyUp
        cald.ThetaAcs = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaAcs.Text))
        AggGen2()
    End Sub
    ''' <summary>
    ''' Sets the same ThetaAcs property as txtThetaAcs, but refreshes through AggGen3, the panel
    ''' this box belongs to.
    ''' </summary>
    Private Sub TxtThetaAcs3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtThetaAcs3.KeyUp
        cald.ThetaAcs = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtThetaAcs3.Text))
        AggGen3()
    End Sub
    Private Sub TxtAnno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub TxtPhiPnTot_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhiPnTot.KeyUp
        cald.PhiPnTot = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtPhiPnTot.Text))
        ' Writing txtPhiPn.Text starts the txtPhiPn_TextChanged chain, which ends by rewriting
        ' TxtPhiPnTot. That box only reacts to KeyUp, so the chain does not loop.
        txtPhiPn.Text = cald.PhiPn.ToString
    End Sub

    Private Sub lblEtaGn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEtaGn.Click

    End Sub

    ''' <summary>
    ''' Every change to the rated power, typed or set from code, ends here. The handler stores
    ''' PhiPn, runs CalcQin on the plant's generation, then refreshes the panel chosen by TipoCalc
    ''' 1, 2 or 3. Any other TipoCalc only updates the total box.
    ''' </summary>
    Private Sub txtPhiPn_TextChanged(sender As Object, e As EventArgs) Handles txtPhiPn.TextChanged
        cald.PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPn.Text))
        imp.generazione.CalcQin()

        Select Case cald.TipoCalc
            Case 1

                txtP1g_el.Text = cald.P1gnEnv.ToString("0.00")
                ScriviPnPintP0bm()
                AggGen1()

            Case 2
                ScriviPnPintP0()

                AggGen2()

            Case 3

                ' These boxes react only to KeyUp, so writing their text here does not store
                ' anything back into cald before AggGen3 runs.
                txtWbr.Text = cald.Wbr.ToString("0.00")
                txtWaf.Text = cald.Waf.ToString("0.00")
                txtP1gnEnv.Text = cald.P1gnEnv.ToString("0.00")
                txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
                txtWbrMin.Text = cald.WbrMin.ToString("0.00")

                AggGen3()

        End Select
        ' Read after the per-panel refresh so the total reflects the new PhiPn.
        TxtPhiPnTot.Text = cald.PhiPnTot.ToString

    End Sub
End Class
