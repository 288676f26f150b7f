''' <summary>
''' The colour set of a program (Leto ModCom.applCol), read by ZenvozoForm.ColForm: form background and
''' text, control background (buttons, grid headers) and text, selection background and text.
''' </summary>
Public Class ClsSistCol
    Public ReadOnly SfondoForm, TestoForm, SfondoCtr, TestoCtr, SfondoSel, TestoSel As Color

    Public Sub New(sfondoForm As Color, testoForm As Color, sfondoCtr As Color, testoCtr As Color, sfondoSel As Color, testoSel As Color)
        Me.SfondoForm = sfondoForm : Me.TestoForm = testoForm
        Me.SfondoCtr = sfondoCtr : Me.TestoCtr = testoCtr
        Me.SfondoSel = sfondoSel : Me.TestoSel = testoSel
    End Sub
End Class
