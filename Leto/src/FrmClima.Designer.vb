<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClima
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClima))
        Me.lblProv = New System.Windows.Forms.Label()
        Me.cboComune = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAlt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblGG = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTprog = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblIms = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTmeR = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblZona = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblDrisc = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblTme = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboProv = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.grdCli = New System.Windows.Forms.DataGridView()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblIrrOra = New System.Windows.Forms.Label()
        Me.cboProv2 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblVento = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.BtnRad = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpClima = New System.Windows.Forms.GroupBox()
        Me.RbtClimaUte = New System.Windows.Forms.RadioButton()
        Me.rbtNorma94 = New System.Windows.Forms.RadioButton()
        Me.rbtNorma16 = New System.Windows.Forms.RadioButton()
        Me.grpGG = New System.Windows.Forms.GroupBox()
        Me.rbtGGdpr = New System.Windows.Forms.RadioButton()
        Me.rbtGGnorma = New System.Windows.Forms.RadioButton()
        Me.CboFuso = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.pnlNorma = New System.Windows.Forms.Panel()
        Me.LblCodCat = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblIstat = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtLongSec = New System.Windows.Forms.TextBox()
        Me.TxtLatSec = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnTora = New System.Windows.Forms.Button()
        Me.btnBin = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtLongPr = New System.Windows.Forms.TextBox()
        Me.txtLongGr = New System.Windows.Forms.TextBox()
        Me.txtLatPr = New System.Windows.Forms.TextBox()
        Me.txtLatGr = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.gpbLegenda = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlProv = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PnlLoc = New System.Windows.Forms.Panel()
        Me.BtnDbUte = New System.Windows.Forms.Button()
        Me.BtnImporta = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboLoc = New System.Windows.Forms.ComboBox()
        Me.cmsImporta = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MeseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.grpClima.SuspendLayout()
        Me.grpGG.SuspendLayout()
        Me.pnlNorma.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbLegenda.SuspendLayout()
        Me.pnlProv.SuspendLayout()
        Me.PnlLoc.SuspendLayout()
        Me.cmsImporta.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProv
        '
        Me.lblProv.Location = New System.Drawing.Point(10, 65)
        Me.lblProv.Name = "lblProv"
        Me.lblProv.Size = New System.Drawing.Size(246, 13)
        Me.lblProv.TabIndex = 0
        Me.lblProv.Text = "Comune di"
        '
        'cboComune
        '
        Me.cboComune.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComune.FormattingEnabled = True
        Me.cboComune.Location = New System.Drawing.Point(13, 81)
        Me.cboComune.Name = "cboComune"
        Me.cboComune.Size = New System.Drawing.Size(243, 21)
        Me.cboComune.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(292, 243)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Altitudine s.l.m."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAlt
        '
        Me.txtAlt.Location = New System.Drawing.Point(379, 239)
        Me.txtAlt.Name = "txtAlt"
        Me.txtAlt.Size = New System.Drawing.Size(50, 20)
        Me.txtAlt.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(432, 243)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "m"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(216, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Gradi giorno"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGG
        '
        Me.lblGG.BackColor = System.Drawing.SystemColors.Control
        Me.lblGG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGG.Location = New System.Drawing.Point(289, 7)
        Me.lblGG.Name = "lblGG"
        Me.lblGG.Size = New System.Drawing.Size(50, 20)
        Me.lblGG.TabIndex = 6
        Me.lblGG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(304, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Longitudine"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTprog
        '
        Me.lblTprog.BackColor = System.Drawing.SystemColors.Control
        Me.lblTprog.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTprog.Location = New System.Drawing.Point(101, 7)
        Me.lblTprog.Name = "lblTprog"
        Me.lblTprog.Size = New System.Drawing.Size(50, 20)
        Me.lblTprog.TabIndex = 10
        Me.lblTprog.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(26, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 27)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Temperatura" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di progetto"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(157, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "°C"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(555, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "W/m²"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIms
        '
        Me.lblIms.BackColor = System.Drawing.SystemColors.Control
        Me.lblIms.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIms.Location = New System.Drawing.Point(499, 64)
        Me.lblIms.Name = "lblIms"
        Me.lblIms.Size = New System.Drawing.Size(50, 20)
        Me.lblIms.TabIndex = 13
        Me.lblIms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(382, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 60)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Irradianza media del mese di massima insolazione"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(157, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "°C"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTmeR
        '
        Me.lblTmeR.BackColor = System.Drawing.SystemColors.Control
        Me.lblTmeR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTmeR.Location = New System.Drawing.Point(101, 121)
        Me.lblTmeR.Name = "lblTmeR"
        Me.lblTmeR.Size = New System.Drawing.Size(50, 20)
        Me.lblTmeR.TabIndex = 19
        Me.lblTmeR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(4, 108)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 46)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Temperatura media stagione di riscaldamento"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZona
        '
        Me.lblZona.BackColor = System.Drawing.SystemColors.Control
        Me.lblZona.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZona.Location = New System.Drawing.Point(289, 49)
        Me.lblZona.Name = "lblZona"
        Me.lblZona.Size = New System.Drawing.Size(50, 20)
        Me.lblZona.TabIndex = 25
        Me.lblZona.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(205, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 13)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Zona climatica"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(555, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "giorni"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDrisc
        '
        Me.lblDrisc.BackColor = System.Drawing.SystemColors.Control
        Me.lblDrisc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDrisc.Location = New System.Drawing.Point(499, 7)
        Me.lblDrisc.Name = "lblDrisc"
        Me.lblDrisc.Size = New System.Drawing.Size(50, 20)
        Me.lblDrisc.TabIndex = 27
        Me.lblDrisc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(381, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 27)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Durata della stagione di riscaldamento"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(157, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 13)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "°C"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTme
        '
        Me.lblTme.BackColor = System.Drawing.SystemColors.Control
        Me.lblTme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTme.Location = New System.Drawing.Point(101, 64)
        Me.lblTme.Name = "lblTme"
        Me.lblTme.Size = New System.Drawing.Size(50, 20)
        Me.lblTme.TabIndex = 36
        Me.lblTme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(17, 61)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(78, 27)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "Temperatura" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "media annuale"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(318, 127)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 13)
        Me.Label24.TabIndex = 38
        Me.Label24.Text = "Latitudine"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboProv
        '
        Me.cboProv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProv.FormattingEnabled = True
        Me.cboProv.Location = New System.Drawing.Point(13, 24)
        Me.cboProv.Name = "cboProv"
        Me.cboProv.Size = New System.Drawing.Size(243, 21)
        Me.cboProv.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(10, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(135, 13)
        Me.Label28.TabIndex = 47
        Me.Label28.Text = "Provincia di appartenenza"
        '
        'grdCli
        '
        Me.grdCli.AllowUserToAddRows = False
        Me.grdCli.AllowUserToDeleteRows = False
        Me.grdCli.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.grdCli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column14, Me.Column9, Me.Column10, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column20, Me.Column21, Me.Column22, Me.Column23, Me.Column1, Me.Column2})
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle61.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle61.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdCli.DefaultCellStyle = DataGridViewCellStyle61
        Me.grdCli.Location = New System.Drawing.Point(20, 308)
        Me.grdCli.Name = "grdCli"
        Me.grdCli.ReadOnly = True
        Me.grdCli.RowHeadersWidth = 100
        Me.grdCli.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.grdCli.RowsDefaultCellStyle = DataGridViewCellStyle30
        Me.grdCli.Size = New System.Drawing.Size(964, 298)
        Me.grdCli.TabIndex = 54
        '
        'Column14
        '
        DataGridViewCellStyle31.Format = "F1"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle31
        Me.Column14.HeaderText = "θe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 60
        '
        'Column9
        '
        DataGridViewCellStyle32.Format = "F0"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle32
        Me.Column9.HeaderText = "Pe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Pa]"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 60
        '
        'Column10
        '
        DataGridViewCellStyle33.Format = "F1"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle33
        Me.Column10.HeaderText = "URe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[%]"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 60
        '
        'Column15
        '
        DataGridViewCellStyle34.Format = "F1"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle34
        Me.Column15.HeaderText = "Oriz."
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Width = 60
        '
        'Column16
        '
        DataGridViewCellStyle35.Format = "F1"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle35
        Me.Column16.HeaderText = "S"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Width = 60
        '
        'Column17
        '
        DataGridViewCellStyle36.Format = "F1"
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle36
        Me.Column17.HeaderText = "SE"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column17.Width = 60
        '
        'Column18
        '
        DataGridViewCellStyle37.Format = "F1"
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle37
        Me.Column18.HeaderText = "E"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column18.Width = 60
        '
        'Column19
        '
        DataGridViewCellStyle38.Format = "F1"
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle38
        Me.Column19.HeaderText = "NE"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column19.Width = 60
        '
        'Column20
        '
        DataGridViewCellStyle39.Format = "F1"
        Me.Column20.DefaultCellStyle = DataGridViewCellStyle39
        Me.Column20.HeaderText = "N"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column20.Width = 60
        '
        'Column21
        '
        DataGridViewCellStyle40.Format = "F1"
        Me.Column21.DefaultCellStyle = DataGridViewCellStyle40
        Me.Column21.HeaderText = "NO"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column21.Width = 60
        '
        'Column22
        '
        DataGridViewCellStyle25.Format = "F1"
        Me.Column22.DefaultCellStyle = DataGridViewCellStyle25
        Me.Column22.HeaderText = "O"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column22.Width = 60
        '
        'Column23
        '
        DataGridViewCellStyle26.Format = "F1"
        Me.Column23.DefaultCellStyle = DataGridViewCellStyle26
        Me.Column23.HeaderText = "SO"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column23.Width = 60
        '
        'Column1
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "F1"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle27
        Me.Column1.HeaderText = "Diffusa"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle28.Format = "F1"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle28
        Me.Column2.HeaderText = "θ_sky" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 60
        '
        'lblIrrOra
        '
        Me.lblIrrOra.BackColor = System.Drawing.SystemColors.Control
        Me.lblIrrOra.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIrrOra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIrrOra.Location = New System.Drawing.Point(265, 287)
        Me.lblIrrOra.Name = "lblIrrOra"
        Me.lblIrrOra.Size = New System.Drawing.Size(600, 20)
        Me.lblIrrOra.TabIndex = 55
        Me.lblIrrOra.Text = "Irradiazione mensile [kWh/m²]"
        Me.lblIrrOra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboProv2
        '
        Me.cboProv2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProv2.FormattingEnabled = True
        Me.cboProv2.Location = New System.Drawing.Point(13, 138)
        Me.cboProv2.Name = "cboProv2"
        Me.cboProv2.Size = New System.Drawing.Size(243, 21)
        Me.cboProv2.TabIndex = 61
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(555, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "m/s"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVento
        '
        Me.lblVento.BackColor = System.Drawing.SystemColors.Control
        Me.lblVento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVento.Location = New System.Drawing.Point(499, 121)
        Me.lblVento.Name = "lblVento"
        Me.lblVento.Size = New System.Drawing.Size(50, 20)
        Me.lblVento.TabIndex = 103
        Me.lblVento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(393, 118)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 27)
        Me.Label19.TabIndex = 102
        Me.Label19.Text = "Velocità del vento" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "media annuale"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(90, 47)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(147, 25)
        Me.Label21.TabIndex = 105
        Me.Label21.Text = "Dati climatici"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnRad
        '
        Me.BtnRad.Location = New System.Drawing.Point(990, 308)
        Me.BtnRad.Name = "BtnRad"
        Me.BtnRad.Size = New System.Drawing.Size(100, 40)
        Me.BtnRad.TabIndex = 106
        Me.BtnRad.Text = "Visualizza dati climatici"
        Me.BtnRad.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.grpClima)
        Me.Panel1.Controls.Add(Me.grpGG)
        Me.Panel1.Controls.Add(Me.CboFuso)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.pnlNorma)
        Me.Panel1.Controls.Add(Me.TxtLongSec)
        Me.Panel1.Controls.Add(Me.TxtLatSec)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.btnTora)
        Me.Panel1.Controls.Add(Me.btnBin)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.txtLongPr)
        Me.Panel1.Controls.Add(Me.txtLongGr)
        Me.Panel1.Controls.Add(Me.txtLatPr)
        Me.Panel1.Controls.Add(Me.txtLatGr)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.gpbLegenda)
        Me.Panel1.Controls.Add(Me.BtnRad)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.grdCli)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtAlt)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblIrrOra)
        Me.Panel1.Controls.Add(Me.pnlProv)
        Me.Panel1.Controls.Add(Me.PnlLoc)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1136, 644)
        Me.Panel1.TabIndex = 107
        '
        'grpClima
        '
        Me.grpClima.Controls.Add(Me.RbtClimaUte)
        Me.grpClima.Controls.Add(Me.rbtNorma94)
        Me.grpClima.Controls.Add(Me.rbtNorma16)
        Me.grpClima.Location = New System.Drawing.Point(539, 9)
        Me.grpClima.Name = "grpClima"
        Me.grpClima.Size = New System.Drawing.Size(151, 93)
        Me.grpClima.TabIndex = 143
        Me.grpClima.TabStop = False
        Me.grpClima.Text = "Fonte dei dati climatici"
        '
        'RbtClimaUte
        '
        Me.RbtClimaUte.AutoSize = True
        Me.RbtClimaUte.Location = New System.Drawing.Point(24, 72)
        Me.RbtClimaUte.Name = "RbtClimaUte"
        Me.RbtClimaUte.Size = New System.Drawing.Size(118, 17)
        Me.RbtClimaUte.TabIndex = 78
        Me.RbtClimaUte.TabStop = True
        Me.RbtClimaUte.Tag = "-1"
        Me.RbtClimaUte.Text = "Importazione utente"
        Me.RbtClimaUte.UseVisualStyleBackColor = True
        Me.RbtClimaUte.Visible = False
        '
        'rbtNorma94
        '
        Me.rbtNorma94.AutoSize = True
        Me.rbtNorma94.Location = New System.Drawing.Point(24, 49)
        Me.rbtNorma94.Name = "rbtNorma94"
        Me.rbtNorma94.Size = New System.Drawing.Size(104, 17)
        Me.rbtNorma94.TabIndex = 65
        Me.rbtNorma94.TabStop = True
        Me.rbtNorma94.Tag = "0"
        Me.rbtNorma94.Text = "UNI 10349:1994"
        Me.rbtNorma94.UseVisualStyleBackColor = True
        '
        'rbtNorma16
        '
        Me.rbtNorma16.AutoSize = True
        Me.rbtNorma16.Location = New System.Drawing.Point(24, 26)
        Me.rbtNorma16.Name = "rbtNorma16"
        Me.rbtNorma16.Size = New System.Drawing.Size(104, 17)
        Me.rbtNorma16.TabIndex = 64
        Me.rbtNorma16.TabStop = True
        Me.rbtNorma16.Tag = "1"
        Me.rbtNorma16.Text = "UNI 10349:2016"
        Me.rbtNorma16.UseVisualStyleBackColor = True
        '
        'grpGG
        '
        Me.grpGG.Controls.Add(Me.rbtGGdpr)
        Me.grpGG.Controls.Add(Me.rbtGGnorma)
        Me.grpGG.Location = New System.Drawing.Point(733, 9)
        Me.grpGG.Name = "grpGG"
        Me.grpGG.Size = New System.Drawing.Size(136, 93)
        Me.grpGG.TabIndex = 144
        Me.grpGG.TabStop = False
        Me.grpGG.Text = "Fonte dei gradi giorno"
        '
        'rbtGGdpr
        '
        Me.rbtGGdpr.AutoSize = True
        Me.rbtGGdpr.Location = New System.Drawing.Point(16, 26)
        Me.rbtGGdpr.Name = "rbtGGdpr"
        Me.rbtGGdpr.Size = New System.Drawing.Size(86, 17)
        Me.rbtGGdpr.TabIndex = 65
        Me.rbtGGdpr.TabStop = True
        Me.rbtGGdpr.Tag = "0"
        Me.rbtGGdpr.Text = "DPR 412/93"
        Me.rbtGGdpr.UseVisualStyleBackColor = True
        '
        'rbtGGnorma
        '
        Me.rbtGGnorma.AutoSize = True
        Me.rbtGGnorma.Location = New System.Drawing.Point(16, 49)
        Me.rbtGGnorma.Name = "rbtGGnorma"
        Me.rbtGGnorma.Size = New System.Drawing.Size(104, 17)
        Me.rbtGGnorma.TabIndex = 64
        Me.rbtGGnorma.TabStop = True
        Me.rbtGGnorma.Tag = "1"
        Me.rbtGGnorma.Text = "UNI 10349:2016"
        Me.rbtGGnorma.UseVisualStyleBackColor = True
        '
        'CboFuso
        '
        Me.CboFuso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFuso.FormattingEnabled = True
        Me.CboFuso.Location = New System.Drawing.Point(379, 196)
        Me.CboFuso.Name = "CboFuso"
        Me.CboFuso.Size = New System.Drawing.Size(50, 21)
        Me.CboFuso.TabIndex = 141
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(307, 193)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 26)
        Me.Label30.TabIndex = 142
        Me.Label30.Text = "Fuso orario UTC"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlNorma
        '
        Me.pnlNorma.Controls.Add(Me.LblCodCat)
        Me.pnlNorma.Controls.Add(Me.Label26)
        Me.pnlNorma.Controls.Add(Me.lblIstat)
        Me.pnlNorma.Controls.Add(Me.Label31)
        Me.pnlNorma.Controls.Add(Me.Label12)
        Me.pnlNorma.Controls.Add(Me.lblVento)
        Me.pnlNorma.Controls.Add(Me.Label19)
        Me.pnlNorma.Controls.Add(Me.Label20)
        Me.pnlNorma.Controls.Add(Me.lblTme)
        Me.pnlNorma.Controls.Add(Me.Label23)
        Me.pnlNorma.Controls.Add(Me.Label13)
        Me.pnlNorma.Controls.Add(Me.lblDrisc)
        Me.pnlNorma.Controls.Add(Me.Label18)
        Me.pnlNorma.Controls.Add(Me.lblZona)
        Me.pnlNorma.Controls.Add(Me.Label17)
        Me.pnlNorma.Controls.Add(Me.Label11)
        Me.pnlNorma.Controls.Add(Me.lblTmeR)
        Me.pnlNorma.Controls.Add(Me.Label14)
        Me.pnlNorma.Controls.Add(Me.Label8)
        Me.pnlNorma.Controls.Add(Me.lblIms)
        Me.pnlNorma.Controls.Add(Me.Label10)
        Me.pnlNorma.Controls.Add(Me.Label4)
        Me.pnlNorma.Controls.Add(Me.lblTprog)
        Me.pnlNorma.Controls.Add(Me.Label7)
        Me.pnlNorma.Controls.Add(Me.lblGG)
        Me.pnlNorma.Controls.Add(Me.Label5)
        Me.pnlNorma.Location = New System.Drawing.Point(516, 116)
        Me.pnlNorma.Name = "pnlNorma"
        Me.pnlNorma.Size = New System.Drawing.Size(601, 167)
        Me.pnlNorma.TabIndex = 138
        '
        'LblCodCat
        '
        Me.LblCodCat.BackColor = System.Drawing.SystemColors.Control
        Me.LblCodCat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCodCat.Location = New System.Drawing.Point(289, 133)
        Me.LblCodCat.Name = "LblCodCat"
        Me.LblCodCat.Size = New System.Drawing.Size(50, 20)
        Me.LblCodCat.TabIndex = 135
        Me.LblCodCat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(197, 137)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(86, 13)
        Me.Label26.TabIndex = 134
        Me.Label26.Text = "Codice catastale"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIstat
        '
        Me.lblIstat.BackColor = System.Drawing.SystemColors.Control
        Me.lblIstat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIstat.Location = New System.Drawing.Point(289, 91)
        Me.lblIstat.Name = "lblIstat"
        Me.lblIstat.Size = New System.Drawing.Size(50, 20)
        Me.lblIstat.TabIndex = 133
        Me.lblIstat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(220, 95)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 13)
        Me.Label31.TabIndex = 132
        Me.Label31.Text = "Codice Istat"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLongSec
        '
        Me.TxtLongSec.Location = New System.Drawing.Point(476, 151)
        Me.TxtLongSec.Name = "TxtLongSec"
        Me.TxtLongSec.Size = New System.Drawing.Size(20, 20)
        Me.TxtLongSec.TabIndex = 129
        '
        'TxtLatSec
        '
        Me.TxtLatSec.Location = New System.Drawing.Point(476, 123)
        Me.TxtLatSec.Name = "TxtLatSec"
        Me.TxtLatSec.Size = New System.Drawing.Size(20, 20)
        Me.TxtLatSec.TabIndex = 128
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(497, 127)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 13)
        Me.Label22.TabIndex = 126
        Me.Label22.Text = "''"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(497, 155)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 13)
        Me.Label25.TabIndex = 127
        Me.Label25.Text = "''"
        '
        'btnTora
        '
        Me.btnTora.Location = New System.Drawing.Point(990, 354)
        Me.btnTora.Name = "btnTora"
        Me.btnTora.Size = New System.Drawing.Size(100, 50)
        Me.btnTora.TabIndex = 125
        Me.btnTora.Text = "Visualizza profili di temperatura per cogenerazione"
        Me.btnTora.UseVisualStyleBackColor = True
        '
        'btnBin
        '
        Me.btnBin.Location = New System.Drawing.Point(990, 410)
        Me.btnBin.Name = "btnBin"
        Me.btnBin.Size = New System.Drawing.Size(100, 40)
        Me.btnBin.TabIndex = 124
        Me.btnBin.Text = "Visualizza bin "
        Me.btnBin.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(20, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 78
        Me.PictureBox1.TabStop = False
        '
        'txtLongPr
        '
        Me.txtLongPr.Location = New System.Drawing.Point(443, 151)
        Me.txtLongPr.Name = "txtLongPr"
        Me.txtLongPr.Size = New System.Drawing.Size(21, 20)
        Me.txtLongPr.TabIndex = 118
        '
        'txtLongGr
        '
        Me.txtLongGr.Location = New System.Drawing.Point(379, 151)
        Me.txtLongGr.Name = "txtLongGr"
        Me.txtLongGr.Size = New System.Drawing.Size(50, 20)
        Me.txtLongGr.TabIndex = 117
        '
        'txtLatPr
        '
        Me.txtLatPr.Location = New System.Drawing.Point(443, 123)
        Me.txtLatPr.Name = "txtLatPr"
        Me.txtLatPr.Size = New System.Drawing.Size(21, 20)
        Me.txtLatPr.TabIndex = 116
        '
        'txtLatGr
        '
        Me.txtLatGr.Location = New System.Drawing.Point(379, 123)
        Me.txtLatGr.Name = "txtLatGr"
        Me.txtLatGr.Size = New System.Drawing.Size(50, 20)
        Me.txtLatGr.TabIndex = 115
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(432, 127)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(11, 13)
        Me.Label32.TabIndex = 111
        Me.Label32.Text = "°"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(432, 155)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(11, 13)
        Me.Label33.TabIndex = 113
        Me.Label33.Text = "°"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(466, 127)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(9, 13)
        Me.Label34.TabIndex = 112
        Me.Label34.Text = "'"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(466, 155)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(9, 13)
        Me.Label35.TabIndex = 114
        Me.Label35.Text = "'"
        '
        'gpbLegenda
        '
        Me.gpbLegenda.Controls.Add(Me.Label1)
        Me.gpbLegenda.Location = New System.Drawing.Point(20, 614)
        Me.gpbLegenda.Name = "gpbLegenda"
        Me.gpbLegenda.Size = New System.Drawing.Size(243, 84)
        Me.gpbLegenda.TabIndex = 107
        Me.gpbLegenda.TabStop = False
        Me.gpbLegenda.Text = "Legenda"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 52)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "θe = temperatura dell'aria esterna [°C]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pe = pressione di vapore d" & _
    "ell'aria esterna [Pa]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "URe = umidità relativa dell'aria esterna [%]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "θ_sky = temperatura del cie" & _
    "lo [°C]"
        '
        'pnlProv
        '
        Me.pnlProv.Controls.Add(Me.Label9)
        Me.pnlProv.Controls.Add(Me.cboProv2)
        Me.pnlProv.Controls.Add(Me.cboProv)
        Me.pnlProv.Controls.Add(Me.Label28)
        Me.pnlProv.Controls.Add(Me.cboComune)
        Me.pnlProv.Controls.Add(Me.lblProv)
        Me.pnlProv.Location = New System.Drawing.Point(7, 99)
        Me.pnlProv.Name = "pnlProv"
        Me.pnlProv.Size = New System.Drawing.Size(270, 171)
        Me.pnlProv.TabIndex = 108
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 122)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(257, 13)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "Provincia di riferimento per il calcolo dei dati climatici"
        '
        'PnlLoc
        '
        Me.PnlLoc.Controls.Add(Me.BtnDbUte)
        Me.PnlLoc.Controls.Add(Me.BtnImporta)
        Me.PnlLoc.Controls.Add(Me.Label29)
        Me.PnlLoc.Controls.Add(Me.cboLoc)
        Me.PnlLoc.Location = New System.Drawing.Point(7, 99)
        Me.PnlLoc.Name = "PnlLoc"
        Me.PnlLoc.Size = New System.Drawing.Size(270, 171)
        Me.PnlLoc.TabIndex = 136
        Me.PnlLoc.Visible = False
        '
        'BtnDbUte
        '
        Me.BtnDbUte.Location = New System.Drawing.Point(176, 51)
        Me.BtnDbUte.Name = "BtnDbUte"
        Me.BtnDbUte.Size = New System.Drawing.Size(80, 40)
        Me.BtnDbUte.TabIndex = 64
        Me.BtnDbUte.Text = "Archivio"
        Me.BtnDbUte.UseVisualStyleBackColor = True
        '
        'BtnImporta
        '
        Me.BtnImporta.Location = New System.Drawing.Point(13, 51)
        Me.BtnImporta.Name = "BtnImporta"
        Me.BtnImporta.Size = New System.Drawing.Size(80, 40)
        Me.BtnImporta.TabIndex = 74
        Me.BtnImporta.Text = "Importa"
        Me.BtnImporta.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(44, 13)
        Me.Label29.TabIndex = 63
        Me.Label29.Text = "Località"
        '
        'cboLoc
        '
        Me.cboLoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoc.FormattingEnabled = True
        Me.cboLoc.Location = New System.Drawing.Point(13, 24)
        Me.cboLoc.Name = "cboLoc"
        Me.cboLoc.Size = New System.Drawing.Size(243, 21)
        Me.cboLoc.TabIndex = 62
        '
        'cmsImporta
        '
        Me.cmsImporta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MeseToolStripMenuItem, Me.AnnoToolStripMenuItem})
        Me.cmsImporta.Name = "cmsImporta"
        Me.cmsImporta.Size = New System.Drawing.Size(186, 48)
        '
        'MeseToolStripMenuItem
        '
        Me.MeseToolStripMenuItem.Name = "MeseToolStripMenuItem"
        Me.MeseToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.MeseToolStripMenuItem.Text = "Dati climatici mensili"
        '
        'AnnoToolStripMenuItem
        '
        Me.AnnoToolStripMenuItem.Name = "AnnoToolStripMenuItem"
        Me.AnnoToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.AnnoToolStripMenuItem.Text = "Dati climatici annuali"
        '
        'FrmClima
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1136, 644)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FrmClima"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati climatici"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpClima.ResumeLayout(False)
        Me.grpClima.PerformLayout()
        Me.grpGG.ResumeLayout(False)
        Me.grpGG.PerformLayout()
        Me.pnlNorma.ResumeLayout(False)
        Me.pnlNorma.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbLegenda.ResumeLayout(False)
        Me.gpbLegenda.PerformLayout()
        Me.pnlProv.ResumeLayout(False)
        Me.PnlLoc.ResumeLayout(False)
        Me.PnlLoc.PerformLayout()
        Me.cmsImporta.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboComune As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAlt As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblGG As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTprog As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblIms As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTmeR As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblZona As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblDrisc As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblTme As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboProv As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblProv As System.Windows.Forms.Label
    Friend WithEvents grdCli As System.Windows.Forms.DataGridView
    Friend WithEvents lblIrrOra As System.Windows.Forms.Label
    Friend WithEvents cboProv2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblVento As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents BtnRad As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gpbLegenda As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlProv As System.Windows.Forms.Panel
    Friend WithEvents txtLongPr As System.Windows.Forms.TextBox
    Friend WithEvents txtLongGr As System.Windows.Forms.TextBox
    Friend WithEvents txtLatPr As System.Windows.Forms.TextBox
    Friend WithEvents txtLatGr As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnTora As System.Windows.Forms.Button
    Friend WithEvents btnBin As System.Windows.Forms.Button
    Friend WithEvents TxtLongSec As System.Windows.Forms.TextBox
    Friend WithEvents TxtLatSec As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LblCodCat As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblIstat As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents pnlNorma As System.Windows.Forms.Panel
    Friend WithEvents PnlLoc As System.Windows.Forms.Panel
    Friend WithEvents BtnDbUte As System.Windows.Forms.Button
    Friend WithEvents BtnImporta As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboLoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmsImporta As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MeseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CboFuso As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents grpClima As System.Windows.Forms.GroupBox
    Friend WithEvents RbtClimaUte As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNorma94 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNorma16 As System.Windows.Forms.RadioButton
    Friend WithEvents grpGG As System.Windows.Forms.GroupBox
    Friend WithEvents rbtGGdpr As System.Windows.Forms.RadioButton
    Friend WithEvents rbtGGnorma As System.Windows.Forms.RadioButton
End Class
