' Moves the settings of the generator held in cald between this form's controls and that object,
' in three variants whose loaders, CaricaGen1, CaricaGen2 and CaricaGen3, each fill a different
' set of controls, while the handlers below write every edit back into cald. Most handlers then
' redisplay values read back from cald, usually the efficiency in lblEtaGn; the first variant's
' handlers do this through AggGen1, which calls CalcQin first. Setting a control from code raises
' its Changed event, so loading runs these handlers too; the loaders therefore save values from
' cald beforehand and assign them back afterwards.
#Region "Imports"

Imports torvemex.base

#End Region 'Imports

Partial Public Class FrmCaldProg
    Inherits Form

#Region "Methods"

''' <summary>
''' Fills the first variant's controls from cald and ends with AggGen1 so the derived labels match
''' the loaded data. P1gnEnv is read into a local before any control is set and shown only at the
''' end; for biomasse, EtaBase, PhiPint and the Waux values are likewise read first and put back
''' after the combo and check boxes have raised their handlers.
''' </summary>
Private Sub CaricaGen1()

    With cald

        Dim EtaBase As Double
        Dim PhiPint, WauxPn, WauxPint, WauxP0 As Double

        If .CatGen = ClsGeneratore.EnumCatGen.biomasse Then
            '- TRUCCO PER EVITARE IL RICALCOLO DI PHIPINT E WAUAUX
            ' DOVUTO ALL´EVENTO TextChanged O TextUpdate DELLO CBO cboGener1BM
            PhiPint = .PhiPint
            WauxPn = .WauxPn
            WauxPint = .WauxPint
            WauxP0 = .WauxP0
        End If
        Dim P1gnEnv = cald.P1gnEnv
        txtPhiPn.Text = .PhiPn.ToString()
        If cald.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
            ' The cast to ClsBiomasse happens only in the biomasse category; for other categories
            ' EtaBase stays 0 and is not used below.
            EtaBase = CType(cald, ClsBiomasse).EtaBase
        End If
        ' Combo index is TipoGen minus 1, so TipoGen 12 selects index 11; setting it raises the
        ' combo's SelectedIndexChanged handler, which for cboGener1 writes TipoGen back and runs
        ' AggGen1.
        If .CatGen = ClsGeneratore.EnumCatGen.biomasse Then
            cboGener1bm.SelectedIndex = .TipoGen - 1
        Else
            cboGener1.SelectedIndex = .TipoGen - 1
            If .TipoGen = 12 Then
                pnlCombust.Visible = False
            Else
                pnlCombust.Visible = True
            End If
        End If
        ' Only the value 1 ticks a box, so any other stored value shows unchecked. Changing a box
        ' runs its handler, which writes 1 or 0 back and calls AggGen1; for chkF2 that handler
        ' also sets Bubic to 1 or 3.
        If .F2 = 1 Then chkF2.Checked = True Else chkF2.Checked = False
        If .F3 = 1 Then chkF3.Checked = True Else chkF3.Checked = False
        If .F4 = 1 Then chkF4.Checked = True Else chkF4.Checked = False
        If .F5 = 1 Then chkF5.Checked = True Else chkF5.Checked = False
        If .F6 = 1 Then chkF6.Checked = True Else chkF6.Checked = False
        ' F7 maps to the combo index with no offset, while Dt is stored one higher than its index:
        ' Dt 2 selects index 1.
        cboF7.SelectedIndex = .F7
        cboDT.SelectedIndex = .Dt - 1
        If .Bpo = 1 Then chkBpo.Checked = True Else chkBpo.Checked = False
        lblFC.Text = Prog.Clima.FC.ToString("0.00")

        ' Puts back the values saved at the start, after the handlers raised above have run, then
        ' shows them through ScriviPnPintP0bm.
        If cald.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
            CType(cald, ClsBiomasse).EtaBase = EtaBase
            txtEtaBase.Text = EtaBase.ToString("0.000")
            If CType(cald, ClsBiomasse).BaccInerz = 1 Then chkSerbInerz.Checked = True Else chkSerbInerz.Checked = False
            .PhiPint = PhiPint
            .WauxPn = WauxPn
            .WauxPint = WauxPint
            .WauxP0 = WauxP0
            ScriviPnPintP0bm()
        End If

        ' With automatic calculation on, txtPhiProg is filled by AggGen1; only when it is off is
        ' the stored PhiProg copied into the box here.
        If cald.BcalcPhiProg = 1 Then
            chkCalcPhiProg.Checked = True
        Else
            chkCalcPhiProg.Checked = False
            txtPhiProg.Text = cald.PhiProg.ToString()
        End If
        ' Bubic is stored one higher than the cboUbic1 index.
        cboUbic1.SelectedIndex = cald.Bubic - 1
        txtP1g_el.Text = P1gnEnv.ToString
    End With

    AggGen1()
