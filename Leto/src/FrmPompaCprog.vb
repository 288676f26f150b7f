' Designer-generated partial form that declares its labels, text box, grid columns and panel as
' fields, so other parts of the class can reach them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmPompaCprog
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label9 As Label
    Friend WithEvents txtAnno As TextBox
    Friend WithEvents Label10 As Label
    ''' <summary>
    ''' With WithEvents, handlers anywhere in the partial class can attach to these columns through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents ColumnTF As DataGridViewTextBoxColumn
    Friend WithEvents ColumnTC As DataGridViewTextBoxColumn
    Friend WithEvents pnlToutCost As Panel

End Class
