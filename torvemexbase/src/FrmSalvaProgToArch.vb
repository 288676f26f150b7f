''' <summary>
''' Records the overwrite choice in DR from the clicked button's Tag, and any close that does not go
''' through Close sets NoTutti.
''' </summary>
Public Class FrmSalvaProgToArch
    Public DR As ZenvozoIO.Salva

    Private Sub Btn_Click(sender As Object, e As EventArgs) Handles btnSi.Click, btnSiTutti.Click, btnNo.Click, btnNoTutti.Click
        ' Tags are numbers, e.g. "-2", parsed into the Salva member with that value.
        System.Enum.TryParse(Of ZenvozoIO.Salva)(CType(sender, Button).Tag.ToString, DR)
        Close()

    End Sub

    Private Sub FrmSalvaProgToArch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim trace As New System.Diagnostics.StackTrace
        Dim frames() As System.Diagnostics.StackFrame = trace.GetFrames

        ' A button click puts a Close frame on the stack.
        If Not frames.Any(Function(x) x.GetMethod.Name.Equals("Close")) Then
            DR = ZenvozoIO.Salva.NoTutti

        End If
    End Sub
End Class
