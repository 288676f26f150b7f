Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCald
  Inherits System.Windows.Forms.Form

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column46 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column47 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column48 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Label24 As System.Windows.Forms.Label
  Friend WithEvents txtThetaA As System.Windows.Forms.TextBox
  Friend WithEvents pnlThetaA As System.Windows.Forms.Panel
  Friend WithEvents chkBthetaAcost As System.Windows.Forms.CheckBox
  Friend WithEvents pnlCombustBio As System.Windows.Forms.Panel
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents cboCombustBio As System.Windows.Forms.ComboBox
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents txtAnno As System.Windows.Forms.TextBox
  Friend WithEvents txtCatasto As System.Windows.Forms.TextBox
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents lblPhiPn As System.Windows.Forms.Label
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents Label31 As System.Windows.Forms.Label
  Friend WithEvents txtThetaAcs As System.Windows.Forms.TextBox
  Friend WithEvents GrpThetaAcs As System.Windows.Forms.GroupBox
  Friend WithEvents RbtPriorAcs0 As System.Windows.Forms.RadioButton
  Friend WithEvents RbtPriorAcs1 As System.Windows.Forms.RadioButton
  Friend WithEvents PnlPriorAcs As System.Windows.Forms.Panel
  Friend WithEvents GrpThetaAcs3 As System.Windows.Forms.GroupBox
  Friend WithEvents Label32 As System.Windows.Forms.Label
  Friend WithEvents TxtThetaAcs3 As System.Windows.Forms.TextBox
  Friend WithEvents Label33 As System.Windows.Forms.Label
  Friend WithEvents Label34 As System.Windows.Forms.Label
  Friend WithEvents TxtPhiPnTot As System.Windows.Forms.TextBox
  Friend WithEvents Label35 As System.Windows.Forms.Label

  ''' <summary>
  ''' Public Integer fields with no initializer start at 0 until assigned. Because they are Public,
  ''' any caller can set them after the form is constructed and before it is shown.
  ''' </summary>
  Public indGen As Integer
  Public indImp As Integer
  ''' <summary>
  ''' Byte holds only 0 to 255. Under Visual Basic's default checked integer arithmetic, assigning a
  ''' negative value or one above 255 raises an OverflowException rather than wrapping.
  ''' </summary>
  Public bServizio As Byte
  ''' <summary>
  ''' Dim at class level declares a Private field, so imp, cald, caldV and bSalva are visible only
  ''' inside FrmCald, including its other partial files. imp and cald start as a blank plant and
  ''' boiler, so the designer's text and check events, raised before Activated loads the
  ''' generator, have one to set.
  ''' </summary>
  Dim imp As New ClsImpianto(0)
  ''' <summary>
  ''' cald and caldV are two separate references of the same type. They hold distinct objects only
  ''' if distinct instances are assigned to them. While both point to the same object, a change made
  ''' through one is seen through the other.
  ''' </summary>
  Dim cald As New ClsCaldaia(0)
  Dim caldV As ClsCaldaia
  ''' <summary>
  ''' bSalva is declared Integer, not Boolean, so it can hold more than two values. It starts at 0
  ''' until assigned.
  ''' </summary>
  Dim bSalva As Integer
End Class
