' Keeps the eta correction controls of the pump form in step with the pdc object's ValEta,
' BcorrEta, Bvalv, BsettIns, ThetaOut, Anno and catasto values. CaricaCorrEta picks one of four
' group boxes from pdc.IndElemIn and pdc.IndElemOut and fills it. For each value it either takes a
' default from a text box or writes a stored value back into the box. The text box, combo and
' check box handlers write each edit into pdc, show pdc.CorrEta with three decimals in the
' matching label, then call Aggiorna. Controls are tied to eta indices, labels and group boxes
' only through their Tag values, so the tags within a group must agree.
Imports System.Math
Imports System.Windows.Forms
Imports torvemex.base

Partial Public Class FrmPompaC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every eta text box: the box's Tag holds the eta index, so the typed value is
    ''' stored in pdc.ValEta at that index. Val gives 0 when the text does not start with a number.
    ''' The handler does nothing while bLoading is True.
    ''' </summary>
    Private Sub TxtEta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEta3ArAr.TextChanged, txtEta4ArAr.TextChanged, txtEta5ArAr.TextChanged, txtEta5AcAr.TextChanged, txtEta4AcAr.TextChanged, txtEta3AcAr.TextChanged, txtEta7AcAr.TextChanged, txtEta6AcAr.TextChanged, txtEta2ArAc.TextChanged, txtEta5ArAc.TextChanged, txtEta4ArAc.TextChanged, txtEta3ArAc.TextChanged, txtEta6ArAc.TextChanged, txtEta6AcAc.TextChanged, txtEta3AcAc.TextChanged, txtEta2AcAc.TextChanged, txtEta5AcAc.TextChanged, txtEta4AcAc.TextChanged, txtEta7AcAc.TextChanged
        If bLoading = False Then

            Dim txtE As TextBox = CType(sender, TextBox)
            Dim iEta As Integer = txtE.Tag
            pdc.ValEta(iEta) = Val(VirgPunto(txtE.Text))

            ' Only labels in the same container whose Tag string equals the box's Tag are updated;
            ' labels with no Tag are skipped, so ToString is never called on Nothing.
            For Each oCtr As Object In txtE.Parent.Controls
                If oCtr.GetType.Name = "Label" Then
                    If Not CType(oCtr, Label).Tag Is Nothing Then
                        If CType(oCtr, Label).Tag.ToString = txtE.Tag.ToString Then
                            CType(oCtr, Label).Text = pdc.CorrEta(iEta).ToString("0.000")
                        End If
                    End If
                End If
            Next
            Aggiorna()
        End If
    End Sub


    ''' <summary>
    ''' The selected index itself is stored as eta 2, so having no selection stores -1. There is no
    ''' bLoading check here, so setting SelectedIndex in CaricaCorrEta also runs this handler.
    ''' </summary>
    Private Sub CboEta2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEta2ArAr.SelectedIndexChanged, cboEta2AcAr.SelectedIndexChanged
        Dim cboC As ComboBox = CType(sender, ComboBox)
        pdc.ValEta(2) = cboC.SelectedIndex
        For Each oCtr As Object In cboC.Parent.Controls
            If oCtr.GetType.Name = "Label" Then
                If Not CType(oCtr, Label).Tag Is Nothing Then
                    If CType(oCtr, Label).Tag.ToString = cboC.Tag.ToString Then
                        CType(oCtr, Label).Text = pdc.CorrEta(2).ToString("0.000")
                    End If
                End If
            End If
        Next
        Aggiorna()
    End Sub
    ''' <summary>
    ''' Shows only the group for the in/out element pair: 2/2 gives AcAc, 2/other gives AcAr,
    ''' other/2 gives ArAc and other/other gives ArAr. For each eta, a stored 0 counts as unset and
    ''' the box's current text is copied into pdc. Otherwise the stored value is written to the box
    ''' and the change handler is run to refresh its label. Optional etas are loaded only when
    ''' BcorrEta(i) is 1; if not, their check box is cleared.
    ''' </summary>
    Private Sub CaricaCorrEta()

        grpEtaArAr.Visible = False
        grpEtaArAc.Visible = False
        grpEtaAcAr.Visible = False
        grpEtaAcAc.Visible = False

        Dim chkC As New CheckBox
        Dim txtE As New TextBox

        ' Cleared before filling so that the TxtEta_TextChanged calls below are not skipped.
        bLoading = False

        If pdc.IndElemIn = 2 Then
            If pdc.IndElemOut = 2 Then
                grpEtaAcAc.Visible = True
                For i As Integer = 2 To 3
                    Select Case i
                        Case 2
                            txtE = txtEta2AcAc
                        Case 3
                            txtE = txtEta3AcAc
                    End Select
                    If pdc.ValEta(i) = 0 Then
                        pdc.ValEta(i) = Val(VirgPunto(txtE.Text))
                    Else
                        txtE.Text = pdc.ValEta(i).ToString
                        TxtEta_TextChanged(txtE, Nothing)
                    End If
                Next
                For i As Integer = 4 To 7
                    Select Case i
                        Case 4
                            chkC = chkEta4AcAc
                            txtE = txtEta4AcAc
                        Case 5
                            chkC = chkEta5AcAc
                            txtE = txtEta5AcAc
                        Case 6
                            chkC = chkEta5AcAc
                            txtE = txtEta6AcAc
                        Case 7
                            chkC = chkEta7AcAc
                            txtE = txtEta7AcAc
                    End Select
                    ' Setting Checked raises ChkEta_CheckedChanged when the state changes, which
                    ' writes BcorrEta back and shows or hides the groups tagged with this eta.
                    If pdc.BcorrEta(i) = 1 Then
                        chkC.Checked = True
                        If pdc.ValEta(i) = 0 Then
                            pdc.ValEta(i) = Val(VirgPunto(txtE.Text))
                        Else
                            txtE.Text = pdc.ValEta(i).ToString
                            TxtEta_TextChanged(txtE, Nothing)
                        End If
                    Else
                        chkC.Checked = False
                    End If
                Next
            Else
                grpEtaAcAr.Visible = True
                ' An index outside the combo's range throws here, and the empty Catch leaves the
                ' selection as it was.
                Try
                    cboEta2AcAr.SelectedIndex = pdc.ValEta(2)
                Catch
                End Try
                For i As Integer = 3 To 7
                    Select Case i
                        Case 3
                            chkC = chkEta3AcAr
                            txtE = txtEta3AcAr
                        Case 4
                            chkC = chkEta4AcAr
                            txtE = txtEta4AcAr
                        Case 5
                            chkC = chkEta5AcAr
                            txtE = txtEta5AcAr
                        Case 6
                            chkC = chkEta5AcAr
                            txtE = txtEta6AcAr
                        Case 7
                            chkC = chkEta7AcAr
                            txtE = txtEta7AcAr
                    End Select
                    If pdc.BcorrEta(i) = 1 Then
                        chkC.Checked = True
                        If pdc.ValEta(i) = 0 Then
                            pdc.ValEta(i) = Val(VirgPunto(txtE.Text))
                        Else
                            txtE.Text = pdc.ValEta(i).ToString
                            TxtEta_TextChanged(txtE, Nothing)
                        End If
                    Else
                        chkC.Checked = False
                    End If
                Next
            End If
        Else
            If pdc.IndElemOut = 2 Then
                grpEtaArAc.Visible = True
                For i As Integer = 2 To 3
                    Select Case i
                        Case 2
                            txtE = txtEta2ArAc
                        Case 3
                            txtE = txtEta3ArAc
                    End Select
                    If pdc.ValEta(i) = 0 Then
                        pdc.ValEta(i) = Val(VirgPunto(txtE.Text))
                    Else
                        txtE.Text = pdc.ValEta(i).ToString
                        TxtEta_TextChanged(txtE, Nothing)
                    End If
                Next
                For i As Integer = 4 To 6
                    Select Case i
                        Case 4
                            chkC = chkEta4ArAc
                            txtE = txtEta4ArAc
                        Case 5
                            chkC = chkEta5ArAc
                            txtE = txtEta5ArAc
                        Case 6
                            ' Unlike the Ac branches, eta 6 has its own checkbox here.
                            chkC = chkEta6ArAc
                            txtE = txtEta6ArAc
                    End Select
                    If pdc.BcorrEta(i) = 1 Then
                        chkC.Checked = True
                        If pdc.ValEta(i) = 0 Then
                            pdc.ValEta(i) = Val(VirgPunto(txtE.Text))
                        Else
                            txtE.Text = pdc.ValEta(i).ToString
                            TxtEta_TextChanged(txtE, Nothing)
                        End If
                    Else
                        chkC.Checked = False
                    End If
                Next
                ' Only the Ar-in groups show BsettIns; changing the box raises
                ' ChkSettIns_CheckedChanged, which writes the flag back and refreshes the eta 5
                ' label.
                If pdc.BsettIns = 1 Then
                    chkSettInsArAc.Checked = True
                Else : chkSettInsArAc.Checked = False
                End If
            Else
                grpEtaArAr.Visible = True
                ' The range check keeps SelectedIndex valid. A stored value outside 0 to Count-1,
                ' e.g. 5 with 4 items, clears the selection instead, and if that changes it,
                ' CboEta2_SelectedIndexChanged stores -1 in ValEta(2).
                If pdc.ValEta(2) > -1 And pdc.ValEta(2) < cboEta2ArAr.Items.Count Then
                    cboEta2ArAr.SelectedIndex = pdc.ValEta(2)
                Else
                    cboEta2ArAr.SelectedIndex = -1
                End If

                For i As Integer = 3 To 5
                    Select Case i
                        Case 3
                            chkC = chkEta3ArAr
                            txtE = txtEta3ArAr
                        Case 4
                            chkC = chkEta4ArAr
                            txtE = txtEta4ArAr
                        Case 5
                            chkC = chkEta5ArAr
                            txtE = txtEta5ArAr
                    End Select
                    If pdc.BcorrEta(i) = 1 Then
                        chkC.Checked = True
                        If pdc.ValEta(i) = 0 Then
                            pdc.ValEta(i) = Val(VirgPunto(txtE.Text))
                        Else
                            txtE.Text = pdc.ValEta(i).ToString
                            TxtEta_TextChanged(txtE, Nothing)
                        End If
                    Else
                        chkC.Checked = False
                    End If
                Next
                If pdc.BsettIns = 1 Then
                    chkSettInsArAr.Checked = True
                Else : chkSettInsArAr.Checked = False
                End If
            End If
        End If


    End Sub


