Public Class frmInfoRel

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' This is called after InitializeComponent, so the controls already exist.
        Prog.ColForm(Me)

    End Sub

End Class
