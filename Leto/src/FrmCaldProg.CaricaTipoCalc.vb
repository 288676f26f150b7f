' Edits one ClsCaldaia object held in the public cald field, which callers can read once the form
' hides itself. Each time the form is activated it copies cald into the controls and shows the
' panels that fit its fuel category, its service flag and its calculation type. Change handlers
' then write user edits straight back into cald and refresh the values that depend on them. OK
' checks the required fields before hiding the form, while Cancel empties cald.Descr and hides it.
Imports torvemex.base
Imports VB = Microsoft.VisualBasic
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Partial Public Class FrmCaldProg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public so that the caller can read the edited boiler, or swap in another one, before showing
    ''' the form.
    ''' </summary>
    Public cald As New ClsCaldaia(0)

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so that the controls already exist.
        Prog.ColForm(Me)
    End Sub

    ''' <summary>
    ''' Runs on every activation, not just the first, so the controls are reloaded from cald each
    ''' time the form is shown again.
    ''' </summary>
    Private Sub FrmCaldProg_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtDescr.Text = cald.Descr

        cboGener1.Visible = False
        cboGener1bm.Visible = False
        pnlCombust.Visible = False
        pnlCombustBio.Visible = False

        If cald.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
            cboGener1bm.Visible = True

            pnlCombustBio.Visible = True
            pnlBm.Visible = True

            ' Biomass fuels sit after the others in IndCombust, so the biomass list is offset by
            ' 6. IndCombust 7 selects item 1.
            If cald.IndCombust - 6 >= 0 AndAlso cald.IndCombust - 6 < cboCombustBio.Items.Count Then
                cboCombustBio.SelectedIndex = cald.IndCombust - 6
            Else
                cboCombustBio.SelectedIndex = -1
            End If

        Else
            cboGener1.Visible = True

            pnlCombust.Visible = True
            pnlBm.Visible = False
            ' Setting cboCombust.SelectedIndex below raises CboCombust_SelectedIndexChanged, which
            ' reassigns IndCombust. These four values are saved first and restored afterwards, so
            ' cald keeps the values it had before loading.
            Dim phiCnMin As Double
            phiCnMin = cald.PhiCnMin

            Dim p1ch_onMin As Double
            p1ch_onMin = cald.P1chOnMin

            Dim WbrMin As Double
            WbrMin = cald.WbrMin

            Dim Bmult As Byte
            Bmult = cald.Bmult

            ' IndCombust is 1-based. A value of 0 gives index -1 and clears the selection, and 3
            ' selects item 2.
            If cald.IndCombust <= cboCombust.Items.Count Then
                cboCombust.SelectedIndex = cald.IndCombust - 1
            Else
                cboCombust.SelectedIndex = -1
            End If

            cald.PhiCnMin = phiCnMin
            cald.P1chOnMin = p1ch_onMin
            cald.WbrMin = WbrMin
            cald.Bmult = Bmult
        End If

        ' For a boiler with Bservizio = 1 the calculation-type choice is hidden, and BtnOK_Click
        ' also stops asking for a description.
        If cald.Bservizio = 1 Then
            grpTipoCalc.Visible = False
        Else
            grpTipoCalc.Visible = True
        End If
        txtAnno.Text = cald.Anno.ToString
        txtCatasto.Text = cald.Catasto
        Select Case cald.TipoCalc
            ' When no type is set, every radio button is cleared and every group is hidden,
            ' leaving only the rated power text box filled.
            Case 0
                rbtCalc1.Checked = False
                grpCalc1.Visible = False
                rbtCalc2.Checked = False
                grpCalc2.Visible = False
                rbtCalc3.Checked = False
                grpCalc3.Visible = False

                txtPhiPn.Text = cald.PhiPn.ToString

            Case 1
                ' If this changes the check state, RbtCalcCaldaia_CheckedChanged also runs and
                ' calls CaricaGen1, so the loader may run twice.
                rbtCalc1.Checked = True
                grpCalc1.Visible = True
                CaricaGen1()

            Case 2
                rbtCalc2.Checked = True
                grpCalc2.Visible = True
                CaricaGen2()

            Case 3     'caldaia cascata
                rbtCalc3.Checked = True
                grpCalc3.Visible = True
                CaricaGen3()

        End Select
    End Sub

    ''' <summary>
    ''' Shared by the three location combo boxes. Bubic is 1-based, so when nothing is selected (-1)
    ''' it becomes 0.
    ''' </summary>
    Public Sub CboUbic_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUbic1.SelectedIndexChanged, cboUbic3.SelectedIndexChanged, cboUbic2.SelectedIndexChanged
        Dim cbo1 As ComboBox = CType(sender, ComboBox)
        cald.Bubic = CByte(cbo1.SelectedIndex + 1)
        lblKgnEnv.Text = cald.KgnEnv.ToString
        AggGen1()
    End Sub

    Public Sub CboCombust_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCombust.SelectedIndexChanged
        ' The guard skips the event raised when the selection is set to -1, which would otherwise
        ' write 0 into IndCombust.
        If cboCombust.SelectedIndex >= 0 Then
            cald.IndCombust = CByte(cboCombust.SelectedIndex + 1)

            If cald.IndCombust = 4 Then
                chkWbrMin.Visible = True
            Else
                chkWbrMin.Visible = False
            End If

            txtPhiCnMin.Text = cald.PhiCnMin.ToString
            txtP1chOnMin.Text = cald.P1chOnMin.ToString
            txtWbrMin.Text = cald.WbrMin.ToString

            AggGen1()
        End If
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The description is trimmed as it is typed, so a description of only spaces counts as
        ' empty here.
        If cald.Descr = "" And cald.Bservizio <> 1 Then
            MessageBox.Show("Inserire la descrizione")
            txtDescr.Focus()
            Exit Sub
        End If

        If cald.PhiPn = 0 Then
            MessageBox.Show("Inserire la potenza nominale")
            txtPhiPn.Focus()
            Exit Sub
        End If

        ' Generator type 12 is the only type allowed to have no fuel (IndCombust 0).
        If Not cald.TipoGen = 12 AndAlso cald.IndCombust = 0 Then
            MessageBox.Show("Selezionare il combustibile")
            cboCombust.Focus()
            Exit Sub
        End If

        ' The form is hidden rather than closed, so cald stays available to the caller.
        Me.Hide()
    End Sub

    Private Sub BtnAnn_Click(sender As Object, e As EventArgs) Handles btnAnn.Click
        ' Cancel is signalled only by emptying Descr. Any other edits already written into cald
        ' remain.
        cald.Descr = ""
        Me.Hide()
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        cald.Descr = Trim(txtDescr.Text)
    End Sub

    Private Sub TxtPhiPn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhiPn.KeyPress
        ' Filters each keystroke so only characters accepted by ZenvozoUtil.Reali reach the box.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtPhiPn_TextChanged(sender As Object, e As EventArgs) Handles txtPhiPn.TextChanged
        ' Every edit updates cald.PhiPn at once. The text goes through VirgPunto before
        ' ZenvozoUtil.Val. After that, only the derived fields of the current calculation type are
        ' refreshed, and type 0 refreshes none.
        cald.PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPn.Text))

        Select Case cald.TipoCalc
            Case 1
                txtP1g_el.Text = cald.P1gnEnv.ToString("0.00")
                ScriviPnPintP0bm()
                AggGen1()

            Case 2
                ScriviPnPintP0()
                lblEtaGn.Text = cald.Eta.ToString("0.000")

            Case 3
                txtWbr.Text = cald.Wbr.ToString("0.00")
                txtWaf.Text = cald.Waf.ToString("0.00")
                txtP1gnEnv.Text = cald.P1gnEnv.ToString("0.00")
                txtPhiCnMin.Text = cald.PhiCnMin.ToString("0.00")
                txtWbrMin.Text = cald.WbrMin.ToString("0.00")
                lblEtaGn.Text = cald.Eta.ToString("0.000")

        End Select
    End Sub

    Private Sub RbtCalcCaldaia_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCalc1.CheckedChanged, rbtCalc2.CheckedChanged, rbtCalc3.CheckedChanged
        ' CheckedChanged fires both for the button being cleared and for the one being checked.
        ' Only the newly checked button is handled.
        If Not CType(sender, RadioButton).Checked Then Exit Sub

        Dim intOpz As Byte

        ' Each button's Tag holds its calculation type, from 0 to 3.
        intOpz = CByte(CType(sender, RadioButton).Tag)

        grpCalc1.Visible = False
        grpCalc2.Visible = False
        grpCalc3.Visible = False
        ' ReadOnly is reset here so that leaving type 3 on a modulating boiler makes the power box
        ' editable again.
        txtPhiPn.ReadOnly = False
        cald.TipoCalc = intOpz

        Select Case intOpz
            Case 0      'non calcolabile
                Exit Sub

            Case 1
                grpCalc1.Visible = True
                ' For generator types 5, 6, 7, 10 and 11, the same power field is labelled as the
                ' minimum regulated power.
                If cald.TipoGen = 5 Or cald.TipoGen = 6 Or cald.TipoGen = 7 Or cald.TipoGen = 10 Or cald.TipoGen = 11 Then
                    lblPhiPn.Text = "Potenza minima regolata"
                Else
                    lblPhiPn.Text = "Potenza utile nominale"
                End If

                CaricaGen1()

            Case 2
                grpCalc2.Visible = True
                lblPhiPn.Text = "Potenza utile nominale"
                CaricaGen2()

            Case 3
                grpCalc3.Visible = True
                lblPhiPn.Text = "Potenza al focolare"
                ' With Bmod = 1 the firebox power cannot be typed into directly.
                If cald.Bmod = 1 Then           'modulante
                    txtPhiPn.ReadOnly = True
                End If
                CaricaGen3()

        End Select
    End Sub

End Class
