' Designer-side part of a form class that declares its text boxes, labels, a panel and grid text
' columns as WithEvents fields, so handlers can attach to them with Handles clauses, plus four
' integer fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPompaC
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtThetaF As TextBox
    Friend WithEvents Label79 As Label
    Friend WithEvents Label80 As Label
    Friend WithEvents txtCatasto As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtAnno As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ColumnTF As DataGridViewTextBoxColumn
    Friend WithEvents ColumnTC As DataGridViewTextBoxColumn
    Friend WithEvents pnlToutCost As Panel
    Friend WithEvents Column19 As DataGridViewTextBoxColumn
    Friend WithEvents Column23 As DataGridViewTextBoxColumn
    Friend WithEvents colPhiAvg As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column27 As DataGridViewTextBoxColumn
    Friend WithEvents Column28 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column25 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Public, so any code holding a reference to the form can read or set these two integers.
    ''' </summary>
    Public indImp As Integer
    Public indGen As Integer
    ''' <summary>
    ''' A class-level Dim is Private, so these two integers are visible only inside this form class.
    ''' </summary>
    Dim indTf As Integer
    Dim indTc As Integer
End Class