#Region "Eventi CheckBoxes"

    ''' <summary>
    ''' The Tag gives the eta index. Values up to 7 set or clear that one flag, 56 sets or clears
    ''' both 5 and 6 together, and any other value changes no flag. Group boxes in the same
    ''' container whose Tag equals the index are then shown or hidden to follow the check state,
    ''' e.g. Tag 4 toggles the group tagged 4.
    ''' </summary>
    Private Sub ChkEta_CheckedChanged(sender As Object, e As EventArgs) Handles chkEta3ArAr.CheckedChanged, chkEta5ArAr.CheckedChanged, chkEta4ArAr.CheckedChanged,
                chkEta5AcAr.CheckedChanged, chkEta4AcAr.CheckedChanged, chkEta3AcAr.CheckedChanged, chkEta7AcAr.CheckedChanged, chkEta5ArAc.CheckedChanged, chkEta4ArAc.CheckedChanged,
                chkEta6ArAc.CheckedChanged, chkEta5AcAc.CheckedChanged, chkEta4AcAc.CheckedChanged, chkEta7AcAc.CheckedChanged

        Dim chkB As CheckBox = CType(sender, CheckBox)
        Dim iEta As Integer = chkB.Tag
        If iEta <= 7 Then
            If chkB.Checked = True Then
                pdc.BcorrEta(iEta) = 1
            Else : pdc.BcorrEta(iEta) = 0
            End If
        ElseIf iEta = 56 Then ' eta 5 e 6
            If chkB.Checked = True Then
                pdc.BcorrEta(5) = 1
                pdc.BcorrEta(6) = 1
            Else
                pdc.BcorrEta(5) = 0
                pdc.BcorrEta(6) = 0
            End If

        End If

        For Each oCtr As Object In chkB.Parent.Controls
            If oCtr.GetType.Name = "GroupBox" Then
                If CInt(CType(oCtr, GroupBox).Tag) = iEta Then
                    CType(oCtr, GroupBox).Visible = chkB.Checked
                End If
            End If
        Next

        Aggiorna()
    End Sub

    ''' <summary>
    ''' Bvalv is one flag shared by the AcAc and AcAr boxes, and the Tag "acar" picks which group's
    ''' eta 5 and eta 7 boxes are locked. Checking clears and disables them, which through
    ''' ChkEta_CheckedChanged clears their BcorrEta flags and hides their groups. Unchecking only
    ''' enables them again and leaves them unchecked.
    ''' </summary>
    Private Sub ChkBvalv_CheckedChanged(sender As Object, e As EventArgs) Handles chkBvalvAcAc.CheckedChanged, chkBvalvAcAr.CheckedChanged
        Dim chkB As CheckBox = CType(sender, CheckBox)
        If chkB.Checked = True Then
            pdc.Bvalv = 1
            If chkB.Tag.ToString = "acar" Then
                chkEta5AcAr.Checked = False
                chkEta5AcAr.Enabled = False
                chkEta7AcAr.Checked = False
                chkEta7AcAr.Enabled = False
            Else
                chkEta5AcAc.Checked = False
                chkEta5AcAc.Enabled = False
                chkEta7AcAc.Checked = False
                chkEta7AcAc.Enabled = False
            End If
        Else
            pdc.Bvalv = 0
            If chkB.Tag.ToString = "acar" Then
                chkEta5AcAr.Enabled = True
                chkEta7AcAr.Enabled = True
            Else
                chkEta5AcAc.Enabled = True
                chkEta7AcAc.Enabled = True
            End If
        End If


        Aggiorna()
    End Sub


    ''' <summary>
    ''' Both Ar-in boxes share the BsettIns flag. A Tag of "arar" refreshes the ArAr eta 5 label,
    ''' and any other tag refreshes the ArAc one.
    ''' </summary>
    Private Sub ChkSettIns_CheckedChanged(sender As Object, e As EventArgs) Handles chkSettInsArAr.CheckedChanged, chkSettInsArAc.CheckedChanged
        Dim chkS As CheckBox = CType(sender, CheckBox)
        If chkS.Checked = True Then
            pdc.BsettIns = 1
        Else : pdc.BsettIns = 0
        End If
        If chkS.Tag.ToString = "arar" Then
            lblEta5ArAr.Text = pdc.CorrEta(5).ToString("0.000")
        Else
            lblEta5ArAc.Text = pdc.CorrEta(5).ToString("0.000")

        End If
        Aggiorna()
    End Sub

