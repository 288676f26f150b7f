Imports TorveMex.Base
Imports MigraDoc.DocumentObjectModel
Imports TorveMex.Base.ZenvozoGraf
Imports Microsoft.Office.Interop

Public Class FrmRtfRep
    Inherits FrmMyRtfRep

    ''' <summary>
    ''' Designer controls must exist before the shared setup and theming run.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Inizializza(Me)
        txtPag.BackColor = colLeto
    End Sub

End Class
