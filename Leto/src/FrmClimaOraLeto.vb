' Runs the inherited activation handling first, then removes the tpAnno tab page on every
' activation.
#Region "Imports"
Imports torvemex.base
#End Region

Public Class FrmClimaOraLeto
    Inherits FrmClimaOra

    Public Overrides Sub FrmClimaOra_Activated(sender As Object, e As EventArgs)
        MyBase.FrmClimaOra_Activated(sender, e)

        TabControl1.TabPages.Remove(tpAnno)
    End Sub

End Class
