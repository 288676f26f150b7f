<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmClimaOraLeto
    Inherits torvemex.base.FrmClimaOra

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControl1.SuspendLayout()
        Me.tpAnno.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrmClimaOraLeto
        '
        Me.Name = "FrmClimaOraLeto"
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.tpAnno.ResumeLayout(False)
        Me.tpAnno.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
