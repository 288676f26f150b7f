' Declares, as Friend WithEvents fields, the controls of a Windows Forms form: text boxes, combo
' boxes, labels, buttons, group boxes, panels, tab pages, a picture box, a date picker, a tooltip
' and a data grid with typed columns, plus two public integer fields. Because the fields are
' WithEvents, any part of this partial class can attach handlers to them with Handles clauses, and
' assigning a new instance to a field moves those handlers from the old instance to the new one.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDatiAttDM
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly read and set these controls directly, not only
    ''' this form's own code.
    ''' </summary>
    Friend WithEvents txtCertifTel As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A check box cell's new value is committed only when the cell leaves edit mode, so the owning
    ''' grid's CellValueChanged fires after the user moves away unless the edit is committed
    ''' earlier, for example from CurrentCellDirtyStateChanged.
    ''' </summary>
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A combo box cell whose value is not among its column's items makes the owning grid raise
    ''' DataError when the cell is formatted; the same holds for Column2 and ColTitolo.
    ''' </summary>
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents btnAQE As System.Windows.Forms.Button
    ''' <summary>
    ''' Setting Visible on a TabPage does not remove its tab header; a page disappears from view
    ''' only when it is removed from its TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDichEsist As System.Windows.Forms.Label
    Friend WithEvents lblDichNuovo As System.Windows.Forms.Label
    Friend WithEvents cboDichGenere As System.Windows.Forms.ComboBox
    Friend WithEvents txtDichNome As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtStruttura As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCopertura As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOmbre As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtVetro As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTelaio As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents btnElimLogo As System.Windows.Forms.Button
    Friend WithEvents btnLogo As System.Windows.Forms.Button
    ''' <summary>
    ''' A PictureBox draws only the Image assigned to it, laid out according to its SizeMode, and
    ''' shows nothing while Image is Nothing.
    ''' </summary>
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodAPE As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtCodAQE As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents cboPropr As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboTipoEdil As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtIDcatast As System.Windows.Forms.TextBox
    ''' <summary>
    ''' One ToolTip component holds hint text for many controls, each set with SetToolTip, and is
    ''' not itself a visible control on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnXML As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtCodEdifScol As System.Windows.Forms.TextBox
    Friend WithEvents cboTipoCostr As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' Changing Visible or Enabled on a Panel applies to every control placed inside it, as it does
    ''' for the group boxes above.
    ''' </summary>
    Friend WithEvents pnlEdifScol As System.Windows.Forms.Panel
    Friend WithEvents btnXMLrid As System.Windows.Forms.Button
    ''' <summary>
    ''' A DateTimePicker's Value is always a DateTime and cannot be empty, so unless ShowCheckBox is
    ''' used, reading it returns a date even if the user never touched the control.
    ''' </summary>
    Friend WithEvents dtpSopralluogo As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlDataSopr As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtFonteImpRaffr As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents TxtFonteImpRisc As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents TxtCarImpAcs As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TxtCarImpRaffr As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TxtCarImpRisc As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents TxtAltriDispEnerg As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents TxtBacs As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents TxtCarEdil As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents CboCarEdil As System.Windows.Forms.ComboBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents CboTipoEdilER As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents CboTipoOrig As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAltroVert As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents CboChiusureVert As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAltroTrasp As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents CboChiusureTrasp As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAltroBasam As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents CboChiusureBasam As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAltroCopert As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents CboChiusureCopert As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents TxtMiglior As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A DataGridView raises its events on the grid itself, not on the column objects declared
    ''' here, so handlers for these columns attach to the grid and distinguish columns by index or
    ''' name.
    ''' </summary>
    Friend WithEvents GrdProprietari As System.Windows.Forms.DataGridView
    Friend WithEvents BtnAggiungiPropr As System.Windows.Forms.Button
    Friend WithEvents ColTitolo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCognome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCodiceFiscale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAzienda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPartitaIva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewComboBoxColumn
    ''' <summary>
    ''' Clicks on a DataGridViewButtonColumn cell arrive as the grid's CellContentClick or CellClick
    ''' events, which carry the row and column index, because the column has no Click event of its
    ''' own.
    ''' </summary>
    Friend WithEvents ColElim As System.Windows.Forms.DataGridViewButtonColumn

    ''' <summary>
    ''' These are plain public Integer fields, not controls: they start at 0 when the form is
    ''' created, raise no events, and keep whatever value a caller assigns.
    ''' </summary>
    Public IDcert As Integer
    Public IDcat As Integer

End Class
