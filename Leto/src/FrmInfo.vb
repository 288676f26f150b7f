''' <summary>
''' Shows one of the form's panels, chosen by name through ApriInfo, as a modal dialog sized to fit
''' it.
''' </summary>
Public Class FrmInfo

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click

        Me.Close()
        MyBase.Dispose()

    End Sub

    Public Sub ApriInfo(sNome As String)

        Dim pnlSel As Panel
        ' An unknown name yields a new panel that is not on the form, so the dialog opens empty at
        ' that panel's default size.
        pnlSel = CType(Me.Controls.OfType(Of Panel).Where(Function(x) x.Name = sNome).DefaultIfEmpty(New Panel()).First, Panel)

        pnlSel.Visible = True
        pnlSel.Top = 10
        pnlSel.Left = 10
        Me.Width = pnlSel.Width + 40
        Me.Height = pnlSel.Height + Me.BtnOK.Height + 70

        Me.ShowDialog()

    End Sub

    Private Sub LnkEureka_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkEureka.LinkClicked, LnkEureka1.LinkClicked

        ' Both link labels share this handler.
        System.Diagnostics.Process.Start("https://www.vendor.example/eureka/")

    End Sub
End Class