End Sub 'CaricaGen1

Private Sub ChkBpo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBpo.CheckedChanged
    If chkBpo.Checked Then cald.Bpo = 1 Else cald.Bpo = 0
    AggGen1()
End Sub

''' <summary>
''' Runs when cboGener1 changes: stores TipoGen as index plus 1, shows only the panels and boxes
''' that apply to that type and relabels the power box. An index of -1 blanks the efficiency label
''' and leaves cald untouched.
''' </summary>
Private Sub CboGener0_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboGener1.SelectedIndexChanged
    If cboGener1.SelectedIndex < 0 Then
        lblEtaGn.Text = ""
        Exit Sub
    End If

    ' Everything optional is hidden first and the branches below turn on what the type needs, so
    ' nothing from the previous type stays visible.
    pnlComb.Visible = False
    pnlElettr.Visible = False
    pnlCombust.Visible = True

    cald.TipoGen = cboGener1.SelectedIndex + 1

    ' TipoGen 12 uses pnlElettr instead of the combustion panel and resets IndCombust to 0.
    If cald.TipoGen = 12 Then
        pnlElettr.Visible = True
        pnlCombust.Visible = False
        cald.IndCombust = 0
    Else
        pnlComb.Visible = True
        chkF2.Visible = False
        chkF3.Visible = False
        chkF4.Visible = False
        chkF5.Visible = False
        chkF6.Visible = False
        pnlF7.Visible = False
        pnlDt.Visible = False
        lblEtaGn.Text = ""
        ' Visible options per type: 1 to 3 show F2, F3, F4; 4 shows F2, F4; 5 to 7 show F2, F4,
        ' F5, F6; 8 shows F2, F5 and the F7 and Dt panels; 9 to 11 only F2. Hiding a box does not
        ' change its check state or the stored value.
        Select Case cald.TipoGen
            Case 1 To 3
                chkF2.Visible = True
                chkF3.Visible = True
                chkF4.Visible = True
            Case 4
                chkF2.Visible = True
                chkF4.Visible = True
            Case 5 To 7
                chkF2.Visible = True
                chkF4.Visible = True
                chkF5.Visible = True
                chkF6.Visible = True
            Case 8
                chkF2.Visible = True
                chkF5.Visible = True
                pnlF7.Visible = True
                pnlDt.Visible = True
            Case 9 To 11
                chkF2.Visible = True
        End Select

    End If

    ' Types 5, 6, 7, 10 and 11 get the first label text, every other type the second; e.g. TipoGen
    ' 6 gets the first, TipoGen 8 the second.
    If cald.TipoGen = 5 Or cald.TipoGen = 6 _
                        Or cald.TipoGen = 7 Or cald.TipoGen = 10 _
                        Or cald.TipoGen = 11 Then
        lblPhiPn.Text = "Potenza minima regolata"
    Else
        lblPhiPn.Text = "Potenza utile nominale"
    End If

    AggGen1()
End Sub

''' <summary>
''' Besides F2, this box drives Bubic: ticked sets 1, cleared sets 3, which CaricaGen1 later shows
''' as cboUbic1 index 0 or 2.
''' </summary>
Private Sub ChkF2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF2.CheckedChanged
    If chkF2.Checked Then
        cald.F2 = 1
        cald.Bubic = 1
    Else
        cald.F2 = 0
        cald.Bubic = 3
    End If
    AggGen1()
End Sub

Private Sub ChkF3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF3.CheckedChanged
    If chkF3.Checked Then cald.F3 = 1 Else cald.F3 = 0
    AggGen1()
End Sub

Private Sub ChkF4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF4.CheckedChanged
    If chkF4.Checked Then cald.F4 = 1 Else cald.F4 = 0
    AggGen1()
End Sub

Private Sub ChkF5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF5.CheckedChanged
    If chkF5.Checked Then cald.F5 = 1 Else cald.F5 = 0
    AggGen1()
End Sub

Private Sub ChkF6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF6.CheckedChanged
    If chkF6.Checked Then cald.F6 = 1 Else cald.F6 = 0
    AggGen1()
End Sub

''' <summary>
''' An index of -1 is ignored so cald keeps its last Dt; otherwise Dt is index plus 1.
''' </summary>
Private Sub CboDT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDT.SelectedIndexChanged
    If cboDT.SelectedIndex >= 0 Then
        cald.Dt = cboDT.SelectedIndex + 1
        AggGen1()
    End If
