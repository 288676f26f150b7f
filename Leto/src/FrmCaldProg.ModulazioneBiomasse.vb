' Event handlers copy each edited control value into the shared cald object, then redisplay the
' figures read back from it. The type, Nt and modulation inputs refresh PhiPn, PhiCnMin and Eta,
' while the generator, base, buffer, auxiliary and P1 inputs end by calling AggGen1. KeyPress
' handlers pass each typed character through ZenvozoUtil.Reali or Interi before it reaches the
' box, and decimal text goes through VirgPunto and then Val before it is stored. Handlers that use
' CType to ClsBiomasse need cald to hold that type at run time, or the cast throws
' InvalidCastException.
Imports System.Math
Imports torvemex.base

Partial Public Class FrmCaldProg
    Inherits System.Windows.Forms.Form

    Private Sub RbtTipoMod_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTipoMod3.CheckedChanged, rbtTipoMod2.CheckedChanged, rbtTipoMod1.CheckedChanged
        ' Checking one button of the group also unchecks another, so this runs twice per click;
        ' the Checked test keeps only the newly selected button, whose Tag holds the mode.
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            cald.TipoMod = rbt.Tag

            ' The three displays are read back after the change, so they show cald's values for
            ' the new mode.
            txtPhiPn.Text = cald.PhiPn.ToString("0.00")
            txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
            lblEtaGn.Text = cald.Eta.ToString("0.000")

        End If
    End Sub

    Private Sub TxtPhiMod_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhiMaxMod.KeyPress, txtPhiMinMod.KeyPress
        ' Assigning e.KeyChar replaces the typed character with whatever Reali returns.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtNt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNt.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub TxtNt_TextChanged(sender As Object, e As EventArgs) Handles txtNt.TextChanged
        ' An empty box becomes 0; other text goes in unconverted; the KeyPress filter only limits which keys can be typed.
        If txtNt.Text = "" Then
            cald.Nt = 0
        Else
            cald.Nt = txtNt.Text
        End If
        txtPhiPn.Text = cald.PhiPn.ToString("0.00")
        txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
        lblEtaGn.Text = cald.Eta.ToString("0.000")
    End Sub

    Private Sub TxtPhiMaxMod_TextChanged(sender As Object, e As EventArgs) Handles txtPhiMaxMod.TextChanged
        ' TextChanged also fires when code sets the text, so any change to the box reaches
        ' PhiMaxMod.
        cald.PhiMaxMod = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiMaxMod.Text))
        txtPhiPn.Text = cald.PhiPn.ToString("0.00")
        txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
        lblEtaGn.Text = cald.Eta.ToString("0.000")
    End Sub

    Private Sub TxtPhiMinMod_TextChanged(sender As Object, e As EventArgs) Handles txtPhiMinMod.TextChanged
        cald.PhiMinMod = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiMinMod.Text))
        txtPhiPn.Text = cald.PhiPn.ToString("0.00")
        txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
        lblEtaGn.Text = cald.Eta.ToString("0.000")
    End Sub

    Private Sub CboGener1bm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGener1bm.SelectedIndexChanged

        ' A cleared selection only blanks the efficiency label and leaves TipoGen and the check
        ' boxes as they were.
        If cboGener1bm.SelectedIndex < 0 Then
            lblEtaGn.Text = ""
            Exit Sub
        End If
        ' The list index is zero-based and TipoGen starts at 1, so the fourth item (index 3) gives
        ' TipoGen 4.
        cald.TipoGen = cboGener1bm.SelectedIndex + 1
        ' Everything is hidden first so that only the controls of the new type end up visible;
        ' pnlDt stays hidden for every type.
        chkF2.Visible = False
        chkF3.Visible = False
        chkF4.Visible = False
        chkF5.Visible = False
        chkF6.Visible = False
        pnlF7.Visible = False
        pnlDt.Visible = False
        lblEtaGn.Text = ""
        ' For example, TipoGen 4 shows chkF2, chkF5, chkF6 and pnlF7; a value outside 1 to 5
        ' leaves all of them hidden.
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

        ' EtaBase is read only after TipoGen is set, so the box shows the value for the chosen
        ' generator.
        txtEtaBase.Text = CType(cald, ClsBiomasse).EtaBase.ToString("0.000")
        ScriviPnPintP0bm()

        AggGen1()
    End Sub

    Private Sub TxtEtaBase_KeyUp(sender As Object, e As KeyEventArgs) Handles txtEtaBase.KeyUp
        ' Because this reacts to KeyUp and not to TextChanged, text written by code (as in the
        ' generator and buffer handlers) is not sent back into EtaBase.
        CType(cald, ClsBiomasse).EtaBase = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEtaBase.Text))
        AggGen1()
    End Sub

    Private Sub ChkSerbInerz_CheckedChanged(sender As Object, e As EventArgs) Handles chkSerbInerz.CheckedChanged
        If chkSerbInerz.Checked Then
            ' The check box maps to 1 when ticked and to 0 when cleared; EtaBase is read back
            ' afterwards so the box follows the change.
            CType(cald, ClsBiomasse).BaccInerz = 1
        Else
            CType(cald, ClsBiomasse).BaccInerz = 0
        End If
        txtEtaBase.Text = CType(cald, ClsBiomasse).EtaBase.ToString("0.000")

        AggGen1()
    End Sub

    Private Sub TxtPhiPintBm_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPhiPintBm.KeyUp
        cald.PhiPint = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPintBm.Text))
        AggGen1()
    End Sub

    Private Sub TxtBm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhiPintBm.KeyPress, txtWauxPnBm.KeyPress, txtWauxPintBm.KeyPress, txtWauxP0Bm.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtWauxPnBm_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWauxPnBm.KeyUp
        ' Each auxiliary-power box follows the same pattern: it parses its text on key release,
        ' stores the value, then calls AggGen1.
        cald.WauxPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWauxPnBm.Text))
        AggGen1()
    End Sub

    Private Sub TxtWauxPintBm_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWauxPintBm.KeyUp
        cald.WauxPint = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWauxPintBm.Text))
        AggGen1()
    End Sub

    Private Sub TxtWauxP0Bm_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWauxP0Bm.KeyUp
        cald.WauxP0 = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWauxP0Bm.Text))
        AggGen1()
    End Sub

    Private Sub TxtP1g_el_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtP1g_el.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtP1g_el_KeyUp(sender As Object, e As KeyEventArgs) Handles txtP1g_el.KeyUp
        cald.P1gnEnv = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtP1g_el.Text))
        AggGen1()
    End Sub

    Private Sub CboCombustBio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCombustBio.SelectedIndexChanged
        ' Index 0 gives IndCombust 6 and index 2 gives 8; no display is refreshed here.
        If cboCombustBio.SelectedIndex >= 0 Then _
            cald.IndCombust = CByte(cboCombustBio.SelectedIndex + 6)     'qdo rinvilio il Vuoto Scala
    End Sub

    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        ' An empty box, or text that is no whole number, becomes 0.
        Dim iAnno As Integer
        Integer.TryParse(txtAnno.Text, iAnno)
        cald.Anno = iAnno
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        ' The text is stored as typed, with no filtering or conversion.
        cald.catasto = txtCatasto.Text
    End Sub

    Private Sub TxtThetaAcs_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtThetaAcs.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub RbtPriorAcs_CheckedChanged(sender As Object, e As EventArgs) Handles RbtPriorAcs0.CheckedChanged, RbtPriorAcs1.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            ' As with the mode buttons, only the newly checked button writes its Tag, and only the
            ' efficiency label is refreshed.
            cald.BpriorAcs = rbt.Tag
            lblEtaGn.Text = cald.Eta.ToString("0.000")
        End If
    End Sub

    Private Sub TxtThetaAcs_KeyUp(sender As Object, e As KeyEventArgs) Handles txtThetaAcs.KeyUp
        ' Both this box and TxtThetaAcs3 write the same ThetaAcs, so the last key released in
        ' either one sets the value.
        cald.ThetaAcs = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtThetaAcs.Text))
        lblEtaGn.Text = cald.Eta.ToString("0.000")

    End Sub

    Private Sub TxtThetaAcs3_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtThetaAcs3.KeyUp
        cald.ThetaAcs = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtThetaAcs3.Text))
        lblEtaGn.Text = cald.Eta.ToString("0.000")

    End Sub


    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub FrmCaldProg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub FrmCaldProg_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate

    End Sub
End Class
