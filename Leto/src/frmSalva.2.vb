' Dialog for entering a description: the caller sets descr, shows the form, and reads descr back
' after it hides. OK stores the trimmed text and Cancel stores an empty string.
Imports torvemex.base

Public Class frmSalva

    Public descr As String

    Private Sub frmSalva_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Reloaded each time the form is shown, so descr must be set before showing.
        If Me.Visible Then
            txtDescr.Text = descr
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        descr = Trim(txtDescr.Text)
        ' Hiding rather than closing keeps the instance alive so the caller can still read descr.
        Me.Hide()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        descr = ""
        Me.Hide()
    End Sub

    Private Sub frmSalva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ZenvozoForm.ColForm(Me, My.Resources.leto, applCol)
    End Sub

End Class