End Sub

''' <summary>
''' F7 takes the index itself, so index 0 stores 0.
''' </summary>
Private Sub CboF7_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboF7.SelectedIndexChanged
    If cboF7.SelectedIndex >= 0 Then
        cald.F7 = cboF7.SelectedIndex
        AggGen1()
    End If
End Sub

''' <summary>
''' Recomputes the first variant's results and refreshes each label that depends on them. Bmult is
''' forced to 0 before CalcQin runs, and every displayed value is read after that call. txtPhiProg
''' is overwritten only while BcalcPhiProg is 1; otherwise the typed value is kept.
''' </summary>
Private Sub AggGen1()

    cald.Bmult = 0
    cald.CalcQin()
    lblPhiGnAvg.Text = cald.PhiGnAvg.ToString("0.00")
    lblFC.Text = Prog.Clima.FC.ToString("0.00")
    If cald.BcalcPhiProg = 1 Then txtPhiProg.Text = cald.PhiProg.ToString("0.00")

    lblF1.Text = cald.F1.ToString("0.00")
    lblEtaGn.Text = cald.Eta.ToString("0.000")

End Sub 'AggGen1


''' <summary>
''' Each typed character is replaced by what ZenvozoUtil.Reali returns for it, the same filter every
''' numeric box in this file uses.
''' </summary>
Private Sub TxtPhiProg_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPhiProg.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

''' <summary>
''' On each key release the whole text goes through VirgPunto and Val into PhiProg and AggGen1
''' reruns, so every intermediate text is stored and computed while typing.
''' </summary>
Private Sub TxtPhiProg_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPhiProg.KeyUp
    cald.PhiProg = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtPhiProg.Text))
    AggGen1()
End Sub

''' <summary>
''' Ticked: PhiProg is computed, so the box becomes read-only with the colLeto background; cleared:
''' the box is editable and white. AggGen1 refreshes the value either way.
''' </summary>
Private Sub ChkCalcPhiProg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCalcPhiProg.CheckedChanged
    If chkCalcPhiProg.Checked Then
        cald.BcalcPhiProg = 1
        txtPhiProg.ReadOnly = True
        txtPhiProg.BackColor = ZenvozoGraf.colLeto
    Else
        cald.BcalcPhiProg = 0
        txtPhiProg.ReadOnly = False
        txtPhiProg.BackColor = _
            Color.White
    End If
    AggGen1()
End Sub


''' <summary>
''' Fills the second variant's controls. EtaPn, EtaPint, PhiLP0 and the three Waux values are saved
''' first, because setting txtPhiPint and cboGener2 raises handlers that write to cald, and are
''' assigned back before ScriviPnPintP0 shows them. cboGener2 is set only when TipoGen is within its
''' item count; otherwise it keeps its current selection.
''' </summary>
Private Sub CaricaGen2()
    Dim EtaPn, EtaPint, PhiLP0, WauxPn, WauxPint, WauxP0 As Double

    With cald
        Dim TipoGen As Byte

        EtaPn = .EtaPn
        EtaPint = .EtaPint
        PhiLP0 = .PhiLP0
        WauxPn = .WauxPn
        WauxPint = .WauxPint
        WauxP0 = .WauxP0
        txtPhiPn.Text = cald.PhiPn.ToString()
        txtPhiPint.Text = .PhiPint.ToString()
        If .TipoGen <= cboGener2.Items.Count Then cboGener2.SelectedIndex = .TipoGen - 1
        cboUbic2.SelectedIndex = .Bubic - 1
        .EtaPn = EtaPn
        .EtaPint = EtaPint
        .PhiLP0 = PhiLP0
        .WauxPn = WauxPn
        .WauxPint = WauxPint
        .WauxP0 = WauxP0

        ' Bservizio 0 hides the group; 1 shows the temperature box without the priority panel; any
        ' other value also shows priority, with the first radio for BpriorAcs 1 and the other for
        ' any other value.
        If .Bservizio = 0 Then
            GrpThetaAcs.Visible = False
        Else
            GrpThetaAcs.Visible = True
            txtThetaAcs.Text = cald.ThetaAcs.ToString()
            If .Bservizio = 1 Then
                PnlPriorAcs.Visible = False
            Else
                PnlPriorAcs.Visible = True
                If .BpriorAcs = 1 Then RbtPriorAcs1.Checked = True Else RbtPriorAcs0.Checked = True
            End If
        End If

    End With

    ScriviPnPintP0()
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub 'CaricaGen2

