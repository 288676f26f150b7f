' Declares the designer-managed half of a partial Windows Forms form: the text boxes, labels,
' panels, group boxes, button and two data grids with text and button columns that the form shows.
' It also keeps an Integer index and three private object references that other code of the class
' can read and set.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVent
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of the class handle these controls' events through Handles clauses,
    ''' and Friend makes each control reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents TxtAreaA As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents GrdQvOpen As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents TxtH1 As TextBox
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents PnlAltFacc2 As Panel
    Friend WithEvents Label47 As Label
    Friend WithEvents TxtH2 As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents TxtH12 As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents GrpQvtransf As GroupBox
    Friend WithEvents BtnAddTransf As Button
    Friend WithEvents GrdQvTransf As DataGridView
    Friend WithEvents PnlCalc As Panel
    Friend WithEvents PnlHg As Panel
    Friend WithEvents Label53 As Label
    Friend WithEvents TxtHg As TextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicks on a button column's cells arrive through the owning grid's cell events.
    ''' </summary>
    Friend WithEvents Column9 As DataGridViewButtonColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewButtonColumn
    Friend WithEvents Column13 As DataGridViewButtonColumn

    ''' <summary>
    ''' Public, so code outside the form can set it, and like any Integer field it starts at 0.
    ''' </summary>
    Public indZona As Integer
    ''' <summary>
    ''' Each of these references is Nothing until assigned.
    ''' </summary>
    Private zona As ClsZona
    Private vent As ClsVent
    Private carico As ClsCarico
End Class
