Imports torvemex.base

''' <summary>
''' Heat-recovery unit (ClsRecuperatore) of the air handling unit of heating plant indImp
''' (1-based), opened as a dialog from FrmBve and frmImpRiscUta.
''' </summary>
Public Class frmRec
    Public indImp As Integer
    Private rec As ClsRecuperatore
    ' True while the controls are loaded, so their handlers leave the unit alone.
    Private bCarica As Boolean

    Public Sub New()
        InitializeComponent()
        Prog.ColForm(Me)
        ' Test conditions of etaN(0) to etaN(6), as CalcEta reads them.
        grdEtaN.Rows.Add(7)
        Dim cond As String() = {"Portate bilanciate, Q = Qn", "Portate bilanciate, Q = 0,67 Qn", "Portate bilanciate, Q = 1,5 Qn",
                                "Portate sbilanciate (3)", "Portate sbilanciate (4)", "Portate sbilanciate (5)", "Portate sbilanciate (6)"}
        For i As Integer = 0 To 6
            grdEtaN.Rows(i).HeaderCell.Value = "ηN," & i
            grdEtaN.Rows(i).Cells(0).Value = cond(i)
        Next
    End Sub

    ' Loaded each time the dialog is shown (Activated needs a window manager under Mono).
    Private Sub FrmRec_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        rec = Prog.edif.impRisc(indImp - 1).uta.rec
        bCarica = True
        If rec.Bdati = 1 Then rbtBdati1.Checked = True Else rbtBdati0.Checked = True
        txtQn.Text = rec.Qn.ToString
        txtQimm.Text = rec.Qimm.ToString
        txtQext.Text = rec.Qext.ToString
        For i As Integer = 0 To 6
            grdEtaN.Rows(i).Cells(1).Value = rec.EtaN(i).ToString
        Next
        bCarica = False
        Aggiorna()
    End Sub

    Private Sub Aggiorna()
        ' With the nominal efficiency only, the other test points are not used.
        For i As Integer = 1 To 6
            grdEtaN.Rows(i).Visible = (rec.Bdati <> 1)
        Next
        lblEta.Text = rec.Eta.ToString("0.00")
    End Sub

    Private Sub RbtBdati_CheckedChanged(sender As Object, e As EventArgs) Handles rbtBdati1.CheckedChanged, rbtBdati0.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If bCarica OrElse Not rbt.Checked Then Exit Sub
        rec.Bdati = CByte(rbt.Tag)
        ' Bdati alone does not recompute the efficiency; setting etaN(0) again does.
        rec.EtaN(0) = rec.EtaN(0)
        Aggiorna()
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQn.KeyPress, txtQimm.KeyPress, txtQext.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub Txt_TextChanged(sender As Object, e As EventArgs) Handles txtQn.TextChanged, txtQimm.TextChanged, txtQext.TextChanged
        If bCarica Then Exit Sub
        Dim v As Double = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(CType(sender, TextBox).Text))
        If sender Is txtQn Then
            rec.Qn = v
        ElseIf sender Is txtQimm Then
            rec.Qimm = v
        Else
            rec.Qext = v
        End If
        Aggiorna()
    End Sub

    Private Sub GrdEtaN_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdEtaN.CellEndEdit
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 1 Then Exit Sub
        Dim cella As DataGridViewCell = grdEtaN.Rows(e.RowIndex).Cells(1)
        rec.EtaN(e.RowIndex) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(If(cella.Value, "").ToString))
        cella.Value = rec.EtaN(e.RowIndex).ToString
        Aggiorna()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
