Public Class FrmSalva
    Public descr As String

    Private Sub FrmSalva_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Me.txtDescr.Text = Me.descr
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.descr = Trim(Me.txtDescr.Text)
        ' Hide, not Close, keeps the form for reuse; descr stays readable, and the box is refilled
        ' each time the form is shown.
        Me.Hide()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Cancel leaves descr empty, the same as OK with blank text.
        Me.descr = ""
        Me.Hide()
    End Sub

    Private Sub FrmSalva_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Prog.ColForm(Me)
    End Sub
End Class
