' A Windows Forms dialog that edits the ClsTubo object held in the public field tubo, so that
' field must be set before the form is shown. Each activation rebuilds the location and zone lists
' from Prog.edif.zoneU and then calls carica, which copies tubo into the controls. From then on,
' each control's change handler writes its value straight back into tubo and redisplays the values
' tubo derives from it, such as Psi, PsiNiso, Krh, Leq, SpessIso and the monthly ThetaA grid.
' Insulation layers are edited in tubo.isolanti, followed by CalcPsi and aggiorna. OK and Cancel
' only hide the form.
Imports torvemex.base

Public Class frmUtubiAcqua
    Public tubo As ClsTubo

    ''' <summary>
    ''' Fills every control from tubo. Assigning to a control fires its handler, which writes back
    ''' into tubo and can recompute derived values. For that reason, Psi, Krh and the twelve ThetaA
    ''' values are saved first and then shown (ThetaA is also written back) after the handlers have
    ''' run.
    ''' </summary>
    Private Sub carica()

        With tubo

            txtDescr.Text = .descr

            Dim psi As Double = .Psi
            Dim lInf As Double = .PsiNiso
            Dim krh As Double = .Krh

            Dim Theta(12) As Double
            For m As Byte = 1 To 12
                Theta(m) = .ThetaA(m)
            Next
            Dim lamG As Double

            ' Bubic is 1-based and the combo index is 0-based. When the index changes,
            ' cboUbic_SelectedIndexChanged adds or removes the "Esterno" zone entry before the
            ' zone selection below tests for it.
            cboUbic.SelectedIndex = .Bubic - 1
            ' IDnonRisc 0 means no zone. In that case the trailing "Esterno" item is selected if
            ' present: with 3 zones, Count is 4 and index 3 is selected.
            If .IDnonRisc > 0 Then
                cboZoneU.SelectedIndex = .IDnonRisc - 1
            ElseIf cboZoneU.Items.Count > Prog.edif.zoneU.Count Then
                cboZoneU.SelectedIndex = Prog.edif.zoneU.Count
            End If

            txtL.Text = .L.ToString

            ' chkStaff_CheckedChanged stores 1.1 when checked and 1 otherwise, so any factor above
            ' 1 maps to checked.
            If .fStaff > 1 Then
                chkStaff.Checked = True
            Else
                chkStaff.Checked = False
            End If
            updValv.Value = .NrValv
            updPompe.Value = .NrPompe
            updBocch.Value = .NrBocch

            If .BcalcPsi = 1 Then
                chkBcalcPsi.Checked = True
            Else
                chkBcalcPsi.Checked = False
            End If
            ' txtDint holds D as stored, while txtD shows it times 1000. Both TextChanged handlers
            ' write tubo.D, and txtD divides by 1000, so both end at the same value: 0.025 shows
            ' "25" in txtD and writes back 0.025.
            txtDint.Text = .D.ToString
            txtD.Text = (.D * 1000).ToString
            ' Bisol maps directly to the combo index, with no offset, unlike Bubic.
            cboBisol.SelectedIndex = .Bisol
            txtLambdaIso.Text = .LambdaIso.ToString

            txtZ.Text = .Z.ToString
            ' Saved before the soil radio button is set, because rbtTerr_CheckedChanged shows the
            ' LambdaG that follows from TipoTerr. Writing lamG into txtLambdaG afterwards stores
            ' the saved conductivity back into tubo.
            lamG = .LambdaG
            Select Case .TipoTerr
                Case 1
                    rbtTerrArg.Checked = True
                Case 2
                    rbtTerrSab.Checked = True
                Case 3
                    rbtTerrRoc.Checked = True
            End Select
            txtUe.Text = .Ue.ToString
            txtUi.Text = .Ui.ToString
            txtLambdaG.Text = lamG.ToString
            If .Bcoppia = 1 Then
                chkCoppia.Checked = True
            Else
                chkCoppia.Checked = False
            End If
            txtE.Text = .E.ToString
            txtKrh.Text = krh.ToString("0.00")

            ' Restores the ThetaA values saved above, which the combo handlers may have changed
            ' while redrawing the grid.
            For m As Byte = 1 To 12
                .ThetaA(m) = Theta(m)
                grdThetaA.Rows(m - 1).Cells(0).Value = .ThetaA(m).ToString("0.0")
            Next

            aggiorna()

            ' txtPsi has no TextChanged handler, so this only displays the saved value; tubo.Psi
            ' keeps whatever aggiorna and the handlers left.
            txtPsi.Text = psi.ToString("0.000")

        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the layer grid from tubo.isolanti, with row headers 1-based and thickness shown in
    ''' mm. It sets updNr one past the last row, so a new layer is appended by default: with 2
    ''' layers updNr becomes 3, and btnAgg_Click then calls Add.
    ''' </summary>
    Private Sub aggiorna()
        With grdIsol
            .Rows.Clear()
            For m As Integer = 1 To tubo.isolanti.Count
                .Rows.Add()
                Dim isolante As ClsMateriale = tubo.isolanti(m - 1)
                .Rows(m - 1).HeaderCell.Value = m.ToString
                .Rows(m - 1).Cells(0).Value = isolante.Lambda
                .Rows(m - 1).Cells(1).Value = isolante.Spess * 1000
            Next
            updNr.Value = .Rows.Count + 1
        End With

        txtPsi.Text = tubo.Psi.ToString("0.000")
        txtUnIso.Text = tubo.PsiNiso.ToString("0.000")

        ' Stays disabled until a grid row is clicked.
        btnElim.Enabled = False

    End Sub

    Private Sub txtD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtD.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub txtD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtD.TextChanged
        ' The text is in millimetres and D is in metres: "25" gives 0.025.
        tubo.D = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtD.Text)) / 1000
        lblSpessIso.Text = tubo.SpessIso.ToString("0.0")

        txtPsi.Text = tubo.Psi.ToString("0.000")
        txtUnIso.Text = tubo.PsiNiso.ToString("0.000")
    End Sub
    Private Sub rbtTerr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rbtTerrArg.CheckedChanged, rbtTerrSab.CheckedChanged, rbtTerrRoc.CheckedChanged
        Dim rdbInput As RadioButton = CType(sender, RadioButton)
        ' CheckedChanged fires for both the button being cleared and the one being set, so only
        ' the newly checked button's Tag is stored as TipoTerr.
        If rdbInput.Checked Then
            tubo.TipoTerr = rdbInput.Tag
            txtLambdaG.Text = tubo.LambdaG.ToString("0.0")
        End If
    End Sub
    Private Sub chkCoppia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCoppia.CheckedChanged
        If chkCoppia.Checked Then
            tubo.Bcoppia = 1
            pnlE.Visible = True
        Else
            tubo.Bcoppia = 0
            pnlE.Visible = False
        End If

        txtPsi.Text = tubo.Psi.ToString("0.000")
        txtUnIso.Text = tubo.PsiNiso.ToString("0.000")
    End Sub
    Private Sub txtE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtE.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub txtE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtE.TextChanged
        tubo.E = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtE.Text))
        txtPsi.Text = tubo.Psi.ToString("0.000")
        txtUnIso.Text = tubo.PsiNiso.ToString("0.000")
    End Sub
    Private Sub txtZ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZ.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub txtZ_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZ.TextChanged
        tubo.Z = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtZ.Text))
        txtPsi.Text = tubo.Psi.ToString("0.000")
        txtUnIso.Text = tubo.PsiNiso.ToString("0.000")
    End Sub
    Private Sub txtLambdaG_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLambdaG.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub txtLambdaG_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLambdaG.TextChanged
        tubo.LambdaG = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtLambdaG.Text))
        txtPsi.Text = tubo.Psi.ToString("0.000")
        txtUnIso.Text = tubo.PsiNiso.ToString("0.000")
    End Sub

    Private Sub txtLambda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLambda.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub txtSpess_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpess.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Presets txtLambda with a conductivity for the chosen material. The box stays editable before
    ''' the layer is added.
    ''' </summary>
    Private Sub cboIsol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIsol.SelectedIndexChanged
        If cboIsol.SelectedIndex < 0 Then Return
        Select Case cboIsol.SelectedIndex
            Case 0 'Espansi a cella chiusa
                txtLambda.Text = 0.04.ToString
            Case 1 'Lana di vetro massa 50
                txtLambda.Text = 0.045.ToString
            Case 2 'Lana di vetro massa 100
                txtLambda.Text = 0.042.ToString
            Case 3 'Lana di roccia
                txtLambda.Text = 0.06.ToString
            Case 4 'PU espanso
                txtLambda.Text = 0.042.ToString
        End Select
    End Sub
    ''' <summary>
    ''' Adds a layer from txtLambda and txtSpess at position updNr. Thickness is typed in mm and
    ''' stored in metres. A position inside the list inserts there and shifts later layers down:
    ''' with 2 layers, nr 1 inserts at index 0. Any larger position appends.
    ''' </summary>
    Private Sub btnAgg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgg.Click
        If ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtLambda.Text)) = 0 Then
            MsgBox("Inserire la conduttività")
            txtLambda.Focus()
            Return
        End If
        If ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtSpess.Text)) = 0 Then
            MsgBox("Inserire lo spessore")
            txtSpess.Focus()
            Return
        End If
        If updNr.Value = 0 Then
            MsgBox("Selezionare lo strato")
            updNr.Focus()
            Return
        End If
        Dim nr As Integer = updNr.Value

        Dim Materiale As New ClsMateriale
        With Materiale
            .Lambda = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtLambda.Text))
            .Spess = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtSpess.Text)) / 1000
        End With
        If nr > tubo.isolanti.Count Then
            tubo.isolanti.Add(Materiale)
        Else
            tubo.isolanti.Insert(nr - 1, Materiale)
        End If

        ' Recalculates before aggiorna, which displays tubo.Psi.
        tubo.CalcPsi()

        aggiorna()

    End Sub

    ''' <summary>
    ''' A header click gives RowIndex -1, so updNr shows 0, which btnElim_Click rejects.
    ''' </summary>
    Private Sub grdIsol_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdIsol.CellClick
        updNr.Text = (e.RowIndex + 1).ToString
        btnElim.Enabled = True
    End Sub
    Private Sub btnElim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElim.Click
        Dim nr As Integer = updNr.Value
        ' updNr is 1-based; anything outside 1 to the layer count is refused before the
        ' confirmation prompt.
        If nr < 1 Or nr > tubo.isolanti.Count Then
            MsgBox("Selezionare lo strato da eliminare")
            updNr.Focus()
            Return
        End If
        If MsgBox("Eliminare lo strato " & nr & "?", MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.No Then Return

        tubo.isolanti.RemoveAt(nr - 1)

        tubo.CalcPsi()

        aggiorna()

    End Sub
    ''' <summary>
    ''' Accepts only when both Psi and L are nonzero. Hide keeps the form instance and tubo alive.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If tubo.Psi = 0 Then
            MessageBox.Show("Inserire la trasmittanza lineica")
            txtPsi.Focus()
            Return
        End If
        If tubo.L = 0 Then
            MessageBox.Show("Inserire la lunghezza")
            txtL.Focus()
            Return
        End If

        Me.Hide()
    End Sub
    ''' <summary>
    ''' Runs on every activation, so the lists are rebuilt and carica reloads all controls from tubo
    ''' each time. The ninth location item (Bubic 9) exists only while there are zones.
    ''' </summary>
    Private Sub frmUtubiAcqua_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        With cboUbic
            If Prog.edif.zoneU.Count = 0 Then
                If .Items.Count = 9 Then .Items.RemoveAt(8)
            Else
                If .Items.Count < 9 Then .Items.Add("Corrente in ambiente non climatizzato")
            End If
        End With

        With cboZoneU
            .Items.Clear()
            Dim cboItem As ClsCboItem
            Dim m As Integer
            ' CalcBtr is called with the zone's position, counted by m in list order. Btr is then
            ' stored scaled by 1000 in indice, and cboZoneU_SelectedIndexChanged divides it back:
            ' 0.8 becomes 800 and then 0.8 again.
            For Each zona As ClsZona In Prog.edif.zoneU
                cboItem = New ClsCboItem
                With cboItem
                    .testo = zona.Descr
                    Prog.edif.CalcBtr(m) : m += 1
                    .indice = zona.Btr * 1000 'Btr è nr puro
                End With
                .Items.Add(cboItem)
            Next
        End With

        carica()

    End Sub

    ''' <summary>
    ''' Stores the location and redraws Krh and ThetaA, then sets which panels fit it. And binds
    ''' tighter than Or, so pnlIncass shows for Bubic 4 to 8 or 10; grpU shows only for 6 and
    ''' grpLambdaG only for 8.
    ''' </summary>
    Private Sub cboUbic_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUbic.SelectedIndexChanged
        If cboUbic.SelectedIndex < 0 Then Return

        tubo.Bubic = cboUbic.SelectedIndex + 1

        txtKrh.Text = tubo.Krh.ToString("0.00")

        For m As Byte = 1 To 12
            grdThetaA.Rows(m - 1).Cells(0).Value = tubo.ThetaA(m).ToString("0.0")
        Next

        If tubo.Bubic > 3 And tubo.Bubic < 9 Or tubo.Bubic = 10 Then
            pnlIncass.Visible = True
            If tubo.Bubic = 6 Then
                grpU.Visible = True
            Else
                grpU.Visible = False
            End If
            If tubo.Bubic = 8 Then
                grpLambdaG.Visible = True
            Else
                grpLambdaG.Visible = False
            End If
        Else
            pnlIncass.Visible = False
        End If

        cboZoneU.Visible = False

        ' The zone list shows for Bubic 5, 6 and 9 or above, and only when zones exist. Bubic 9
        ' drops the trailing "Esterno" item, and the others add it once: with 3 zones and Bubic 5,
        ' "Esterno" becomes index 3.
        If tubo.Bubic = 5 Or tubo.Bubic = 6 Or tubo.Bubic >= 9 Then
            If Prog.edif.zoneU.Count > 0 Then
                cboZoneU.Visible = True
                If tubo.Bubic = 9 Then
                    If cboZoneU.Items.Count > Prog.edif.zoneU.Count Then
                        'togliamo la riga Esterno
                        cboZoneU.Items.RemoveAt(cboZoneU.Items.Count - 1)
                    End If
                Else
                    If cboZoneU.Items.Count = Prog.edif.zoneU.Count Then
                        cboZoneU.Items.Add("Esterno")
                    End If
                End If

            End If
        End If

    End Sub

    Public Sub New()
        InitializeComponent()

        Prog.ColForm(Me)

        ' The ThetaA loops address rows 0 to 11 of grdThetaA, one per month.
        ZenvozoForm.MesiGrd(grdThetaA, 0)

    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtL.KeyPress, txtPsi.KeyPress, txtUnIso.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Psi is written back only on keystrokes, so code that assigns txtPsi.Text changes the display
    ''' without touching tubo.Psi.
    ''' </summary>
    Private Sub txtU_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPsi.KeyUp
        tubo.Psi = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPsi.Text))
    End Sub
    Private Sub txtL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL.TextChanged
        tubo.L = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtL.Text))
    End Sub
    Private Sub txtUnIso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnIso.TextChanged
        tubo.PsiNiso = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtUnIso.Text))
    End Sub
    Private Sub chkStaff_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStaff.CheckedChanged
        If chkStaff.Checked Then
            tubo.fStaff = 1.1  '10%
        Else
            tubo.fStaff = 1
        End If
    End Sub
    Private Sub updValv_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updValv.ValueChanged
        tubo.NrValv = updValv.Value

        ' Leq is refreshed after each fitting count changes.
        lblLeq.Text = tubo.Leq.ToString
    End Sub
    Private Sub updPompe_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updPompe.ValueChanged
        tubo.NrPompe = updPompe.Value
        lblLeq.Text = tubo.Leq.ToString
    End Sub
    Private Sub updBocch_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updBocch.ValueChanged
        tubo.NrBocch = updBocch.Value
        lblLeq.Text = tubo.Leq.ToString
    End Sub
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Leaves tubo.Psi at 0, the value btnOK_Click refuses.
        tubo.Psi = 0
        Me.Hide()
    End Sub
    Private Sub txtDint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDint.TextChanged
        ' Unlike txtD, this takes D as typed, with no conversion, and does not refresh
        ' lblSpessIso.
        tubo.D = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtDint.Text))

        txtPsi.Text = tubo.Psi.ToString("0.000")
    End Sub
    Private Sub chkBcalcPsi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBcalcPsi.CheckedChanged
        If chkBcalcPsi.Checked Then
            ' BcalcPsi is set before the location check, so with no location it stays 1 while the
            ' panels stay hidden. When computed, Psi is read-only; TipoCalcPsi 1 shows pnlDint,
            ' and any other value shows grpTrasm.
            tubo.BcalcPsi = 1
            If cboUbic.SelectedIndex < 0 Then
                MsgBox("Selezionare la posizione della tubazione")
                cboUbic.Focus()
                Return
            End If
            If tubo.TipoCalcPsi = 1 Then
                pnlDint.Visible = True
            Else
                grpTrasm.Visible = True
            End If
            txtPsi.ReadOnly = True

        Else
            tubo.BcalcPsi = 0
            pnlDint.Visible = False
            grpTrasm.Visible = False
            txtPsi.ReadOnly = False
        End If
    End Sub
    Private Sub cboBisol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBisol.SelectedIndexChanged
        If cboBisol.SelectedIndex < 0 Then Return

        tubo.Bisol = cboBisol.SelectedIndex

        ' 0 hides both insulation groups and 1 shows grpIsol412 and hides pnlIncass. 2 shows
        ' grpIsol, and pnlIncass returns for the same Bubic values as in
        ' cboUbic_SelectedIndexChanged.
        Select Case tubo.Bisol
            Case 0
                grpIsol.Visible = False
                grpIsol412.Visible = False
            Case 1
                grpIsol.Visible = False
                grpIsol412.Visible = True
                pnlIncass.Visible = False
            Case 2
                grpIsol.Visible = True
                grpIsol412.Visible = False
                If tubo.Bubic > 3 And tubo.Bubic < 9 Or tubo.Bubic = 10 Then
                    pnlIncass.Visible = True
                End If
        End Select

        txtPsi.Text = tubo.Psi.ToString("0.000")

        txtUnIso.Text = tubo.PsiNiso.ToString("0.000")

    End Sub
    Private Sub txtLambdaIso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLambdaIso.TextChanged
        tubo.LambdaIso = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtLambdaIso.Text))
        lblSpessIso.Text = tubo.SpessIso.ToString("0.0")
    End Sub
    ''' <summary>
    ''' Ue and Ui feed Krh, so its display is refreshed; their group shows only for Bubic 6.
    ''' </summary>
    Private Sub txtUe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUe.TextChanged
        tubo.Ue = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtUe.Text))
        txtKrh.Text = tubo.Krh.ToString("0.00")
    End Sub
    Private Sub txtU_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUi.KeyPress, txtUe.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub txtUi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUi.TextChanged
        tubo.Ui = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtUi.Text))
        txtKrh.Text = tubo.Krh.ToString("0.00")
    End Sub
    Private Sub cboZoneU_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZoneU.SelectedIndexChanged
        If cboZoneU.SelectedIndex < 0 Then Return

        ' IDnonRisc is 1-based. An index past the zones is the "Esterno" item, which resets
        ' IDnonRisc to 0 and Btr to 1: with 3 zones, index 3 gives 4, which exceeds 3.
        tubo.IDnonRisc = cboZoneU.SelectedIndex + 1

        If tubo.IDnonRisc > Prog.edif.zoneU.Count Then
            tubo.IDnonRisc = 0
            tubo.Btr = 1
        Else
            tubo.Btr = CType(cboZoneU.SelectedItem, ClsCboItem).indice / 1000
        End If

        txtKrh.Text = tubo.Krh.ToString("0.00")

        For m As Byte = 1 To 12
            grdThetaA.Rows(m - 1).Cells(0).Value = tubo.ThetaA(m).ToString("0.0")
        Next

    End Sub
    Private Sub txtKrh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKrh.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' As with txtPsi, Krh is written back only on keystrokes, so the values code assigns to txtKrh
    ''' are display only.
    ''' </summary>
    Private Sub txtKrh_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKrh.KeyUp
        tubo.Krh = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtKrh.Text))
    End Sub
    Private Sub txtDescr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescr.TextChanged
        tubo.descr = txtDescr.Text
    End Sub

    Private Sub grdThetaA_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdThetaA.CellEndEdit
        If e.RowIndex >= 0 Then
            With grdThetaA.Rows(e.RowIndex).Cells(0)
                ZenvozoForm.ValCella(.Value, 0, -1, 0)
                ' Grid rows are 0-based and ThetaA is indexed by month from 1, so row 0 sets
                ' ThetaA(1).
                tubo.ThetaA(e.RowIndex + 1) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdThetaA.Rows(e.RowIndex).Cells(0).Value.ToString))
            End With
        End If
    End Sub
End Class