''' <summary>
''' Shows the six values with one decimal, e.g. 92.36 becomes 92.4; a later key release in one of
''' these boxes stores the rounded text, not the original value.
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
End Sub 'ScriviPnPintP0

''' <summary>
''' Biomass counterpart: PhiPint is shown unformatted, the three Waux values with one decimal.
''' </summary>
Private Sub ScriviPnPintP0bm()
    With cald
        txtPhiPintBm.Text = .PhiPint.ToString()
        txtWauxPnBm.Text = .WauxPn.ToString("0.0")
        txtWauxPintBm.Text = .WauxPint.ToString("0.0")
        txtWauxP0Bm.Text = .WauxP0.ToString("0.0")
    End With
End Sub 'ScriviPnPintP0bm
Private Sub Txt2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPhiPint.KeyPress, txtPhiGnLP0.KeyPress, txtEtaGnPn.KeyPress,
        txtEtaGnPint.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

''' <summary>
''' Unlike the KeyUp handlers, this also runs when code changes txtPhiPint.Text, as CaricaGen2 does,
''' so loading writes the displayed value into cald.PhiPint.
''' </summary>
Private Sub TxtPhiPint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhiPint.TextChanged
    cald.PhiPint = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtPhiPint.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtWaux_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtWauxPint.KeyPress, txtWauxPn.KeyPress, txtWauxP0.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

''' <summary>
''' TipoGen is index plus 1; ScriviPnPintP0 then redisplays the six values read from cald after the
''' change.
''' </summary>
Private Sub CboGener2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboGener2.SelectedIndexChanged
    If cboGener2.SelectedIndex < 0 Then
        lblEtaGn.Text = ""
        Exit Sub
    End If

    cald.TipoGen = cboGener2.SelectedIndex + 1
    ScriviPnPintP0()
    lblEtaGn.Text = cald.Eta.ToString("0.000")

End Sub

''' <summary>
''' One handler serves three boxes, told apart by Tag: 100 writes EtaPn, 50 EtaPint, 0 PhiLP0, e.g.
''' typing in the box tagged 50 updates EtaPint. Tag must convert to an integer; any other number
''' updates nothing but still refreshes the label.
''' </summary>
Private Sub TxtEta_KeyUp(ByVal sender As Object, e As KeyEventArgs) Handles txtEtaGnPint.KeyUp, txtEtaGnPn.KeyUp, txtPhiGnLP0.KeyUp
    Dim t = CType(sender, TextBox)

    Select Case CInt(t.Tag)
        Case 50
            cald.EtaPint = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(t.Text))
        Case 0
            cald.PhiLP0 = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(t.Text))
        Case 100
            cald.EtaPn = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(t.Text))
    End Select


    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

''' <summary>
''' Same Tag scheme as TxtEta_KeyUp, applied to the Waux values: 100 for Pn, 50 for Pint, 0 for P0.
''' </summary>
Private Sub TxtWaux_KeyUp(ByVal sender As Object, e As KeyEventArgs) Handles txtWauxP0.KeyUp, txtWauxPint.KeyUp, txtWauxPn.KeyUp
    Dim t = CType(sender, TextBox)
    Select Case CInt(t.Tag)
        Case 50
            cald.WauxPint = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(t.Text))
        Case 0
            cald.WauxP0 = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(t.Text))
        Case 100
            cald.WauxPn = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(t.Text))
    End Select

    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

