''' <summary>
''' Dialog that stores the chosen radio button's Tag in Belim, or 0 on cancel, and hides itself so
''' the instance and Belim stay readable.
''' </summary>
Public Class FrmElimRigaCol
    Public Belim As Byte

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
        Belim = 0
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Belim is taken from the radio button that is checked when OK is pressed.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' With neither button checked, Belim keeps its earlier value.
        If RbtElimRiga.Checked Then
            Belim = CByte(RbtElimRiga.Tag)
        ElseIf RbtElimCol.Checked Then
            Belim = CByte(RbtElimCol.Tag)
        End If
        Me.Hide()
    End Sub

    Private Sub RbtElim_CheckedChanged(sender As Object, e As EventArgs) Handles RbtElimRiga.CheckedChanged, RbtElimCol.CheckedChanged
        Dim criceve As RadioButton = CType(sender, RadioButton)
        ' The event fires for the button losing its check too; this keeps only the newly checked
        ' one's Tag.
        If criceve.Checked = True Then
            Belim = CByte(criceve.Tag)
        End If
    End Sub

End Class
