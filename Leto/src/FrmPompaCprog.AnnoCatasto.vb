' Copies the year and catasto boxes into pdc on every text change, and filters each key typed into
' the year box.
Partial Public Class FrmPompaCprog
    Inherits System.Windows.Forms.Form

#Region "Eventi"

    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        ' An empty box, or text that cannot be read as an integer, stores 0.
        Dim anno As Integer
        If txtAnno.Text = "" Then
            pdc.Anno = 0
        ElseIf Integer.TryParse(txtAnno.Text, anno) Then
            pdc.Anno = anno
        Else
            pdc.Anno = 0
        End If
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        ' The text is copied unchanged, with no trimming or checking.
        pdc.catasto = txtCatasto.Text
    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        ' Interi's result replaces the typed character before the box receives it.
        e.KeyChar = torvemex.base.ZenvozoUtil.Interi(e.KeyChar)
    End Sub

#End Region

End Class
