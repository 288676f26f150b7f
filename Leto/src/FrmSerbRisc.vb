' Edits one storage tank of a heating plant as an MDI child. FrmMainLeto sets indImp and indSerb,
' both 1-based, before showing the form. Activated then takes that tank from the project, keeps a
' copy for Cancel and fills the fields. Each edit is written into serb at once, and the monthly
' losses are recomputed when the temperature or the location changes. Deactivate stores a copy of
' serb back in the plant's list, or removes the tank when it has no description and the user
' agrees, then rebuilds the plant's tank nodes in the tree. OK and Cancel hide the form and show
' the plant's storage form again.
Imports torvemex.base
Public Class FrmSerbRisc
    Public indImp As Integer
    Public indSerb As Integer
    ''' <summary>
    ''' Placeholders until Activated replaces them with the chosen tank and its copy.
    ''' </summary>
    Private serb As New ClsSerbatoio(0)
    Private serbV As New ClsSerbatoio(0)
    Private Sub Carica()
        With serb
            Me.txtDescr.Text = .descr
            Dim kboll As Double = .Kboll
            ' Setting each box raises its TextChanged handler, which parses the text back into
            ' serb.
            Me.txtSs.Text = .Ss.ToString
            Me.txtDs.Text = .Ds.ToString
            Me.txtLambdaS.Text = .LambdaS.ToString
            Me.lblKboll.Text = kboll.ToString("0.00")
            'scambio termico
            Me.txtThetaS.Text = .thetaS.ToString

            ' bUbic 1 is outside, 2 an unheated space and 3 a heated space, matching the radio
            ' buttons' Tags; any other value leaves the buttons as they were.
            Select Case .bUbic
                Case 1
                    Me.rbtUbicEst.Checked = True
                Case 2
                    Me.rbtUbicNonRisc.Checked = True
                Case 3
                    Me.rbtUbicRisc.Checked = True
            End Select


        End With
        Aggiorna()
    End Sub
    Private Sub Aggiorna()
        With serb
            ' The losses are recomputed before they are read: rows 0 to 11 take months 1 to 12
            ' (thetaA and Ql), and row 12 takes only the total.
            .calcQl()
            For i As Integer = 1 To 12
                Me.grdQls.Rows(i - 1).Cells(0).Value = .thetaA(i).ToString("0.0")
                Me.grdQls.Rows(i - 1).Cells(1).Value = .Ql(i).ToString("0.0")
            Next
            Me.grdQls.Rows(12).Cells(1).Value = .QlTot.ToString("0.0")
        End With
    End Sub
    Private Sub TxtDs_TextChanged(sender As Object, e As System.EventArgs) Handles txtDs.TextChanged
        serb.Ds = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Me.txtDs.Text))
        Me.lblKboll.Text = serb.Kboll.ToString("0.00")
    End Sub

    Private Sub TxtLambdaS_TextChanged(sender As Object, e As System.EventArgs) Handles txtLambdaS.TextChanged
        serb.LambdaS = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Me.txtLambdaS.Text))
        Me.lblKboll.Text = serb.Kboll.ToString("0.00")
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLambdaS.KeyPress, txtDs.KeyPress, txtThetaS.KeyPress, txtSs.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtThetaS_TextChanged(sender As Object, e As System.EventArgs) Handles txtThetaS.TextChanged
        serb.thetaS = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Me.txtThetaS.Text))
        Me.Aggiorna()
    End Sub

    Private Sub RbtUbic_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtUbicEst.CheckedChanged, rbtUbicNonRisc.CheckedChanged, rbtUbicRisc.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If rbt.Checked Then
            serb.bUbic = CType(rbt.Tag, Byte)
            Me.Aggiorna()
        End If
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As System.EventArgs) Handles txtDescr.TextChanged
        serb.descr = Me.txtDescr.Text.Trim
    End Sub

    Private Sub FrmSerbRisc_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' indSerb is 1-based, so tank 1 is element 0 of the list.
        serb = Prog.edif.impRisc(indImp - 1).accumulo.serbatoi(indSerb - 1)
        serbV = serb.Clone
        Me.Carica()
    End Sub

    Private Sub FrmSerbRisc_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' A tank with an empty description is either deleted here or stored as it is.
        If serb.descr = "" Then
            Dim resp As DialogResult = MessageBox.Show("Elemento non valido. Eliminarlo?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If resp = Windows.Forms.DialogResult.Yes Then
                Prog.edif.impRisc(indImp - 1).accumulo.serbatoi.RemoveAt(indSerb - 1)
            Else
                Prog.edif.impRisc(indImp - 1).accumulo.serbatoi(indSerb - 1) = serb.Clone
            End If
        Else
            Prog.edif.impRisc(indImp - 1).accumulo.serbatoi(indSerb - 1) = serb.Clone
        End If
        ' The tree is rebuilt so a removed or renamed tank shows at once; node indImp is the
        ' plant, because index 0 holds the project generators.
        FrmMainLeto.InitNodiRiscAcc(indImp)
        FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRiscaldamento").Nodes(indImp).Nodes("ndRiscAcc").Expand()
    End Sub
    Public Sub New()
        InitializeComponent()
        Prog.ColForm(Me)
        Me.MdiParent = FrmMainLeto
        ' Sized to the MDI area beside the tree, as FrmMainLeto shows its children maximised.
        Me.Size = FrmMainLeto.MisuraInt
        ZenvozoForm.MesiGrd(Me.grdQls, 1)
    End Sub
    Private Sub BtnAnn_Click(sender As Object, e As System.EventArgs) Handles btnAnn.Click
        ' Restored before Hide, so the Deactivate save that follows stores the values copied on
        ' Activated.
        serb = serbV.Clone
        Me.Hide()
        FrmImpRiscAcc.Show()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        ' OK refuses an empty description; Cancel does not, and leaves it to the question asked in
        ' Deactivate.
        If serb.descr = "" Then
            MessageBox.Show("Inserire la descrizione")
            Me.txtDescr.Focus()
            Exit Sub
        End If
        Me.Hide()
        FrmImpRiscAcc.Show()
    End Sub

    Private Sub TxtSs_TextChanged(sender As Object, e As System.EventArgs) Handles txtSs.TextChanged
        serb.Ss = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Me.txtSs.Text))
        Me.lblKboll.Text = serb.Kboll.ToString("0.00")
    End Sub
End Class
