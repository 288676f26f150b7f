' Loads one heat generator of a heating or hot-water system into this form and writes control
' edits back into it. On activation, the form picks the system by service and index, clones the
' generator into caldV, fills the controls and shows the group for the stored calculation method.
' Change handlers write into the shared cald object and then call AggGen1, AggGen2 and AggGen3 to
' refresh the derived values. bCaricatoGen makes loading happen once per showing. The OK and
' Cancel buttons set bSalva, validate only on save, hide the form and return to the system form
' for the service.
Imports torvemex.base

Partial Public Class FrmCald
    Inherits System.Windows.Forms.Form

    ' True once the current generator has been loaded into the controls; cleared when the form is hidden.
    Private bCaricatoGen As Boolean = False

    ''' <summary>
    ''' After designer setup and Inizializza, six monthly grids are prepared through
    ''' ZenvozoForm.MesiGrd: the Q grids with argument 1 and the Theta grids with 0.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione
        InitializeComponent()
        Call Inizializza(Me)
        lblAccum.ForeColor = Color.Red
        Call ZenvozoForm.MesiGrd(grdQgn1, 1)
        Call ZenvozoForm.MesiGrd(grdQgn2, 1)
        Call ZenvozoForm.MesiGrd(grdQgn3, 1)
        Call ZenvozoForm.MesiGrd(grdThetaGn2, 0)
        Call ZenvozoForm.MesiGrd(grdThetaGn3, 0)
        Call ZenvozoForm.MesiGrd(grdThetaGn1, 0)

    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus. Without this guard, each return would
    ''' reload the controls, fire their change handlers and overwrite the edits already made to
    ''' cald.
    ''' </summary>
    Private Sub FrmCald_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        If bCaricatoGen Then
            Exit Sub
        End If
        bCaricatoGen = True

        If bServizio = ClsGeneratore.enumServ.acs _
        Then
            ' indImp and indGen are 1-based, so both lists are indexed with the value minus one.
            imp = Prog.edif.impAcs(indImp - 1)
        Else
            imp = Prog.edif.impRisc(indImp - 1)
        End If
        If imp.generazione.generatori(indGen - 1).CatGen = ClsGeneratore.EnumCatGen.biomasse _
        Then
            '2024-11-13
            cald = CType(imp.generazione.generatori(indGen - 1), ClsBiomasse)
            caldV = CType(cald, ClsBiomasse).Clone
        Else
            cald = CType(imp.generazione.generatori(indGen - 1), ClsCaldaia)
            ' caldV receives a clone taken before any control writes into cald.
            caldV = cald.Clone
        End If
        txtDescr.Text = cald.descr
        '2024-03-30
        cboGener1.Visible = False
        cboGener1bm.Visible = False
        pnlCombust.Visible = False
        pnlCombustBio.Visible = False
        If cald.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
            cboGener1bm.Visible = True
            pnlCombustBio.Visible = True
            grdQgn1.Columns("colQren").Visible = True
            pnlBm.Visible = True
            ' Biomass fuels start at IndCombust 6, which maps to item 0 of cboCombustBio.
            If cald.IndCombust - 6 >= 0 AndAlso (cald.IndCombust - 6) < cboCombustBio.Items.Count Then
                ' For example, IndCombust 8 selects item 2, while IndCombust 5 falls below the
                ' range and clears the selection.
                cboCombustBio.SelectedIndex = cald.IndCombust - 6
            Else
                cboCombustBio.SelectedIndex = -1
            End If
        Else
            cboGener1.Visible = True
            pnlCombust.Visible = True
            grdQgn1.Columns("colQren").Visible = False
            pnlBm.Visible = False
            ' Setting cboCombust.SelectedIndex fires CboCombust_SelectedIndexChanged, which
            ' assigns IndCombust. These four values are saved first and written back afterwards,
            ' so the stored values remain on the generator whatever that assignment leaves.
            Dim PhiCnMin As Double
            Dim P1chMin As Double
            Dim WbrMin As Double
            Dim Bmult As Byte
            PhiCnMin = cald.PhiCnMin
            P1chMin = cald.P1chOnMin
            WbrMin = cald.WbrMin
            Bmult = cald.Bmult
            ' IndCombust is 1-based. A value of 0 gives SelectedIndex -1, and any value beyond the
            ' item count also clears the selection. The change handler ignores a negative index.
            If cald.IndCombust <= cboCombust.Items.Count _
            Then
                cboCombust.SelectedIndex = cald.IndCombust - 1
            Else
                cboCombust.SelectedIndex = -1
            End If
            cald.PhiCnMin = PhiCnMin
            cald.P1chOnMin = P1chMin
            cald.WbrMin = WbrMin
            cald.Bmult = Bmult
        End If
        ' When Bservizio is 1, the calculation-method choice is hidden.
        If cald.Bservizio = 1 Then
            grpTipoCalc.Visible = False
        Else
            grpTipoCalc.Visible = True
        End If

        txtAnno.Text = cald.Anno.ToString()
        txtCatasto.Text = cald.catasto

        ' CalcQin is run on the whole generation before PhiPnTot is read, so the total shown
        ' matches the current generators.
        imp.generazione.CalcQin()
        TxtPhiPnTot.Text = cald.PhiPnTot.ToString()
        ' TipoCalc 0 means no method is chosen: every method group stays hidden and only PhiPn is
        ' shown. For 1 to 3, checking the radio button can also fire
        ' RbtCalcCaldaia_CheckedChanged, which loads the same group.
        Select Case cald.TipoCalc
            Case 0
                rbtCalc1.Checked = False
                grpCalc1.Visible = False
                rbtCalc2.Checked = False
                grpCalc2.Visible = False
                rbtCalc3.Checked = False
                grpCalc3.Visible = False
                txtPhiPn.Text = cald.PhiPn.ToString()
            Case 1
                rbtCalc1.Checked = True
                grpCalc1.Visible = True
                'caricamento della scheda caldaia
                CaricaGen1()
            Case 2
                rbtCalc2.Checked = True
                grpCalc2.Visible = True
                CaricaGen2()
            Case 3
                rbtCalc3.Checked = True
                grpCalc3.Visible = True
                CaricaGen3()
        End Select
        ' Filling txtDescr fired TxtDescr_TextChanged, which set bSalva to 0. Resetting bSalva
        ' after all control writes discards that value.
        bSalva = -1

    End Sub

    Private Sub FrmCald_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Clearing the flag on hide makes the next activation reload the generator from the
        ' system.
        If Not Me.Visible Then
            bCaricatoGen = False
        End If
    End Sub

    Public Sub CboUbic_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUbic1.SelectedIndexChanged, cboUbic2.SelectedIndexChanged, cboUbic3.SelectedIndexChanged

        ' One handler serves all three location combos. Bubic is 1-based, so index 0 stores 1.
        Dim uic As ComboBox = CType(sender, ComboBox)
        cald.Bubic = CByte(uic.SelectedIndex + 1)

        ' KgnEnv is read only after Bubic is assigned, so the label shows the value for the new
        ' location.
        lblKgnEnv.Text = cald.KgnEnv.ToString()
        Call AggGen1()
        Call AggGen2()
        Call AggGen3()

    End Sub

    Public Sub CboCombust_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCombust.SelectedIndexChanged
        ' A cleared selection leaves IndCombust unchanged and skips the refresh.
        If cboCombust.SelectedIndex >= 0 Then
            cald.IndCombust = CByte(cboCombust.SelectedIndex + 1)
            ' chkWbrMin is shown only for fuel number 4.
            If cald.IndCombust = 4 Then
                chkWbrMin.Visible = True
            Else
                chkWbrMin.Visible = False
            End If
            txtPhiCnMin.Text = cald.PhiCnMin.ToString()
            txtP1chOnMin.Text = cald.P1chOnMin.ToString()
            txtWbrMin.Text = cald.WbrMin.ToString()

            Call AggGen1()
            Call AggGen2()
            Call AggGen3()
        End If

    End Sub

    ''' <summary>
    ''' Both buttons share this handler, and each button's Tag gives bSalva. Only the value 1 runs
    ''' the checks. A failed check leaves the form open with focus on the missing field.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click, btnAnn.Click

        Dim bt As Button = CType(sender, Button)
        bSalva = CInt(bt.Tag)
        '2024-09-04
        If bSalva = 1 Then
            ' A description is required unless Bservizio is 1. Nominal power must be nonzero, and
            ' a fuel is required unless TipoGen is 12, the type whose selection sets IndCombust to
            ' 0.
            If cald.descr = "" And cald.Bservizio <> 1 Then
                MessageBox.Show("Inserire la descrizione")
                txtDescr.Focus()
                Exit Sub
            End If
            If cald.PhiPn = 0 Then
                MessageBox.Show("Inserire la potenza nominale")
                txtPhiPn.Focus()
                Exit Sub
            End If
            If cald.TipoGen <> 12 Then
                If cald.IndCombust = 0 Then
                    MessageBox.Show("Selezionare il combustibile")
                    cboCombust.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' Hiding fires FrmCald_VisibleChanged, which clears bCaricatoGen before control passes to
        ' the system form for the same service.
        Me.Hide()
        If bServizio = ClsGeneratore.enumServ.acs _
        Then
            FrmImpAcsGen.indImp = indImp
            FrmImpAcsGen.Show()
        Else
            FrmImpRiscGen.indImp = indImp
            FrmImpRiscGen.Show()
        End If

    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        cald.descr = Trim(txtDescr.Text)
        bSalva = 0
    End Sub

    Private Sub TxtPhiPn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhiPn.KeyPress, TxtPhiPnTot.KeyPress
        ' Each keystroke is passed through ZenvozoUtil.Reali, and the character it returns
        ' replaces the typed one.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub RbtCalcCaldaia_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCalc1.CheckedChanged, rbtCalc2.CheckedChanged, rbtCalc3.CheckedChanged

        Dim Obbl As Byte
        ' CheckedChanged also fires on the button being unchecked. Only the newly checked button
        ' acts, and its Tag becomes TipoCalc.
        If CType(sender, RadioButton).Checked _
        Then
            Obbl = CByte(CType(sender, RadioButton).Tag)
            grpCalc1.Visible = False
            grpCalc2.Visible = False
            grpCalc3.Visible = False
            ' The read-only state is reset for every method, so only method 3 with Bmod 1 leaves
            ' txtPhiPn locked.
            txtPhiPn.ReadOnly = False
            cald.TipoCalc = Obbl
            Select Case Obbl
                Case 1
                    grpCalc1.Visible = True
                    ' Types 5, 6, 7, 10 and 11 relabel the power field.
                    ' CboGener0_SelectedIndexChanged applies the same list.
                    If cald.TipoGen = 5 _
                    Or cald.TipoGen = 6 _
                    Or cald.TipoGen = 7 _
                    Or cald.TipoGen = 10 _
                    Or cald.TipoGen = 11 _
                    Then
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
                    If cald.Bmod = 1 Then
                        txtPhiPn.ReadOnly = True
                    End If
                    CaricaGen3()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Copies the generator into the method-1 controls. Setting those controls fires handlers that
    ''' write back into cald: cboGener1 sets TipoGen, chkF2 sets Bubic and chkBpo sets Bpo. For that
    ''' reason, values the handlers could disturb are captured first and restored afterwards.
    ''' </summary>
    Private Sub CaricaGen1()

        Dim eta As Double
        Dim PhiPint As Double
        Dim WauxPn As Double
        Dim WauxPint As Double
        Dim WauxP0 As Double
        Dim P1gnEnv As Double
        With cald
            ' The biomass power and auxiliary-power values are captured here and restored just
            ' before ScriviPnPintP0bm writes them out.
            If .CatGen = ClsGeneratore.EnumCatGen.biomasse Then
                PhiPint = .PhiPint
                WauxPn = .WauxPn
                WauxPint = .WauxPint
                WauxP0 = .WauxP0
            End If
            ' P1gnEnv is captured before any handler runs and is shown at the end from this copy.
            P1gnEnv = cald.P1gnEnv
            txtPhiPn.Text = .PhiPn.ToString()
            If cald.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
                ' EtaBase is saved here and written back after the controls are set.
                eta = CType(cald, ClsBiomasse).EtaBase
            End If

            If .CatGen = ClsGeneratore.EnumCatGen.biomasse Then
                ' TipoGen is 1-based in both combos. For the standard combo, type 12 hides the
                ' fuel panel.
                cboGener1bm.SelectedIndex = .TipoGen - 1
            Else
                cboGener1.SelectedIndex = .TipoGen - 1
                If .TipoGen = 12 Then
                    pnlCombust.Visible = False
                Else
                    pnlCombust.Visible = True
                End If

            End If
            If .F2 = 1 Then
                chkF2.Checked = True
            Else
                chkF2.Checked = False
            End If
            If .F3 = 1 Then
                chkF3.Checked = True
            Else
                chkF3.Checked = False
            End If
            If .F4 = 1 Then
                chkF4.Checked = True
            Else
                chkF4.Checked = False
            End If
            If .F5 = 1 Then
                chkF5.Checked = True
            Else
                chkF5.Checked = False
            End If
            If .F6 = 1 Then
                chkF6.Checked = True
            Else
                chkF6.Checked = False
            End If
            ' F7 is used directly as a 0-based index, while Dt is 1-based.
            cboF7.SelectedIndex = .F7
            cboDT.SelectedIndex = .Dt - 1
            If .Bpo = 1 Then
                chkBpo.Checked = True
            Else
                chkBpo.Checked = False
            End If
            ' The FC value comes from the project's climate data and is shown with two decimals.
            lblFC.Text = Prog.Clima.FC.ToString("0.00")
            If cald.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
                CType(cald, ClsBiomasse).EtaBase = eta
                txtEtaBase.Text = eta.ToString("0.000")
                '2025-03-07
                If CType(cald, ClsBiomasse).BaccInerz = 1 Then
                    chkSerbInerz.Checked = True
                Else
                    chkSerbInerz.Checked = False
                End If
                .PhiPint = PhiPint
                .WauxPn = WauxPn
                .WauxPint = WauxPint
                .WauxP0 = WauxP0
                ScriviPnPintP0bm()
            End If
            ' When BcalcPhiProg is 1, txtPhiProg is left untouched rather than filled from
            ' PhiProg.
            If cald.BcalcPhiProg = 1 Then
                chkCalcPhiProg.Checked = True
            Else
                chkCalcPhiProg.Checked = False
                txtPhiProg.Text = cald.PhiProg.ToString()
            End If

            ' This runs after the checkboxes are set, so it reads Bubic as it stands after
            ' ChkF2_CheckedChanged may have assigned it.
            cboUbic1.SelectedIndex = cald.Bubic - 1

            txtP1g_el.Text = P1gnEnv.ToString()
        End With

        ' The derived values are recomputed once, after every control reflects the generator.
        Call AggGen1()

    End Sub

    Private Sub ChkBpo_CheckedChanged(sender As Object, e As EventArgs) Handles chkBpo.CheckedChanged
        If chkBpo.Checked Then
            cald.Bpo = 1
        Else
            cald.Bpo = 0
        End If
        Call AggGen1()
    End Sub

    Private Sub CboGener0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGener1.SelectedIndexChanged

        ' A cleared selection blanks the efficiency label and leaves TipoGen unchanged.
        If cboGener1.SelectedIndex < 0 _
        Then
            lblEtaGn.Text = ""
            Exit Sub
        End If

        pnlComb.Visible = False
        pnlElettr.Visible = False
        pnlThetaSempl.Visible = False
        pnlCombust.Visible = True

        ' The combo index is 0-based and TipoGen is 1-based.
        cald.TipoGen = CByte(cboGener1.SelectedIndex + 1)
        ' Type 12 shows pnlElettr and pnlThetaSempl, hides the fuel panel and sets IndCombust to
        ' 0, which is why BtnOK_Click skips the fuel check for this type.
        If cald.TipoGen = 12 Then
            pnlElettr.Visible = True
            pnlThetaSempl.Visible = True
            pnlCombust.Visible = False
            cald.IndCombust = 0
        Else
            pnlComb.Visible = True
            ' Every F option is hidden first, and then each type shows its own set. For example,
            ' type 8 shows F2, F5, the F7 panel and the Dt panel, while types 9 to 11 show only
            ' F2.
            chkF2.Visible = False
            chkF3.Visible = False
            chkF4.Visible = False
            chkF5.Visible = False
            chkF6.Visible = False
            pnlF7.Visible = False
            pnlDt.Visible = False
            lblEtaGn.Text = ""

            Select Case cald.TipoGen
                Case 1 To 3 'caldaia tradizionale, condens, bassa temp.
                    chkF2.Visible = True
                    chkF3.Visible = True
                    chkF4.Visible = True
                Case 4    'generatore ad aria calda a gas
                    chkF2.Visible = True
                    chkF4.Visible = True
                Case 5 To 7 'caldaia gas ad aria forzata modulante, BAXI 2015, EcoForz +
                    'riscaldamento ad aria
                    chkF2.Visible = True
                    chkF4.Visible = True
                    chkF5.Visible = True
                    chkF6.Visible = True
                Case 8    'generatore ad aria calda a legna
                    chkF2.Visible = True
                    chkF5.Visible = True
                    pnlF7.Visible = True
                    pnlDt.Visible = True
                Case 9 To 11 'caldaia gasolio modulante, BAXI 2015, caldaiq a gasolio condensazione
                    chkF2.Visible = True
            End Select
        End If
        If cald.TipoGen = 5 _
        Or cald.TipoGen = 6 _
        Or cald.TipoGen = 7 _
        Or cald.TipoGen = 10 _
        Or cald.TipoGen = 11 _
        Then
            lblPhiPn.Text = "Potenza minima regolata"
        Else
            lblPhiPn.Text = "Potenza utile nominale"
        End If

        Call AggGen1()

    End Sub

    Private Sub ChkF2_CheckedChanged(sender As Object, e As EventArgs) Handles chkF2.CheckedChanged

        ' Changing F2 also overwrites the location: checked sets Bubic to 1 and unchecked sets it
        ' to 3, replacing any value chosen in the location combos.
        If chkF2.Checked _
        Then
            cald.F2 = 1
            cald.Bubic = 1
        Else
            cald.F2 = 0
            cald.Bubic = 3
        End If
        Call AggGen1()

    End Sub

End Class