''' <summary>
''' Fills the third variant's controls. The locals are read before any combo, check box or radio is
''' set, because those raise handlers that write to cald and rewrite boxes from it; the saved values
''' are then assigned back and shown, so they end up in both cald and the boxes. Bmult is captured
''' at entry since setting chkMult runs ChkMult_CheckedChanged.
''' </summary>
Private Sub CaricaGen3()
    Dim P1chOn, P1chOff, P1gnEnv, KgnEnv, Wbr, Waf, PhiCnMin, P1chOnMin, WbrMin As Double
    Dim Bmult As Byte
    Dim DeltaThetaWfl As Double

    With cald
        Dim TipoAria, TipoCam As Integer
        Dim TipoGen As Byte
        P1chOn = .P1chOn
        P1chOff = .P1chOff
        P1gnEnv = .P1gnEnv
        KgnEnv = .KgnEnv
        Wbr = .Wbr
        Waf = .Waf
        PhiCnMin = .PhiCnMin
        P1chOnMin = .P1chOnMin
        WbrMin = .WbrMin
        Bmult = .Bmult
        txtPhiPn.Text = .PhiPn.ToString()
        TipoAria = .TipoAria
        TipoCam = .TipoCam
        ' An out-of-range TipoGen selects -1, whose handler blanks lblEtaGn and stops.
        If .TipoGen <= cboGener3.Items.Count Then
            cboGener3.SelectedIndex = .TipoGen - 1
        Else
            cboGener3.SelectedIndex = -1
        End If
        ' TipoAria is stored one higher than the cboAria index; TipoCam equals the cboCamino index
        ' and is applied only for types 1 and 3 and when below the item count.
        If .TipoGen = 3 Then cboAria.SelectedIndex = TipoAria - 1
        If (.TipoGen = 1 Or .TipoGen = 3) AndAlso TipoCam < cboCamino.Items.Count Then _
                cboCamino.SelectedIndex = TipoCam
        cboUbic3.SelectedIndex = .Bubic - 1
        cboMgn.SelectedIndex = .IndMgn - 1
        If .BcircPerm = 1 Then chkCirc.Checked = True Else chkCirc.Checked = False
        cboIsol.SelectedIndex = .IndIsol - 1


        ' DeltaThetaWfl is taken before the radio is set because RbtEtaPn_CheckedChanged may write
        ' cald.DeltaThetaWfl into txtDeltaWfl; the saved value is written over it afterwards and
        ' its TextChanged handler stores it back in cald.
        If .Bcond = 1 Then
            chkCond.Checked = True
            txtHUMair.Text = .HUMair.ToString()
            txtHUMfl.Text = .HUMfl.ToString()
            DeltaThetaWfl = .DeltaThetaWfl
            If .BetaPn = 1 Then rbtEtaPn1.Checked = True Else rbtEtaPn0.Checked = True
            txtDeltaWfl.Text = DeltaThetaWfl.ToString()
            txtO2flDry.Text = .O2flDry.ToString()
            ' The minimum fields load only when Bmult was 1 at entry, in the same order: read the
            ' value, set the radio (whose handler rewrites txtDeltaWflMin or txtO2flDryMin), then
            ' put the saved text back.
            If Bmult = 1 Then
                Dim O2flDryMin As Double
                DeltaThetaWfl = .DeltaThetaWflmin
                If .BetaPmin = 1 Then rbtEtaPmin1.Checked = True Else rbtEtaPmin0.Checked = True
                txtDeltaWflMin.Text = DeltaThetaWfl.ToString()
                O2flDryMin = .O2flDryMin
                If .BmodGas = 1 Then rbtModGas.Checked = True Else rbtModAria.Checked = True
                txtO2flDryMin.Text = O2flDryMin.ToString()
            End If
        Else
            chkCond.Checked = False
        End If

        ' Assigns back the values saved at entry, after every handler raised above has run.
        .P1chOn = P1chOn
        .P1chOff = P1chOff
        .P1gnEnv = P1gnEnv
        .KgnEnv = KgnEnv
        .Wbr = Wbr
        .Waf = Waf

        txtP1chOn.Text = .P1chOn.ToString()
        txtP1chOff.Text = .P1chOff.ToString()
        txtP1gnEnv.Text = .P1gnEnv.ToString("0.00")
        lblKgnEnv.Text = .KgnEnv.ToString()
        txtWaf.Text = .Waf.ToString("0.00")
        txtWbr.Text = .Wbr.ToString("0.00")
        ' Ticking chkModul runs ChkModul_CheckedChanged, which also fills txtPhiPn and txtPhiCnMin
        ' and makes them read-only. TipoMod 1 to 3 picks a radio; other values pick none.
        If .Bmod = 1 Then
            chkModul.Checked = True
            txtNt.Text = .Nt.ToString()
            txtPhiMaxMod.Text = .PhiMaxMod.ToString()
            txtPhiMinMod.Text = .PhiMinMod.ToString()

            Select Case .TipoMod
                Case 1
                    rbtTipoMod1.Checked = True
                Case 2
                    rbtTipoMod2.Checked = True
                Case 3
                    rbtTipoMod3.Checked = True
            End Select
        End If
        ' chkWbrMin's handler redisplays WbrMin, so the saved PhiCnMin, P1chOnMin and WbrMin are
        ' assigned back only after it.
        If Bmult = 1 Then
            chkMult.Checked = True
            If .Brisc = 1 Then chkWbrMin.Checked = True Else chkWbrMin.Checked = False
            .PhiCnMin = PhiCnMin
            .P1chOnMin = P1chOnMin
            .WbrMin = WbrMin

            txtPhiCnMin.Text = .PhiCnMin.ToString()
            txtP1chOnMin.Text = .P1chOnMin.ToString()
            txtWbrMin.Text = .WbrMin.ToString("0.00")
        Else
            chkMult.Checked = False
        End If
        ' Unlike CaricaGen2, only zero versus nonzero Bservizio matters here.
        If .Bservizio = 0 Then
            GrpThetaAcs3.Visible = False
        Else
            GrpThetaAcs3.Visible = True
            TxtThetaAcs3.Text = cald.ThetaAcs.ToString()
        End If
    End With
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub 'CaricaGen3

