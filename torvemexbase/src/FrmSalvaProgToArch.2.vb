Public Class FrmSalvaProgToArch
    Public DR As ZenvozoIO.Salva

    Private Sub Btn_Click(sender As Object, e As EventArgs) Handles btnSi.Click, btnSiTutti.Click, btnNo.Click, btnNoTutti.Click
        ' Each button's Tag holds its Salva value as a number string.
        [Enum].TryParse(CType(sender, Button).Tag.ToString(), DR)
        Me.Close()
    End Sub

    Private Sub FrmSalvaProgToArch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim st As StackFrame() = New StackTrace().GetFrames()
        ' With no Close call on the stack, any other way of closing counts as NoTutti.
        If Not st.Any(Function(x) x.GetMethod().Name.Equals("Close")) Then
            DR = ZenvozoIO.Salva.NoTutti
        End If
    End Sub
End Class
