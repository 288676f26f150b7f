' A dialog that edits one ClsTubo in place. The caller sets tubo, IDimp, IDcirc, IDtubo and
' bServizio before showing it. Each time the form is activated, it rebuilds the location list,
' shows the panels for the service type and loads the fields through Carica. Every handler writes
' its control straight into tubo and then refreshes the values derived from it: Psi, D and Dint,
' or the monthly grids through AggTheta and AggThetaA. OK hides the form only when Psi and L are
' nonzero, while Cancel hides it with Psi set to 0.
Imports torvemex.base

Public Class FrmUtubiAria
    Public tubo As ClsTubo
    Public IDcirc As Integer
    Public IDtubo As Integer
    Public IDimp As Integer
    ''' <summary>
    ''' Compared with ClsGeneratore.enumServ.raffr: that value shows the solar fields (Bsol, Alpha,
    ''' BetaE); any other value shows the flow, extraction/immission and temperature-source fields.
    ''' </summary>
    Public bServizio As Byte

    Private Sub Carica()
        With tubo
            txtDescr.Text = .descr
            ' Psi is saved before the boxes are filled and written back afterwards, because
            ' setting txtD, txtDint and txtLambda fires their TextChanged handlers, which write
            ' into tubo and may change Psi.
            Dim Psi As Double
            Psi = .Psi
            ' Bubic 1 maps to combo index 0, and any other value maps to index Bubic - 8,
            ' mirroring the combo handler; for example, Bubic 10 selects index 2.
            If .Bubic = 1 Then
                cboUbic.SelectedIndex = 0
            Else
                ' An out-of-range index throws here and is swallowed, so the previous selection
                ' stays.
                Try
                    cboUbic.SelectedIndex = .Bubic - 8
                Catch ex As Exception

                End Try
            End If
            txtL.Text = .L.ToString
            If .BcalcPsi = 1 Then
                chkBcalcPsi.Checked = True
            Else
                chkBcalcPsi.Checked = False
            End If
            ' The write-back from TxtD_TextChanged stores the rounded text, so a D of 0.12345
            ' becomes 0.123 in tubo.
            txtD.Text = .D.ToString("0.000")
            txtDint.Text = .Dint.ToString("0.000")
            txtLambda.Text = .LambdaIso.ToString
            .Psi = Psi
            txtPsi.Text = .Psi.ToString("0.000")
            If bServizio = ClsGeneratore.enumServ.raffr Then
                If .Bsol = 1 Then
                    chkSol.Checked = True
                Else
                    chkSol.Checked = False
                End If
                txtAlpha.Text = .Alpha.ToString
                txtBetaE.Text = .BetaE.ToString
            Else
                If .Bestraz = 1 Then
                    rbtCondEstraz.Checked = True
                Else
                    rbtCondImmiss.Checked = True
                End If
                txtQv.Text = .Qve.ToString
                ' IDtuboTheta = -1 is the value that marks chkUta as checked.
                If .IDtuboTheta = -1 Then
                    chkUta.Checked = True
                Else
                    chkUta.Checked = False
                End If
                If .bThetaProg = 1 Then
                    rbtThetaProg.Checked = True
                Else
                    rbtThetaCond.Checked = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Recomputes the twelve monthly values with CalcThetaIn when Bestraz is 0, otherwise with
    ''' CalcThetaOut. Month i goes to grid row i - 1, so the grid must already have twelve rows.
    ''' </summary>
    Private Sub AggTheta()
        Dim i As Integer
        With tubo
            If .Bestraz = 0 Then
                For i = 1 To 12
                    .CalcThetaIn(i)
                Next i
            Else
                For i = 1 To 12
                    .CalcThetaOut(i)
                Next i
            End If
        End With
        With grdTheta
            For i = 1 To 12
                ' Column 0 comes from tubo's default indexer and column 1 from ThetaOut.
                .Rows(i - 1).Cells(0).Value = tubo(i).ToString("0.0")
                .Rows(i - 1).Cells(1).Value = tubo.ThetaOut(i).ToString("0.0")
            Next i
        End With
    End Sub

    Private Sub TxtD_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtD.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Setting txtPsi.Text in code does not fire its KeyUp handler, so tubo.Psi is not re-parsed
    ''' here and the grid is not refreshed.
    ''' </summary>
    Private Sub TxtD_TextChanged(sender As Object, e As EventArgs) Handles txtD.TextChanged
        tubo.D = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtD.Text))
        txtPsi.Text = tubo.Psi.ToString("0.000")
    End Sub

    Private Sub TxtLambda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLambda.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        'controllare
        If tubo.Psi = 0 Then
            MessageBox.Show("Inserire la trasmittanza lineica")
            txtPsi.Focus()
            Exit Sub
        End If
        If tubo.L = 0 Then
            MessageBox.Show("Inserire la lunghezza")
            txtL.Focus()
            Exit Sub
        End If
        ' Hide keeps the instance alive, so the caller can still read tubo and the fields.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' This handler runs on every activation, so every item from index 1 upward is removed and
    ''' rebuilt from zoneU; item 0, the first location, is kept.
    ''' </summary>
    Private Sub FrmUtubiAria_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        With cboUbic
            For i As Integer = .Items.Count - 1 To 1 Step -1
                .Items.RemoveAt(i)
            Next i
            For Each zona As ClsZona In Prog.edif.zoneU
                Dim item As New ClsCboItem
                item.testo = "Corrente in ambiente non climatizzato: " & zona.Descr
                ' The zone's Btr is stored as an integer in thousandths, so 0.6 becomes 600.
                item.indice = CInt(zona.Btr * 1000)
                .Items.Add(item)
            Next

            ' With no zones listed, only item 0 remains and it is selected.
            If .Items.Count = 1 Then .SelectedIndex = 0
        End With
        If bServizio = ClsGeneratore.enumServ.raffr Then
            pnlPortata.Visible = False
            grpThetaA.Visible = False
            pnlBestraz.Visible = False
            chkSol.Visible = True
            If chkSol.Checked Then grpSol.Visible = True
        Else
            chkSol.Visible = False
            grpSol.Visible = False
            pnlPortata.Visible = True
            grpThetaA.Visible = True
            pnlBestraz.Visible = True
        End If
        ' Carica runs after the list is rebuilt, so the Bubic - 8 index can reach the zone items.
        Carica()
    End Sub

    Private Sub CboThetaA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUbic.SelectedIndexChanged
        If cboUbic.SelectedIndex >= 0 Then
            If cboUbic.SelectedIndex = 0 Then
                tubo.Bubic = 1
            Else
                ' Index 1 gives Bubic 9, index 2 gives 10, and so on.
                tubo.Bubic = CByte(cboUbic.SelectedIndex + 8)
            End If
            ' For a zone, Btr is the complement of the stored thousandths: an indice of 600 gives
            ' Btr 0.4.
            If tubo.Bubic > 8 Then tubo.Btr = 1 - CType(cboUbic.SelectedItem, ClsCboItem).indice / 1000
            If tubo.Bubic = 1 Then
                chkSol.Enabled = True
            Else
                ' Unchecking fires ChkSol_CheckedChanged, which sets Bsol to 0, so only location 1
                ' keeps the solar option.
                chkSol.Checked = False
                chkSol.Enabled = False
            End If
            AggThetaA()
        End If
    End Sub

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)


        ZenvozoForm.MesiGrd(grdTheta, 0)
        ZenvozoForm.MesiGrd(grdThetaA, 0)
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtL.KeyPress, txtPsi.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtU_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPsi.KeyUp
        ' Psi is read back only on KeyUp, that is when the user types, so values set in code never
        ' overwrite tubo.Psi.
        tubo.Psi = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPsi.Text))
        AggTheta()
    End Sub

    Private Sub TxtL_TextChanged(sender As Object, e As EventArgs) Handles txtL.TextChanged
        tubo.L = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtL.Text))
        AggTheta()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        ' Only Psi is cleared; values already written into tubo by the other handlers stay.
        tubo.Psi = 0
        Me.Hide()
    End Sub

    Private Sub ChkBcalcPsi_CheckedChanged(sender As Object, e As EventArgs) Handles chkBcalcPsi.CheckedChanged
        If chkBcalcPsi.Checked Then
            ' BcalcPsi is set before the location check, so it stays 1 even when the method
            ' returns early.
            tubo.BcalcPsi = 1
            If cboUbic.SelectedIndex < 0 Then
                MsgBox("Selezionare la posizione della tubazione")
                cboUbic.Focus()
                Exit Sub
            End If
            grpTrasm.Visible = True
            txtPsi.Text = tubo.Psi.ToString("0.000")
            txtPsi.ReadOnly = True
            AggTheta()
        Else
            tubo.BcalcPsi = 0
            grpTrasm.Visible = False
            txtPsi.ReadOnly = False
        End If
    End Sub

    Private Sub TxtQv_TextChanged(sender As Object, e As EventArgs) Handles txtQv.TextChanged
        tubo.Qve = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtQv.Text))
        AggTheta()
    End Sub

    Private Sub RbtThetaProg_CheckedChanged(sender As Object, e As EventArgs) Handles rbtThetaProg.CheckedChanged, rbtThetaCond.CheckedChanged
        Dim rbt As RadioButton
        rbt = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            ' The RadioButton's Tag supplies the value stored in bThetaProg.
            tubo.bThetaProg = rbt.Tag
            ' IDimp is used 1-based, hence the -1 when indexing impRisc.
            Prog.edif.impRisc(IDimp - 1).CalcThetaAtubo(tubo, IDcirc, IDtubo)
            If tubo.bThetaProg = 1 Then
                ' Selecting source ducts is possible only when bThetaProg is not 1.
                btnSelTubi.Enabled = False
            Else
                btnSelTubi.Enabled = True
            End If
            AggTheta()
        End If
    End Sub

    Private Sub TxtA_TextChanged(sender As Object, e As EventArgs) Handles txtA.TextChanged
        tubo.A = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtA.Text))
        ' Writing txtD and txtDint fires their handlers, which store the rounded values in tubo
        ' and refresh the Psi box.
        txtD.Text = tubo.D.ToString("0.000")
        txtDint.Text = tubo.Dint.ToString("0.000")
    End Sub

    Private Sub TxtLambda_TextChanged(sender As Object, e As EventArgs) Handles txtLambda.TextChanged
        tubo.LambdaIso = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtLambda.Text))
        txtPsi.Text = tubo.Psi.ToString("0.000")
    End Sub

    Private Sub TxtDint_TextChanged(sender As Object, e As EventArgs) Handles txtDint.TextChanged
        tubo.Dint = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtDint.Text))
        txtPsi.Text = tubo.Psi.ToString("0.000")
    End Sub

    Private Sub ChkBcalcD_CheckedChanged(sender As Object, e As EventArgs) Handles chkBcalcD.CheckedChanged
        If chkBcalcD.Checked Then
            tubo.BcalcD = 1
            txtD.ReadOnly = True
            txtDint.ReadOnly = True
            ' The computed diameters are shown, and their handlers then write the rounded values
            ' back into tubo.
            txtD.Text = tubo.D.ToString("0.000")
            txtDint.Text = tubo.Dint.ToString("0.000")
            txtPsi.Text = tubo.Psi.ToString("0.000")
            grpRett.Visible = True
        Else
            tubo.BcalcD = 0
            txtD.ReadOnly = False
            txtDint.ReadOnly = False
            grpRett.Visible = False
        End If
    End Sub

    Private Sub TxtB_TextChanged(sender As Object, e As EventArgs) Handles txtB.TextChanged
        tubo.B = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtB.Text))
        txtD.Text = tubo.D.ToString("0.000")
        txtDint.Text = tubo.Dint.ToString("0.000")
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        tubo.descr = txtDescr.Text.Trim
    End Sub

    Private Sub ChkSol_CheckedChanged(sender As Object, e As EventArgs) Handles chkSol.CheckedChanged
        If chkSol.Checked Then
            tubo.Bsol = 1
            grpSol.Visible = True
        Else
            tubo.Bsol = 0
            grpSol.Visible = False
        End If
        AggThetaA()
    End Sub

    Private Sub TxtSol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBetaE.KeyPress, txtAlpha.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtAlpha_TextChanged(sender As Object, e As EventArgs) Handles txtAlpha.TextChanged
        tubo.Alpha = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtAlpha.Text))
        AggThetaA()
    End Sub

    Private Sub TxtBetaE_TextChanged(sender As Object, e As EventArgs) Handles txtBetaE.TextChanged
        tubo.BetaE = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtBetaE.Text))
        AggThetaA()
    End Sub

    ''' <summary>
    ''' Only reads ThetaA for months 1 to 12 into column 0, with no recalculation step here.
    ''' </summary>
    Private Sub AggThetaA()
        Dim i As Integer
        For i = 1 To 12
            grdThetaA.Rows(i - 1).Cells(0).Value = tubo.ThetaA(i).ToString("0.0")
        Next
    End Sub

    Private Sub TxtSpessIso_TextChanged(sender As Object, e As EventArgs) Handles txtSpessIso.TextChanged
        tubo.SpessIso = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtSpessIso.Text))
        txtD.Text = tubo.D.ToString("0.000")
        txtDint.Text = tubo.Dint.ToString("0.000")
    End Sub

    Private Sub RbtCond_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCondEstraz.CheckedChanged, rbtCondImmiss.CheckedChanged
        Dim rbt As RadioButton
        rbt = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            ' The Tag supplies Bestraz, which also chooses CalcThetaIn or CalcThetaOut in
            ' AggTheta.
            tubo.Bestraz = rbt.Tag
            Prog.edif.impRisc(IDimp - 1).CalcThetaAtubo(tubo, IDcirc, IDtubo)
            If tubo.Bestraz = 1 Then
                lblTempInOut.Text = "Temperatura in ingresso"
            Else
                lblTempInOut.Text = "Temperatura in uscita"
            End If
            AggTheta()
        End If
    End Sub

    Private Sub BtnSelTubi_Click(sender As Object, e As EventArgs) Handles btnSelTubi.Click
        With FrmAssocTubiAria
            .IDimp = IDimp
            .IDcirc = IDcirc
            .IDtubo = IDtubo
            .bEstraz = tubo.Bestraz
            .ShowDialog()
            ' After the dialog closes, the temperatures are recomputed. Setting txtQv fires
            ' TxtQv_TextChanged, which re-parses Qve and calls AggTheta, so the grid is refreshed
            ' twice.
            Prog.edif.impRisc(IDimp - 1).CalcThetaAtubo(tubo, IDcirc, IDtubo)
            txtQv.Text = tubo.Qve.ToString
            AggTheta()
        End With
    End Sub

    Private Sub ChkUta_CheckedChanged(sender As Object, e As EventArgs) Handles chkUta.CheckedChanged
        If chkUta.Checked Then
            tubo.IDtuboTheta = -1
        Else
            ' -1 is the UTA marker. Unchecking turns only that marker into 0 and keeps any other
            ' duct id already stored.
            If tubo.IDtuboTheta = -1 Then
                tubo.IDtuboTheta = 0
            End If
        End If
    End Sub
End Class
