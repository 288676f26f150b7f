Imports System.Data.SQLite
Imports Leto.DB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCaldProg
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared Friend WithEvents, so code anywhere in the same assembly can
    ''' reach it, and Visual Basic wraps it in a property so that any method declaring Handles on it
    ''' is detached from the old control and attached to the new one whenever a different instance
    ''' is assigned.
    ''' </summary>
    Friend WithEvents chkBpo As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Until a control instance is assigned, each of these fields holds Nothing, so reading a
    ''' member such as Text or Checked before the form's controls are created throws a
    ''' NullReferenceException.
    ''' </summary>
    Friend WithEvents lblFC As System.Windows.Forms.Label
    Friend WithEvents chkF3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents chkF6 As System.Windows.Forms.CheckBox
    Friend WithEvents lblPhiGnAvg As System.Windows.Forms.Label
    Friend WithEvents chkF4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents chkF2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents chkF5 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A GroupBox is a container: setting Enabled or Visible to False on it also disables or hides
    ''' every control placed inside it, so a whole block of inputs can be switched with one
    ''' assignment.
    ''' </summary>
    Friend WithEvents grpCalc3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpCalc2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String, so any number typed here must be parsed by whatever code
    ''' reads it, and that parsing can fail on text that is not a valid number.
    ''' </summary>
    Friend WithEvents txtWauxP0 As System.Windows.Forms.TextBox
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents txtWauxPint As System.Windows.Forms.TextBox
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents txtWauxPn As System.Windows.Forms.TextBox
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents txtPhiGnLP0 As System.Windows.Forms.TextBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents txtEtaGnPint As System.Windows.Forms.TextBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents txtEtaGnPn As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents txtPhiPint As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    ''' <summary>
    ''' When no item is chosen, SelectedIndex is -1 and SelectedItem is Nothing, so code reading the
    ''' selection has to allow for that case.
    ''' </summary>
    Friend WithEvents cboUbic2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents cboGener2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblF1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like GroupBox, a Panel container passes its Enabled and Visible state down to the controls
    ''' it holds, which lets several inputs be shown, hidden or locked together.
    ''' </summary>
    Friend WithEvents pnlDt As System.Windows.Forms.Panel
    ''' <summary>
    ''' SelectedIndexChanged is raised both when the user picks an item and when code sets
    ''' SelectedIndex, so any handler bound through WithEvents also runs while the form is being
    ''' filled in programmatically.
    ''' </summary>
    Friend WithEvents cboGener1bm As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCombust As System.Windows.Forms.Panel
    Friend WithEvents pnlBm As System.Windows.Forms.Panel
    ''' <summary>
    ''' CheckedChanged is raised on each change of Checked, including assignments made in code, not
    ''' only on user clicks.
    ''' </summary>
    Friend WithEvents chkSerbInerz As System.Windows.Forms.CheckBox
    Friend WithEvents txtEtaBase As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtWauxP0Bm As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtWauxPintBm As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtWauxPnBm As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtPhiPintBm As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPhiProg As System.Windows.Forms.TextBox
    Friend WithEvents chkCalcPhiProg As System.Windows.Forms.CheckBox
    Friend WithEvents pnlElettr As System.Windows.Forms.Panel
    Friend WithEvents pnlComb As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtP1g_el As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboUbic1 As System.Windows.Forms.ComboBox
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
    ''' <summary>
    ''' The same per-parent rule applies to RbtPriorAcs0 and RbtPriorAcs1.
    ''' </summary>
    Friend WithEvents RbtPriorAcs0 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Unlike a CheckBox, a RadioButton with the default AutoCheck cannot be cleared by clicking it
    ''' again; it is cleared only when another RadioButton in the same container is checked, or when
    ''' code sets Checked to False.
    ''' </summary>
    Friend WithEvents RbtPriorAcs1 As System.Windows.Forms.RadioButton
    Friend WithEvents PnlPriorAcs As System.Windows.Forms.Panel
    Friend WithEvents GrpThetaAcs3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextChanged on a TextBox fires on every keystroke and on every assignment to Text, so a
    ''' handler bound to it sees partial input such as a lone minus sign or decimal separator.
    ''' </summary>
    Friend WithEvents TxtThetaAcs3 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label

End Class
