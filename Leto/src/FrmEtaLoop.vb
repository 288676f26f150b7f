''' <summary>
''' Builds the form's controls, then passes the form to prog.ColForm.
''' </summary>
Public Class FrmEtaLoop

    Public Sub New()
        Me.InitializeComponent()
        prog.ColForm(Me)

    End Sub
End Class