#End Region
    ''' <summary>
    ''' Each keystroke goes through Reali, and the character it returns is the one the box receives.
    ''' </summary>
    Private Sub TxtThetaF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtThetaF.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' One value is copied into all 12 ThetaOut entries (indices 1 to 12) and shown in column 1 of
    ''' grid rows 0 to 11, so grdTemp needs at least 12 rows.
    ''' </summary>
    Private Sub TxtThetaF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThetaF.TextChanged
        For c As Integer = 1 To 12
            pdc.ThetaOut(c) = Val(VirgPunto(txtThetaF.Text))
            grdTemp.Rows(c - 1).Cells(1).Value = pdc.ThetaOut(c).ToString
        Next
        Aggiorna()
    End Sub
    ''' <summary>
    ''' Unlike the eta handlers, this one does not call Aggiorna, so a change of year does not start
    ''' a refresh.
    ''' </summary>
    Private Sub TxtAnno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnno.TextChanged
        ' Empty text means 0. Text that is not a whole number in Integer range, e.g. "19a0", also
        ' gives 0.
        If txtAnno.Text = "" Then
            pdc.Anno = 0
        Else
            Dim iAnno As Integer
            Integer.TryParse(txtAnno.Text, iAnno)
            pdc.Anno = iAnno
        End If

    End Sub

    Private Sub TxtCatasto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCatasto.TextChanged
        pdc.catasto = txtCatasto.Text
    End Sub


    ''' <summary>
    ''' Keystrokes go through Interi before reaching the box, while TxtAnno_TextChanged still turns
    ''' any text that is not a whole number into 0.
    ''' </summary>
    Private Sub TxtAnno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = Interi(e.KeyChar)
    End Sub

End Class
