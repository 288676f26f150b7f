' Declares the designer-held half of a Windows Forms form and three fields of form state. The
' controls are group boxes, panels, combo boxes, text boxes, check boxes, radio buttons, a
' two-page tab control, a grid with three text columns, a button and an ErrorProvider. Every
' control field is Friend WithEvents, so code anywhere in the assembly can reach it, and any
' handler in the class written with a Handles clause follows whatever object the field currently
' holds. The state fields start at their defaults: zero for the two numbers and Nothing for the
' ClsZona reference.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmUte
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes each of these fields a property: assigning a new control to it detaches the
    ''' Handles-bound handlers from the old object and attaches them to the new one, while setting
    ''' it to Nothing leaves no handler attached.
    ''' </summary>
    Friend WithEvents grpSempl As System.Windows.Forms.GroupBox
    Friend WithEvents grpC As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' For this and the other combo boxes, SelectedIndex reads -1 and SelectedItem reads Nothing
    ''' while no entry is chosen, so code that indexes a list with the selection must cover that
    ''' case.
    ''' </summary>
    Friend WithEvents cboInt As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboPiani As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPav As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboParEst As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboIso As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblC As System.Windows.Forms.Label
    Friend WithEvents chkVolN As System.Windows.Forms.CheckBox
    Friend WithEvents cboDestUso As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtVolL As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents txtVolN As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents txtAreaN As TextBox
    Friend WithEvents chkAreaN As CheckBox
    Friend WithEvents grpSupN As GroupBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents txtSpess As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents txtAreaL As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label38 As Label
    ''' <summary>
    ''' The grid's three text columns are also kept as fields below, so code can reach a column
    ''' through its field rather than by its position in the Columns collection.
    ''' </summary>
    Friend WithEvents grdQsens As DataGridView
    Friend WithEvents ChkSemplC As CheckBox
    Friend WithEvents ChkSemplTerr As CheckBox
    Friend WithEvents grpAcs As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label36 As Label
    ''' <summary>
    ''' A Panel's Visible and Enabled settings carry down to every control inside it, so hiding or
    ''' disabling this panel or the ones that follow affects their whole contents at once.
    ''' </summary>
    Friend WithEvents pnlHotel As Panel
    Friend WithEvents cboStelle As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents txtNuHotel As TextBox
    Friend WithEvents pnlOsped As Panel
    ''' <summary>
    ''' Radio buttons with automatic checking clear one another only among siblings in the same
    ''' parent container; moving one into another panel or group box puts it in a separate set.
    ''' </summary>
    Friend WithEvents rbtOspedNotte As RadioButton
    Friend WithEvents rbtOspedDay As RadioButton
    Friend WithEvents Label44 As Label
    Friend WithEvents txtNuOsped As TextBox
    Friend WithEvents pnlRistor As Panel
    Friend WithEvents Label43 As Label
    Friend WithEvents txtNuRistor As TextBox
    Friend WithEvents pnlPalestre As Panel
    Friend WithEvents Label45 As Label
    Friend WithEvents txtNuPalestre As TextBox
    Friend WithEvents pnlScuole As Panel
    Friend WithEvents rbtScuole As RadioButton
    Friend WithEvents rbtScuoleAsili As RadioButton
    Friend WithEvents lblAllievi As Label
    Friend WithEvents txtNuScuole As TextBox
    ''' <summary>
    ''' One ErrorProvider keeps a separate message for each control passed to SetError, and shows
    ''' its icon beside that control until the message for it is cleared.
    ''' </summary>
    Friend WithEvents errUte As ErrorProvider
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents txtSupDivOrizz As TextBox
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents txtAlt As TextBox
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents chkHotelLavand As CheckBox
    Friend WithEvents Label24 As Label
    Friend WithEvents chkCalcNu As CheckBox
    Friend WithEvents pnlComm As Panel
    Friend WithEvents rbtCommNoServ As RadioButton
    Friend WithEvents rbtCommServ As RadioButton
    Friend WithEvents Label25 As Label
    Friend WithEvents txtNuComm As TextBox
    Friend WithEvents rbtCommBeness As RadioButton
    Friend WithEvents pnlCommBeness As Panel
    Friend WithEvents pnlSupL As Panel
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents txtSupL As TextBox
    Friend WithEvents pnlNrApp As Panel
    Friend WithEvents Label33 As Label
    Friend WithEvents txtNrApp As TextBox
    Friend WithEvents pnlResid As Panel
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents txtAreaTot As TextBox
    Friend WithEvents ChkRecDocce As CheckBox
    Friend WithEvents GrpRecDocce As GroupBox
    Friend WithEvents Label39 As Label
    Friend WithEvents TxtNv As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents TxtNdNrec As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents TxtNdRec As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents TxtEps As TextBox
    Friend WithEvents TxtTintE As TextBox
    Friend WithEvents TxtTintI As TextBox
    Friend WithEvents TxtVw As TextBox
    Friend WithEvents TxtGwv As TextBox
    Friend WithEvents TxtPhiInt As TextBox
    Friend WithEvents ChkAcsAssente As CheckBox
    Friend WithEvents ChkRiscAssente As CheckBox
    ''' <summary>
    ''' Because the button is WithEvents, a Sub declared with Handles BtnGraf.Click runs on each
    ''' click.
    ''' </summary>
    Friend WithEvents BtnGraf As Button
    Friend WithEvents TxtTintC As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Pnl11300_1 As Panel
    Friend WithEvents GrpTemp11300 As GroupBox
    Friend WithEvents GrpTempCarichi As GroupBox
    Friend WithEvents ChkBagno As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TabCalc As TabControl
    Friend WithEvents TabFabb As TabPage
    Friend WithEvents TabCarico As TabPage
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents LblPhiSpec As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents CboThu As ComboBox
    Friend WithEvents Label53 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents CboNsb As ComboBox
    Friend WithEvents Label55 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CboDTsb As ComboBox
    Friend WithEvents RbtPhiHuDTsb As RadioButton
    Friend WithEvents RbtPhiHuTdu As RadioButton
    Friend WithEvents PnlDTsb As Panel
    Friend WithEvents Label56 As Label
    Friend WithEvents LblDTsb As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents CboTdu As ComboBox
    Friend WithEvents GrpApport As GroupBox
    Friend WithEvents TxtApporti As TextBox
    Friend WithEvents Label59 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents RbtVisualRisc As RadioButton
    Friend WithEvents RbtVisualMesi As RadioButton

    ''' <summary>
    ''' Public, so other code can read or set it directly; as an Integer field it reads 0 until
    ''' something assigns it.
    ''' </summary>
    Public indZona As Integer

    ''' <summary>
    ''' Holds Nothing until assigned, so any member call through it before then raises a
    ''' NullReferenceException.
    ''' </summary>
    Private zona As ClsZona

    ''' <summary>
    ''' Declared with Dim at class level, so it is Private; a Byte holds only 0 to 255, and under
    ''' the default integer overflow checks, assigning a value outside that range raises an
    ''' OverflowException.
    ''' </summary>
    Dim bMese As Byte

End Class