''' <summary>
''' Stores TipoGen as index plus 1 and shows only the selector that type uses: 1 shows cboCamino, 3
''' shows cboAria, any other hides both. The matching handler is called directly so TipoCam or
''' TipoAria is reapplied for the new type before the boxes are refreshed from cald.
''' </summary>
Public Sub CboGener3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cboGener3.SelectedIndexChanged
    If cboGener3.SelectedIndex < 0 Then
        lblEtaGn.Text = ""
        Exit Sub
    End If

    cald.TipoGen = cboGener3.SelectedIndex + 1

    cboAria.Visible = False
    cboCamino.Visible = False
    With cald
        Select Case .TipoGen
            Case 1
                cboCamino.Visible = True
                CboCamino_SelectedIndexChanged(sender, e)
            Case 3
                cboAria.Visible = True
                CboAria_SelectedIndexChanged(sender, e)
        End Select

        txtP1chOn.Text = .P1chOn.ToString
        txtP1chOff.Text = .P1chOff.ToString
        txtP1chOnMin.Text = .P1chOnMin.ToString
        lblKgnEnv.Text = .KgnEnv.ToString
        txtWaf.Text = .Waf.ToString("0.00")
        txtWbr.Text = .Wbr.ToString("0.00")
    End With

    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

''' <summary>
''' TipoCam takes the index with no offset; P1chOff is redisplayed because it is read back from cald
''' after the change.
''' </summary>
Public Sub CboCamino_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cboCamino.SelectedIndexChanged
    If cboCamino.SelectedIndex >= 0 Then
        cald.TipoCam = cboCamino.SelectedIndex
        txtP1chOff.Text = cald.P1chOff.ToString
        lblEtaGn.Text = cald.Eta.ToString("0.000")
    End If
End Sub

''' <summary>
''' TipoAria is index plus 1. Index 0 hides cboCamino; any other index shows it and reapplies its
''' selection, e.g. index 1 gives TipoAria 2 and then TipoCam from cboCamino.
''' </summary>
Public Sub CboAria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cboAria.SelectedIndexChanged
    If cboAria.SelectedIndex >= 0 Then
        cald.TipoAria = cboAria.SelectedIndex + 1
        If cboAria.SelectedIndex = 0 Then
            cboCamino.Visible = False
        Else
            cboCamino.Visible = True
            CboCamino_SelectedIndexChanged(sender, e)
        End If
        txtP1chOff.Text = cald.P1chOff.ToString
        lblEtaGn.Text = cald.Eta.ToString("0.000")
    End If
End Sub

Private Sub TxtP1chOn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtP1chOn.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

''' <summary>
''' This and the other KeyUp handlers below store the box's text through VirgPunto and Val on each
''' key release and refresh lblEtaGn; text set from code does not reach cald this way.
''' </summary>
Private Sub TxtP1chOn_KeyUp(sender As Object, e As KeyEventArgs) Handles txtP1chOn.KeyUp
    cald.P1chOn = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtP1chOn.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Public Sub CboMgn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cboMgn.SelectedIndexChanged
    If cboMgn.SelectedIndex >= 0 Then
        cald.IndMgn = cboMgn.SelectedIndex + 1
        lblEtaGn.Text = cald.Eta.ToString("0.000")
    End If
End Sub

Public Sub ChkCirc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCirc.CheckedChanged
    If chkCirc.Checked Then
        cald.BcircPerm = 1
    Else
        cald.BcircPerm = 0
    End If
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

''' <summary>
''' IndIsol is index plus 1; P1gnEnv is redisplayed after the change, replacing anything typed in
''' txtP1gnEnv.
''' </summary>
Public Sub CboIsol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cboIsol.SelectedIndexChanged
    If cboIsol.SelectedIndex >= 0 Then
        cald.IndIsol = cboIsol.SelectedIndex + 1
        txtP1gnEnv.Text = cald.P1gnEnv.ToString("0.00")
        lblEtaGn.Text = cald.Eta.ToString("0.000")
    End If
End Sub

Private Sub TxtP1chOff_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtP1chOff.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtP1gnEnv_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtP1gnEnv.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtWbr_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtWbr.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtWbr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWbr.KeyUp
    cald.Wbr = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtWbr.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtWaf_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtWaf.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtP1chOff_KeyUp(sender As Object, e As KeyEventArgs) Handles txtP1chOff.KeyUp
    cald.P1chOff = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtP1chOff.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtP1gnEnv_KeyUp(sender As Object, e As KeyEventArgs) Handles txtP1gnEnv.KeyUp
    cald.P1gnEnv = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtP1gnEnv.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtWaf_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWaf.KeyUp
    cald.Waf = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtWaf.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

''' <summary>
''' Bmult and the visibility of grpMult and pnlMultCond always change together.
''' </summary>
Public Sub ChkMult_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMult.CheckedChanged
    If chkMult.Checked Then
        grpMult.Visible = True
        cald.Bmult = 1
        pnlMultCond.Visible = True
    Else
        grpMult.Visible = False
        cald.Bmult = 0
        pnlMultCond.Visible = False
    End If
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtPhiCnMin_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPhiCnMin.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

