' A dialog that edits one ClsSolTerm held in st, writing each control's value into it as soon as
' the control changes. On every activation Carica copies st into the controls. Setting those
' controls fires the same change handlers, so st and the screen stay in step in both directions.
' Numeric text goes through VirgPunto and ZenvozoUtil.Val before it is assigned, and KeyPress
' handlers filter typed characters. OK hides the form only when a description exists, while Cancel
' blanks it and hides, so after Cancel st.descr is empty and after OK it is not.
Imports torvemex.base

Public Class FrmSolTermProg
    ''' <summary>
    ''' Public so the owner can read the edited values once the form hides; Carica reads from
    ''' whatever object this field holds at activation.
    ''' </summary>
    Public st As New ClsSolTerm(0)

    Sub New()

        InitializeComponent()
        Prog.ColForm(Me)
        LblAccum.ForeColor = Color.Gray

    End Sub
    ''' <summary>
    ''' Activated fires each time the form regains focus, so the controls are reloaded from st every
    ''' time; edits survive because every handler has already written them into st.
    ''' </summary>
    Private Sub FrmSolTermProg_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Call Carica()
    End Sub
    Private Sub TxtBeta_TextChanged(sender As Object, e As EventArgs) Handles txtBeta.TextChanged
        st.pannello.Beta = ZenvozoUtil.Val(VirgPunto(txtBeta.Text))
    End Sub
    ''' <summary>
    ''' Each button's Tag supplies the storage count. A count of 0 hides the storage panels and
    ''' checks rbtRisc0, whose own handler then resets Bbu from that button's Tag. Whatever the Tag,
    ''' a checked chkVol forces NrAcc to 2.
    ''' </summary>
    Private Sub RbtAcc_CheckedChanged(sender As Object, e As EventArgs) Handles rbtAccPav.CheckedChanged, rbtAccAcc.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        ' Both buttons raise CheckedChanged on a switch; only the one becoming checked acts,
        ' otherwise the unchecked one would overwrite NrAcc.
        If rb.Checked Then

            st.NrAcc = CByte(rb.Tag)
            If st.NrAcc = 0 Then

                pnlAcc.Visible = False
                rbtRisc0.Checked = True
                grpBu.Visible = False
                LblAccum.Visible = False
                BtnInfo.Visible = False
            Else
                pnlAcc.Visible = True
                grpBu.Visible = True
                If chkVol.Checked Then
                    st.NrAcc = 2
                End If
                LblAccum.Visible = True
                BtnInfo.Visible = True
            End If
        End If

    End Sub

    Private Sub TxtAreaST_TextChanged(sender As Object, e As EventArgs) Handles txtAreaST.TextChanged
        st.Area = ZenvozoUtil.Val(VirgPunto(txtAreaST.Text))

    End Sub

    ''' <summary>
    ''' With a single shared volume, both the H and W systems get the same nominal value.
    ''' </summary>
    Private Sub TxtVol_TextChanged(sender As Object, e As EventArgs) Handles txtVol.TextChanged
        st.sttSistH.Vnom = ZenvozoUtil.Val(VirgPunto(txtVol.Text))
        st.sttSistW.Vnom = ZenvozoUtil.Val(VirgPunto(txtVol.Text))
    End Sub

    ''' <summary>
    ''' Checked means split volumes: NrAcc becomes 2 and st is refilled from the separate H and W
    ''' boxes, so it matches what is now visible. Unchecked drops NrAcc back to 1 only when it was
    ''' not 0, which keeps the no-storage state, and copies the shared boxes into both systems.
    ''' </summary>
    Private Sub ChkVol_CheckedChanged(sender As Object, e As EventArgs) Handles chkVol.CheckedChanged
        If chkVol.Checked Then
            st.NrAcc = 2
            pnlVol.Visible = False
            grpVol.Visible = True
            pnlVolBU.Visible = False
            grpVolBu.Visible = True
            st.sttSistH.Vnom = ZenvozoUtil.Val(VirgPunto(txtVolH.Text))
            st.sttSistW.Vnom = ZenvozoUtil.Val(VirgPunto(txtVolW.Text))
            st.sttSistH.Vbu = ZenvozoUtil.Val(VirgPunto(txtVolBuH.Text))
            st.sttSistW.Vbu = ZenvozoUtil.Val(VirgPunto(txtVolBuW.Text))
        Else
            If st.NrAcc <> 0 Then st.NrAcc = 1
            pnlVol.Visible = True
            grpVol.Visible = False
            pnlVolBU.Visible = True
            grpVolBu.Visible = False
            st.sttSistH.Vnom = ZenvozoUtil.Val(VirgPunto(txtVol.Text))
            st.sttSistW.Vnom = ZenvozoUtil.Val(VirgPunto(txtVol.Text))
            st.sttSistH.Vbu = ZenvozoUtil.Val(VirgPunto(txtVolBu.Text))
            st.sttSistW.Vbu = ZenvozoUtil.Val(VirgPunto(txtVolBu.Text))
        End If
    End Sub

    Private Sub TxtVolH_TextChanged(sender As Object, e As EventArgs) Handles txtVolH.TextChanged
        st.sttSistH.Vnom = ZenvozoUtil.Val(VirgPunto(txtVolH.Text))
    End Sub

    Private Sub TxtVolW_TextChanged(sender As Object, e As EventArgs) Handles txtVolW.TextChanged

        st.sttSistW.Vnom = ZenvozoUtil.Val(VirgPunto(txtVolW.Text))

    End Sub

    Private Sub Carica()
        Dim i As Integer
        Dim A1 As Double, A2 As Double, eta0 As Double, etaLoop As Double, IAM As Double

        txtDescr.Text = st.descr
        ' NrAcc is captured now because checking rbtAccPav or rbtAccAcc below reassigns it from
        ' the button Tag; i keeps the stored count that decides the split-volume layout.
        i = st.NrAcc
        A1 = st.A1
        A2 = st.A2
        eta0 = st.Eta0
        etaLoop = st.EtaLoop
        IAM = st.IAM
        ' TipoColl is 1-based and the combo index is 0-based; a TipoColl of 0 gives -1, which
        ' clears the selection, and the handler ignores it.
        cboColl.SelectedIndex = st.TipoColl - 1
        txtA1.Text = A1.ToString
        txtA2.Text = A2.ToString
        txtEta0.Text = eta0.ToString
        txtEtaLoop.Text = etaLoop.ToString
        txtIAM.Text = IAM.ToString
        txtAreaST.Text = st.Area.ToString
        txtGamma.Text = st.pannello.Gamma.ToString
        txtBeta.Text = st.pannello.Beta.ToString
        txtAnno.Text = st.Anno.ToString
        txtCatasto.Text = st.catasto
        If st.NrAcc = 0 Then
            rbtAccPav.Checked = True
        Else
            rbtAccAcc.Checked = True
        End If
        ' Only a Bservizio of 2 offers separate H and W volumes; any other value uses the shared
        ' boxes, filled from the H system.
        If st.Bservizio = 2 Then
            chkVol.Visible = True
            If i = 2 Then
                txtVolH.Text = st.sttSistH.Vnom.ToString
                txtVolW.Text = st.sttSistW.Vnom.ToString
                txtVolBuH.Text = st.sttSistH.Vbu.ToString
                txtVolBuW.Text = st.sttSistW.Vbu.ToString
                chkVol.Checked = True
            Else
                txtVol.Text = st.sttSistH.Vnom.ToString
                txtVolBu.Text = st.sttSistH.Vbu.ToString
                chkVol.Checked = False
            End If

        Else
            chkVol.Visible = False
            txtVol.Text = st.sttSistH.Vnom.ToString
            txtVolBu.Text = st.sttSistH.Vbu.ToString
            chkVol.Checked = False
        End If

        ' A Bbu outside 0–3 leaves every backup radio button as it was.
        Select Case st.Bbu
            Case 0
                rbtRisc0.Checked = True
            Case 1
                rbtRisc1.Checked = True
            Case 2
                rbtRisc2.Checked = True
            Case 3
                rbtRisc3.Checked = True

        End Select
        If st.Bservizio = 2 Then
            If i = 2 Then
                txtVolBuH.Text = st.sttSistH.Vbu.ToString
                txtVolBuW.Text = st.sttSistW.Vbu.ToString
            Else
                txtVolBu.Text = st.sttSistH.Vbu.ToString
            End If

        Else
            txtVolBu.Text = st.sttSistH.Vbu.ToString
        End If
        If st.BtubIso = 1 Then
            chkTubIso.Checked = True
        Else
            chkTubIso.Checked = False
        End If
        ' For a Bservizio of 1, unchecking chkUbic runs its handler, which sets Bubic to 3.
        If st.Bservizio = 1 Then
            chkUbic.Checked = False
            chkUbic.Visible = False
        Else
            chkUbic.Visible = True
            If st.Bubic = 1 Then
                chkUbic.Checked = True
            Else
                chkUbic.Checked = False
            End If
        End If

        ' Checking chkCalcWaux runs its handler, which shows Waux with one decimal and makes the
        ' box read-only; the next line then rewrites the box with the unformatted Waux.
        If st.Baux = 1 Then
            rbtCircForz.Checked = True
            If st.BcalcAux = 1 Then
                chkCalcWaux.Checked = True
            End If
            txtPstAux.Text = st.Waux.ToString
        Else
            rbtCircNat.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' The handler sets TipoColl, then reloads four of the coefficient boxes (not EtaLoop). Their
    ''' TextChanged handlers write the shown values back into st.
    ''' </summary>
    Private Sub CboColl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColl.SelectedIndexChanged
        Dim i As Integer
        i = cboColl.SelectedIndex
        If i < 0 Then Exit Sub

        st.TipoColl = CByte(i + 1)
        txtA1.Text = st.A1.ToString
        txtA2.Text = st.A2.ToString
        txtEta0.Text = st.Eta0.ToString
        txtIAM.Text = st.IAM.ToString

    End Sub

    ''' <summary>
    ''' Each typed character is replaced by whatever Reali returns for it.
    ''' </summary>
    Private Sub TxtST_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtA2.KeyPress, txtA1.KeyPress, txtEta0.KeyPress, txtEtaLoop.KeyPress, txtIAM.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub RbtRisc_CheckedChanged(sender As Object, e As EventArgs) Handles rbtRisc0.CheckedChanged, rbtRisc1.CheckedChanged, rbtRisc2.CheckedChanged, rbtRisc3.CheckedChanged
        Dim b As RadioButton = CType(sender, RadioButton)
        If b.Checked Then

            st.Bbu = CByte(b.Tag)
            If st.Bbu = 0 Then
                pnlBu.Visible = False
            Else
                pnlBu.Visible = True
            End If
        End If
    End Sub

    Private Sub TxtPstAux_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPstAux.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' The handler runs on KeyUp rather than TextChanged, so only typing updates Waux; text set
    ''' from code, as in Carica or ChkCalcWaux, is not written back.
    ''' </summary>
    Private Sub TxtPstAux_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPstAux.KeyUp
        st.Waux = ZenvozoUtil.Val(VirgPunto(txtPstAux.Text))

    End Sub

    Private Sub RbtCirc_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCircNat.CheckedChanged, rbtCircForz.CheckedChanged
        Dim b As RadioButton = CType(sender, RadioButton)
        If b.Checked Then

            st.Baux = CByte(b.Tag)
            If st.Baux = 1 Then
                pnlPaux.Visible = True
            Else
                pnlPaux.Visible = False
            End If
        End If
    End Sub

    Private Sub TxtGamma_TextChanged(sender As Object, e As EventArgs) Handles txtGamma.TextChanged
        st.pannello.Gamma = ZenvozoUtil.Val(VirgPunto(txtGamma.Text))
    End Sub


    ''' <summary>
    ''' descr is already trimmed by TxtDescr_TextChanged, so a blank entry also stops here and the
    ''' form stays open.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If st.descr = "" Then
            MessageBox.Show("Inserire la descrizione")
            txtDescr.Focus()
            Exit Sub
        End If

        Me.Hide()

    End Sub

    ''' <summary>
    ''' The form is hidden, not closed, so it and st remain available to the owner.
    ''' </summary>
    Private Sub BtnAnn_Click(sender As Object, e As EventArgs) Handles btnAnn.Click
        st.descr = ""
        Me.Hide()
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        st.descr = txtDescr.Text.Trim
    End Sub

    Private Sub TxtVolBu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVolBu.KeyPress, txtVolBuW.KeyPress, txtVolBuH.KeyPress
        e.KeyChar = Reali(e.KeyChar)

    End Sub

    Private Sub TxtVolBu_TextChanged(sender As Object, e As EventArgs) Handles txtVolBu.TextChanged
        st.sttSistH.Vbu = ZenvozoUtil.Val(VirgPunto(txtVolBu.Text))
        st.sttSistW.Vbu = ZenvozoUtil.Val(VirgPunto(txtVolBu.Text))
    End Sub

    Private Sub TxtVolBuH_TextChanged(sender As Object, e As EventArgs) Handles txtVolBuH.TextChanged
        st.sttSistH.Vbu = ZenvozoUtil.Val(VirgPunto(txtVolBuH.Text))
    End Sub

    Private Sub TxtVolBuW_TextChanged(sender As Object, e As EventArgs) Handles txtVolBuW.TextChanged
        st.sttSistW.Vbu = ZenvozoUtil.Val(VirgPunto(txtVolBuW.Text))
    End Sub

    Private Sub ChkIsol_CheckedChanged(sender As Object, e As EventArgs) Handles chkTubIso.CheckedChanged
        If chkTubIso.Checked Then
            st.BtubIso = 1
        Else
            st.BtubIso = 0
        End If
    End Sub

    Private Sub ChkCalcWaux_CheckedChanged(sender As Object, e As EventArgs) Handles chkCalcWaux.CheckedChanged
        If chkCalcWaux.Checked Then
            st.BcalcAux = 1
            txtPstAux.Text = st.Waux.ToString("0.0")
            txtPstAux.ReadOnly = True
        Else
            st.BcalcAux = 0
            txtPstAux.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Checked maps to Bubic 1 and unchecked to 3; Carica treats any Bubic other than 1 as
    ''' unchecked.
    ''' </summary>
    Private Sub ChkUbic_CheckedChanged(sender As Object, e As EventArgs) Handles chkUbic.CheckedChanged
        If chkUbic.Checked Then
            st.Bubic = 1
        Else
            st.Bubic = 3
        End If
    End Sub

    Private Sub TxtA1_TextChanged(sender As Object, e As EventArgs) Handles txtA1.TextChanged
        st.A1 = ZenvozoUtil.Val(VirgPunto(txtA1.Text))

    End Sub

    Private Sub TxtA2_TextChanged(sender As Object, e As EventArgs) Handles txtA2.TextChanged
        st.A2 = ZenvozoUtil.Val(VirgPunto(txtA2.Text))

    End Sub

    Private Sub TxtEta0_TextChanged(sender As Object, e As EventArgs) Handles txtEta0.TextChanged
        st.Eta0 = ZenvozoUtil.Val(VirgPunto(txtEta0.Text))
    End Sub

    Private Sub TxtEtaLoop_TextChanged(sender As Object, e As EventArgs) Handles txtEtaLoop.TextChanged
        st.EtaLoop = ZenvozoUtil.Val(VirgPunto(txtEtaLoop.Text))

    End Sub

    Private Sub TxtIAM_TextChanged(sender As Object, e As EventArgs) Handles txtIAM.TextChanged
        st.IAM = ZenvozoUtil.Val(VirgPunto(txtIAM.Text))

    End Sub

    ''' <summary>
    ''' InputBox returns an empty string on cancel as well as on blank input, and both leave st
    ''' unchanged. After Ust is set, EtaLoop is read back from st and shown with three decimals.
    ''' That text fires TxtEtaLoop_TextChanged, which stores the rounded figure, so 0.87654 becomes
    ''' 0.877 in st.
    ''' </summary>
    Private Sub BtnCalcEtaLoop_Click(sender As Object, e As EventArgs) Handles btnCalcEtaLoop.Click
        Dim Ust As Double
        Dim s As String = InputBox("Coefficiente di scambio termico" & vbCrLf & "dello scambiatore di calore [W/K]")
        If s = "" Then Exit Sub
        Ust = ZenvozoUtil.Val(VirgPunto(s))
        st.Ust = Ust
        txtEtaLoop.Text = st.EtaLoop.ToString("0.000")

    End Sub

    ''' <summary>
    ''' TryParse leaves n at 0 when parsing fails, so text that is not a whole number, or one too
    ''' large for Integer, stores a year of 0, just like an empty box.
    ''' </summary>
    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        If txtAnno.Text = "" Then
            st.Anno = 0
        Else
            Dim n As Integer
            Integer.TryParse(txtAnno.Text, n)
            st.Anno = n
        End If
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        st.catasto = txtCatasto.Text

    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = Interi(e.KeyChar)
    End Sub
End Class