''' <summary>
''' Besides storing PhiCnMin, txtWbrMin is refreshed from cald.WbrMin with two decimals.
''' </summary>
Private Sub TxtPhiCnMin_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPhiCnMin.KeyUp
    cald.PhiCnMin = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtPhiCnMin.Text))
    txtWbrMin.Text = cald.WbrMin.ToString("0.00")
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtP1chOnMin_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtP1chOnMin.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtP1chOnMin_KeyUp(sender As Object, e As KeyEventArgs) Handles txtP1chOnMin.KeyUp
    cald.P1chOnMin = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtP1chOnMin.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtWbrMin_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtWbrMin.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtWbrMin_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWbrMin.KeyUp
    cald.WbrMin = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtWbrMin.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

''' <summary>
''' After Brisc changes, WbrMin is shown unformatted, unlike the two decimals used by CaricaGen3 and
''' TxtPhiCnMin_KeyUp.
''' </summary>
Public Sub ChkWbrMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWbrMin.CheckedChanged
    If chkWbrMin.Checked Then
        cald.Brisc = 1
    Else
        cald.Brisc = 0
    End If
    txtWbrMin.Text = cald.WbrMin.ToString()
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

''' <summary>
''' P1chOnMin is redisplayed after Bcond changes.
''' </summary>
Public Sub ChkCond_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCond.CheckedChanged
    If chkCond.Checked Then
        cald.Bcond = 1
        grpCond.Visible = True
    Else
        cald.Bcond = 0
        grpCond.Visible = False
    End If
    txtP1chOnMin.Text = cald.P1chOnMin.ToString()
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtHUMair_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtHUMair.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

''' <summary>
''' The TextChanged handlers from here on also fire when code changes the text, as in CaricaGen3 or
''' the radio handlers, so those assignments write straight into cald.
''' </summary>
Private Sub TxtHUMair_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtHUMair.TextChanged
    cald.HUMair = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtHUMair.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtHUMfl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtHUMfl.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtHUMfl_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtHUMfl.TextChanged
    cald.HUMfl = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtHUMfl.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtDeltaWfl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtDeltaWfl.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtDeltaWfl_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDeltaWfl.TextChanged
    cald.DeltaThetaWfl = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtDeltaWfl.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtO2flDry_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtO2flDry.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtO2flDry_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtO2flDry.TextChanged
    cald.O2flDry = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtO2flDry.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

''' <summary>
''' CheckedChanged fires both for the radio being cleared and the one being ticked; only the ticked
''' one acts. Its Tag, converted to Byte, becomes BmodGas, and O2flDryMin is redisplayed, which
''' TxtO2flDryMin_TextChanged then writes back to cald.
''' </summary>
Private Sub RbtMod_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtModGas.CheckedChanged, rbtModAria.CheckedChanged
    Dim t = CType(sender, RadioButton)
    If t.Checked Then
        cald.BmodGas = CByte(t.Tag)
        txtO2flDryMin.Text = cald.O2flDryMin.ToString()
    End If
End Sub

Private Sub TxtDeltaWflMin_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtDeltaWflMin.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtDeltaWflMin_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDeltaWflMin.TextChanged
    cald.DeltaThetaWflmin = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtDeltaWflMin.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

Private Sub TxtO2flDryMin_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtO2flDryMin.KeyPress
    e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
End Sub

Private Sub TxtO2flDryMin_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtO2flDryMin.TextChanged
    cald.O2flDryMin = [ZenvozoUtil].Val(ZenvozoUtil.VirgPunto(txtO2flDryMin.Text))
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

''' <summary>
''' Four radios share this handler, split by Tag: 10 and above belong to the minimum group and store
''' Tag minus 10, e.g. tag 11 gives BetaPmin 1; lower tags store BetaPn directly. The matching box
''' is then refreshed from cald, and its TextChanged handler stores that text back.
''' </summary>
Private Sub RbtEtaPn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtEtaPn1.CheckedChanged, rbtEtaPn0.CheckedChanged, rbtEtaPmin1.CheckedChanged, rbtEtaPmin0.CheckedChanged
    Dim t = CType(sender, RadioButton)
    If t.Checked Then
        If CByte(t.Tag) > 9 Then
            cald.BetaPmin = CByte(t.Tag) - 10
            txtDeltaWflMin.Text = cald.DeltaThetaWflmin.ToString()
        Else
            cald.BetaPn = CByte(t.Tag)
            txtDeltaWfl.Text = cald.DeltaThetaWfl.ToString()
        End If
    End If
End Sub

''' <summary>
''' Ticked: Bmod is 1, grpModul shows, and txtPhiPn and txtPhiCnMin show cald values with two
''' decimals and become read-only; cleared: both become editable again and keep their text.
''' </summary>
Private Sub ChkModul_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkModul.CheckedChanged
    If chkModul.Checked Then
        cald.Bmod = 1
        grpModul.Visible = True
        txtPhiPn.Text = cald.PhiPn.ToString("0.00")
        txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
        txtPhiPn.ReadOnly = True
        txtPhiCnMin.ReadOnly = True
    Else
        cald.Bmod = 0
        grpModul.Visible = False
        txtPhiPn.ReadOnly = False
        txtPhiCnMin.ReadOnly = False
    End If
    lblEtaGn.Text = cald.Eta.ToString("0.000")
End Sub

#End Region 'Methods

End Class 'FrmCaldProg
