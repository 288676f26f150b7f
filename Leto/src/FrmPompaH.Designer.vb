<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPompaH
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPompaH))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboTipo = New System.Windows.Forms.ComboBox()
        Me.cboSorgFd = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboPozzoCd = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grdTemp = New System.Windows.Forms.DataGridView()
        Me.ColumnTF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboFunz = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAnn = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cboCombust = New System.Windows.Forms.ComboBox()
        Me.grdRif = New System.Windows.Forms.DataGridView()
        Me.col0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdQgn = New System.Windows.Forms.DataGridView()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPhiAvg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQhIn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQsuppl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblEta = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtThetaCutOff = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnTc = New System.Windows.Forms.Button()
        Me.btnTf = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtThetaF = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtThetaC = New System.Windows.Forms.TextBox()
        Me.btnElimTf = New System.Windows.Forms.Button()
        Me.btnElimTc = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.txtPhiPn = New System.Windows.Forms.TextBox()
        Me.cboTc = New System.Windows.Forms.ComboBox()
        Me.cboTf = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtWint = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblUmAux = New System.Windows.Forms.Label()
        Me.txtWaux = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtThetaGen = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbtDatoPhi = New System.Windows.Forms.RadioButton()
        Me.rbtDatoCOP = New System.Windows.Forms.RadioButton()
        Me.chkThetaDefault = New System.Windows.Forms.CheckBox()
        Me.btnCd = New System.Windows.Forms.Button()
        Me.lblCopm = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RbtFcopMis = New System.Windows.Forms.RadioButton()
        Me.RbtFcopCalc = New System.Windows.Forms.RadioButton()
        Me.PnlFcop = New System.Windows.Forms.Panel()
        Me.BtnFcop = New System.Windows.Forms.Button()
        Me.GrdFcop = New System.Windows.Forms.DataGridView()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.PnlCcr = New System.Windows.Forms.Panel()
        Me.pnlMod = New System.Windows.Forms.Panel()
        Me.txtCRmin = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCcr = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCd50 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCd70 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.pnlModET = New System.Windows.Forms.Panel()
        Me.txtCdMin = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCRminET = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboCombustET = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtWsuppl = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pnlQsuppl = New System.Windows.Forms.Panel()
        Me.chkAriaInt = New System.Windows.Forms.CheckBox()
        Me.txtCatasto = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblCOPmin = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GrpElettr = New System.Windows.Forms.GroupBox()
        Me.GrpAssorb = New System.Windows.Forms.GroupBox()
        Me.GrpET = New System.Windows.Forms.GroupBox()
        CType(Me.grdTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdRif, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PnlFcop.SuspendLayout()
        CType(Me.GrdFcop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlCcr.SuspendLayout()
        Me.pnlMod.SuspendLayout()
        Me.pnlModET.SuspendLayout()
        Me.pnlQsuppl.SuspendLayout()
        Me.GrpElettr.SuspendLayout()
        Me.GrpAssorb.SuspendLayout()
        Me.GrpET.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tipo di pompa"
        '
        'cboTipo
        '
        Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipo.FormattingEnabled = True
        Me.cboTipo.Items.AddRange(New Object() {"a compressione ad azionamento elettrico", "ad assorbimento a fuoco diretto", "a compressione azionata da motore endotermico"})
        Me.cboTipo.Location = New System.Drawing.Point(31, 130)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.Size = New System.Drawing.Size(237, 21)
        Me.cboTipo.TabIndex = 1
        '
        'cboSorgFd
        '
        Me.cboSorgFd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSorgFd.FormattingEnabled = True
        Me.cboSorgFd.Items.AddRange(New Object() {"Aria", "Acqua", "Terreno"})
        Me.cboSorgFd.Location = New System.Drawing.Point(31, 231)
        Me.cboSorgFd.Name = "cboSorgFd"
        Me.cboSorgFd.Size = New System.Drawing.Size(80, 21)
        Me.cboSorgFd.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 215)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Sorgente fredda"
        '
        'cboPozzoCd
        '
        Me.cboPozzoCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPozzoCd.FormattingEnabled = True
        Me.cboPozzoCd.Items.AddRange(New Object() {"Aria", "Acqua"})
        Me.cboPozzoCd.Location = New System.Drawing.Point(138, 231)
        Me.cboPozzoCd.Name = "cboPozzoCd"
        Me.cboPozzoCd.Size = New System.Drawing.Size(80, 21)
        Me.cboPozzoCd.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(135, 215)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Pozzo caldo"
        '
        'grdTemp
        '
        Me.grdTemp.AllowUserToAddRows = False
        Me.grdTemp.AllowUserToDeleteRows = False
        Me.grdTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTemp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnTF, Me.ColumnTC})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTemp.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdTemp.Location = New System.Drawing.Point(31, 286)
        Me.grdTemp.Name = "grdTemp"
        Me.grdTemp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdTemp.Size = New System.Drawing.Size(294, 313)
        Me.grdTemp.TabIndex = 6
        '
        'ColumnTF
        '
        Me.ColumnTF.HeaderText = "Temperatura sorgente fredda [°C]"
        Me.ColumnTF.Name = "ColumnTF"
        Me.ColumnTF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTF.Width = 80
        '
        'ColumnTC
        '
        Me.ColumnTC.HeaderText = "Temperatura pozzo caldo [°C]"
        Me.ColumnTC.Name = "ColumnTC"
        Me.ColumnTC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTC.Width = 80
        '
        'cboFunz
        '
        Me.cboFunz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFunz.FormattingEnabled = True
        Me.cboFunz.Items.AddRange(New Object() {"a potenza fissa, funzionamento on/off", "a potenza variabile, modulante"})
        Me.cboFunz.Location = New System.Drawing.Point(31, 181)
        Me.cboFunz.Name = "cboFunz"
        Me.cboFunz.Size = New System.Drawing.Size(237, 21)
        Me.cboFunz.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Tipo di funzionamento"
        '
        'btnAnn
        '
        Me.btnAnn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnn.Location = New System.Drawing.Point(898, 697)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 95
        Me.btnAnn.Tag = "-1"
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(898, 650)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 94
        Me.btnOK.Tag = "1"
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(90, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "kW"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(105, 21)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescr.Size = New System.Drawing.Size(397, 20)
        Me.txtDescr.TabIndex = 98
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(35, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "Descrizione"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(23, 10)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(66, 13)
        Me.Label75.TabIndex = 100
        Me.Label75.Text = "Combustibile"
        '
        'cboCombust
        '
        Me.cboCombust.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCombust.FormattingEnabled = True
        Me.cboCombust.Items.AddRange(New Object() {"Gas naturale", "Gpl", "Gasolio", "Olio combustibile", "Carbone", "Biomassa legnosa"})
        Me.cboCombust.Location = New System.Drawing.Point(25, 26)
        Me.cboCombust.Name = "cboCombust"
        Me.cboCombust.Size = New System.Drawing.Size(202, 21)
        Me.cboCombust.TabIndex = 99
        '
        'grdRif
        '
        Me.grdRif.AllowUserToAddRows = False
        Me.grdRif.AllowUserToDeleteRows = False
        Me.grdRif.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdRif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdRif.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRif.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col0})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRif.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdRif.Location = New System.Drawing.Point(106, 88)
        Me.grdRif.Name = "grdRif"
        Me.grdRif.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdRif.Size = New System.Drawing.Size(531, 289)
        Me.grdRif.TabIndex = 105
        '
        'col0
        '
        Me.col0.HeaderText = "Column"
        Me.col0.Name = "col0"
        Me.col0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col0.Visible = False
        '
        'grdQgn
        '
        Me.grdQgn.AllowUserToAddRows = False
        Me.grdQgn.AllowUserToDeleteRows = False
        Me.grdQgn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdQgn.BackgroundColor = System.Drawing.Color.White
        Me.grdQgn.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdQgn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQgn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column19, Me.Column20, Me.Column23, Me.colPhiAvg, Me.Column1, Me.Column27, Me.Column28, Me.colQhIn, Me.Column2, Me.Column3, Me.Column4, Me.Column25, Me.colQsuppl})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQgn.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdQgn.Location = New System.Drawing.Point(31, 650)
        Me.grdQgn.Name = "grdQgn"
        Me.grdQgn.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdQgn.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQgn.Size = New System.Drawing.Size(861, 337)
        Me.grdQgn.TabIndex = 106
        '
        'Column19
        '
        Me.Column19.HeaderText = "Qgn,out [kWh]"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column19.ToolTipText = "Fabbisogno di energia termica in uscita dal generatore"
        Me.Column19.Width = 60
        '
        'Column20
        '
        Me.Column20.HeaderText = "Ph [kW]"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column20.ToolTipText = "Potenza utile per il riscaldamento"
        Me.Column20.Width = 60
        '
        'Column23
        '
        Me.Column23.HeaderText = "CR"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column23.ToolTipText = "Fattore di carico"
        Me.Column23.Width = 60
        '
        'colPhiAvg
        '
        Me.colPhiAvg.HeaderText = "COP"
        Me.colPhiAvg.Name = "colPhiAvg"
        Me.colPhiAvg.ReadOnly = True
        Me.colPhiAvg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPhiAvg.ToolTipText = "Coefficiente di prestazione"
        Me.colPhiAvg.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "Qaux [kWh]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "Energia ausiliari"
        Me.Column1.Width = 60
        '
        'Column27
        '
        Me.Column27.HeaderText = "Qls,gn [kWh]"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        Me.Column27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column27.ToolTipText = "Perdite del sottosistema di generazione"
        Me.Column27.Width = 60
        '
        'Column28
        '
        Me.Column28.HeaderText = "Qgn,in [kWh]"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column28.ToolTipText = "Fabbisogno di energia termica fornita per riscaldamento e produzione di acs"
        Me.Column28.Width = 60
        '
        'colQhIn
        '
        Me.colQhIn.HeaderText = "QH,gn,in [kWh]"
        Me.colQhIn.Name = "colQhIn"
        Me.colQhIn.ReadOnly = True
        Me.colQhIn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colQhIn.ToolTipText = "Fabbisogno di energia termica fornita per riscaldamento"
        Me.colQhIn.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Qint [kWh]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.ToolTipText = "Energia integrata da resistenza elettrica"
        Me.Column2.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "Qp,nren [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Qp,ren [kWh]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'Column25
        '
        Me.Column25.HeaderText = "Qres [kWh]"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column25.ToolTipText = "Energia da integrare"
        Me.Column25.Width = 60
        '
        'colQsuppl
        '
        Me.colQsuppl.HeaderText = "Q altri usi [kWh]"
        Me.colQsuppl.Name = "colQsuppl"
        Me.colQsuppl.ReadOnly = True
        Me.colQsuppl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colQsuppl.Width = 60
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(814, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 13)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Rendimento medio stagionale"
        '
        'lblEta
        '
        Me.lblEta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta.Location = New System.Drawing.Point(875, 64)
        Me.lblEta.Name = "lblEta"
        Me.lblEta.Size = New System.Drawing.Size(50, 20)
        Me.lblEta.TabIndex = 108
        Me.lblEta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(551, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "°C"
        '
        'txtThetaCutOff
        '
        Me.txtThetaCutOff.Location = New System.Drawing.Point(495, 65)
        Me.txtThetaCutOff.Name = "txtThetaCutOff"
        Me.txtThetaCutOff.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaCutOff.TabIndex = 110
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(427, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 26)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Temperatura" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di cut-off"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTc
        '
        Me.btnTc.Location = New System.Drawing.Point(250, 26)
        Me.btnTc.Name = "btnTc"
        Me.btnTc.Size = New System.Drawing.Size(90, 50)
        Me.btnTc.TabIndex = 112
        Me.btnTc.Text = "Aggiungi temperatura pozzo caldo"
        Me.btnTc.UseVisualStyleBackColor = True
        '
        'btnTf
        '
        Me.btnTf.Location = New System.Drawing.Point(10, 136)
        Me.btnTf.Name = "btnTf"
        Me.btnTf.Size = New System.Drawing.Size(90, 50)
        Me.btnTf.TabIndex = 113
        Me.btnTf.Text = "Aggiungi temperatura sorgente fredda "
        Me.btnTf.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(84, 198)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 115
        Me.Label10.Text = "°C"
        '
        'txtThetaF
        '
        Me.txtThetaF.Location = New System.Drawing.Point(33, 192)
        Me.txtThetaF.Name = "txtThetaF"
        Me.txtThetaF.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaF.TabIndex = 114
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(402, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 117
        Me.Label11.Text = "°C"
        '
        'txtThetaC
        '
        Me.txtThetaC.Location = New System.Drawing.Point(346, 42)
        Me.txtThetaC.Name = "txtThetaC"
        Me.txtThetaC.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaC.TabIndex = 116
        '
        'btnElimTf
        '
        Me.btnElimTf.Location = New System.Drawing.Point(10, 270)
        Me.btnElimTf.Name = "btnElimTf"
        Me.btnElimTf.Size = New System.Drawing.Size(90, 50)
        Me.btnElimTf.TabIndex = 118
        Me.btnElimTf.Text = "Elimina temperatura sorgente fredda "
        Me.btnElimTf.UseVisualStyleBackColor = True
        '
        'btnElimTc
        '
        Me.btnElimTc.Location = New System.Drawing.Point(442, 26)
        Me.btnElimTc.Name = "btnElimTc"
        Me.btnElimTc.Size = New System.Drawing.Size(90, 50)
        Me.btnElimTc.TabIndex = 119
        Me.btnElimTc.Text = "Elimina temperatura pozzo caldo"
        Me.btnElimTc.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnInfo)
        Me.GroupBox1.Controls.Add(Me.txtPhiPn)
        Me.GroupBox1.Controls.Add(Me.cboTc)
        Me.GroupBox1.Controls.Add(Me.cboTf)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(791, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(189, 108)
        Me.GroupBox1.TabIndex = 120
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Potenza utile nominale"
        '
        'btnInfo
        '
        Me.btnInfo.BackgroundImage = CType(resources.GetObject("btnInfo.BackgroundImage"), System.Drawing.Image)
        Me.btnInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnInfo.Location = New System.Drawing.Point(137, 68)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(35, 35)
        Me.btnInfo.TabIndex = 112
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'txtPhiPn
        '
        Me.txtPhiPn.Location = New System.Drawing.Point(34, 77)
        Me.txtPhiPn.Name = "txtPhiPn"
        Me.txtPhiPn.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiPn.TabIndex = 111
        '
        'cboTc
        '
        Me.cboTc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTc.FormattingEnabled = True
        Me.cboTc.Location = New System.Drawing.Point(121, 26)
        Me.cboTc.Name = "cboTc"
        Me.cboTc.Size = New System.Drawing.Size(51, 21)
        Me.cboTc.TabIndex = 107
        '
        'cboTf
        '
        Me.cboTf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTf.FormattingEnabled = True
        Me.cboTf.Location = New System.Drawing.Point(33, 26)
        Me.cboTf.Name = "cboTf"
        Me.cboTf.Size = New System.Drawing.Size(51, 21)
        Me.cboTf.TabIndex = 106
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 105
        Me.Label12.Text = "Pn"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(567, 620)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 123
        Me.Label13.Text = "kW"
        '
        'txtWint
        '
        Me.txtWint.Location = New System.Drawing.Point(511, 617)
        Me.txtWint.Name = "txtWint"
        Me.txtWint.Size = New System.Drawing.Size(50, 20)
        Me.txtWint.TabIndex = 122
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(341, 611)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(164, 26)
        Me.Label14.TabIndex = 121
        Me.Label14.Text = "Potenza della resistenza elettrica " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per integrazione (se presente)"
        '
        'lblUmAux
        '
        Me.lblUmAux.AutoSize = True
        Me.lblUmAux.Location = New System.Drawing.Point(274, 620)
        Me.lblUmAux.Name = "lblUmAux"
        Me.lblUmAux.Size = New System.Drawing.Size(24, 13)
        Me.lblUmAux.TabIndex = 126
        Me.lblUmAux.Text = "kW"
        '
        'txtWaux
        '
        Me.txtWaux.Location = New System.Drawing.Point(218, 617)
        Me.txtWaux.Name = "txtWaux"
        Me.txtWaux.Size = New System.Drawing.Size(50, 20)
        Me.txtWaux.TabIndex = 125
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(53, 611)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(159, 26)
        Me.Label16.TabIndex = 124
        Me.Label16.Text = "Potenza degli ausiliari elettrici" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non inclusi nel COP (se pr" & _
    "esenti)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(390, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(18, 13)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "°C"
        '
        'txtThetaGen
        '
        Me.txtThetaGen.Location = New System.Drawing.Point(334, 26)
        Me.txtThetaGen.Name = "txtThetaGen"
        Me.txtThetaGen.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaGen.TabIndex = 113
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(275, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(138, 13)
        Me.Label18.TabIndex = 112
        Me.Label18.Text = "Temperatura del generatore"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.btnElimTc)
        Me.GroupBox2.Controls.Add(Me.btnElimTf)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtThetaC)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtThetaF)
        Me.GroupBox2.Controls.Add(Me.btnTf)
        Me.GroupBox2.Controls.Add(Me.btnTc)
        Me.GroupBox2.Controls.Add(Me.grdRif)
        Me.GroupBox2.Location = New System.Drawing.Point(337, 215)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(643, 383)
        Me.GroupBox2.TabIndex = 129
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Valori di riferimento di potenza e rendimento a pieno carico"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbtDatoPhi)
        Me.GroupBox3.Controls.Add(Me.rbtDatoCOP)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(234, 66)
        Me.GroupBox3.TabIndex = 120
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dato noto"
        '
        'rbtDatoPhi
        '
        Me.rbtDatoPhi.AutoSize = True
        Me.rbtDatoPhi.Location = New System.Drawing.Point(6, 22)
        Me.rbtDatoPhi.Name = "rbtDatoPhi"
        Me.rbtDatoPhi.Size = New System.Drawing.Size(177, 17)
        Me.rbtDatoPhi.TabIndex = 1
        Me.rbtDatoPhi.Tag = "1"
        Me.rbtDatoPhi.Text = "Potenza richiesta in ingresso (Pi)"
        Me.rbtDatoPhi.UseVisualStyleBackColor = True
        '
        'rbtDatoCOP
        '
        Me.rbtDatoCOP.AutoSize = True
        Me.rbtDatoCOP.Checked = True
        Me.rbtDatoCOP.Location = New System.Drawing.Point(6, 43)
        Me.rbtDatoCOP.Name = "rbtDatoCOP"
        Me.rbtDatoCOP.Size = New System.Drawing.Size(218, 17)
        Me.rbtDatoCOP.TabIndex = 0
        Me.rbtDatoCOP.TabStop = True
        Me.rbtDatoCOP.Tag = "0"
        Me.rbtDatoCOP.Text = "COP (potenza erogata/potenza richiesta)"
        Me.rbtDatoCOP.UseVisualStyleBackColor = True
        '
        'chkThetaDefault
        '
        Me.chkThetaDefault.AutoSize = True
        Me.chkThetaDefault.Location = New System.Drawing.Point(138, 263)
        Me.chkThetaDefault.Name = "chkThetaDefault"
        Me.chkThetaDefault.Size = New System.Drawing.Size(132, 17)
        Me.chkThetaDefault.TabIndex = 130
        Me.chkThetaDefault.Text = "Temperature di default"
        Me.chkThetaDefault.UseVisualStyleBackColor = True
        '
        'btnCd
        '
        Me.btnCd.Location = New System.Drawing.Point(25, 58)
        Me.btnCd.Name = "btnCd"
        Me.btnCd.Size = New System.Drawing.Size(80, 40)
        Me.btnCd.TabIndex = 131
        Me.btnCd.Text = "Coefficienti Cd"
        Me.btnCd.UseVisualStyleBackColor = True
        '
        'lblCopm
        '
        Me.lblCopm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCopm.Location = New System.Drawing.Point(740, 64)
        Me.lblCopm.Name = "lblCopm"
        Me.lblCopm.Size = New System.Drawing.Size(50, 20)
        Me.lblCopm.TabIndex = 133
        Me.lblCopm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(622, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(111, 13)
        Me.Label20.TabIndex = 132
        Me.Label20.Text = "COP medio stagionale"
        '
        'RbtFcopMis
        '
        Me.RbtFcopMis.AutoSize = True
        Me.RbtFcopMis.Location = New System.Drawing.Point(18, 26)
        Me.RbtFcopMis.Name = "RbtFcopMis"
        Me.RbtFcopMis.Size = New System.Drawing.Size(154, 30)
        Me.RbtFcopMis.TabIndex = 118
        Me.RbtFcopMis.TabStop = True
        Me.RbtFcopMis.Tag = "4"
        Me.RbtFcopMis.Text = "Fattore correttivo dichiarato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "secondo UNI EN 14825"
        Me.RbtFcopMis.UseVisualStyleBackColor = True
        '
        'RbtFcopCalc
        '
        Me.RbtFcopCalc.AutoSize = True
        Me.RbtFcopCalc.Location = New System.Drawing.Point(18, 68)
        Me.RbtFcopCalc.Name = "RbtFcopCalc"
        Me.RbtFcopCalc.Size = New System.Drawing.Size(151, 30)
        Me.RbtFcopCalc.TabIndex = 117
        Me.RbtFcopCalc.TabStop = True
        Me.RbtFcopCalc.Tag = "1"
        Me.RbtFcopCalc.Text = "Fattore correttivo calcolato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "secondo UNI TS 11300"
        Me.RbtFcopCalc.UseVisualStyleBackColor = True
        '
        'PnlFcop
        '
        Me.PnlFcop.Controls.Add(Me.BtnFcop)
        Me.PnlFcop.Controls.Add(Me.GrdFcop)
        Me.PnlFcop.Location = New System.Drawing.Point(173, 10)
        Me.PnlFcop.Name = "PnlFcop"
        Me.PnlFcop.Size = New System.Drawing.Size(300, 94)
        Me.PnlFcop.TabIndex = 119
        Me.PnlFcop.Visible = False
        '
        'BtnFcop
        '
        Me.BtnFcop.Location = New System.Drawing.Point(212, 28)
        Me.BtnFcop.Name = "BtnFcop"
        Me.BtnFcop.Size = New System.Drawing.Size(80, 40)
        Me.BtnFcop.TabIndex = 113
        Me.BtnFcop.Text = "Aggiungi valore"
        Me.BtnFcop.UseVisualStyleBackColor = True
        '
        'GrdFcop
        '
        Me.GrdFcop.AllowUserToAddRows = False
        Me.GrdFcop.AllowUserToDeleteRows = False
        Me.GrdFcop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdFcop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdFcop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6})
        Me.GrdFcop.Location = New System.Drawing.Point(9, 3)
        Me.GrdFcop.Name = "GrdFcop"
        Me.GrdFcop.RowHeadersWidth = 60
        Me.GrdFcop.Size = New System.Drawing.Size(197, 85)
        Me.GrdFcop.TabIndex = 0
        '
        'Column5
        '
        Me.Column5.HeaderText = "f_COP"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 40
        '
        'PnlCcr
        '
        Me.PnlCcr.Controls.Add(Me.pnlMod)
        Me.PnlCcr.Controls.Add(Me.txtCcr)
        Me.PnlCcr.Controls.Add(Me.Label19)
        Me.PnlCcr.Location = New System.Drawing.Point(194, 10)
        Me.PnlCcr.Name = "PnlCcr"
        Me.PnlCcr.Size = New System.Drawing.Size(249, 94)
        Me.PnlCcr.TabIndex = 116
        '
        'pnlMod
        '
        Me.pnlMod.Controls.Add(Me.txtCRmin)
        Me.pnlMod.Controls.Add(Me.Label21)
        Me.pnlMod.Location = New System.Drawing.Point(1, 55)
        Me.pnlMod.Name = "pnlMod"
        Me.pnlMod.Size = New System.Drawing.Size(232, 36)
        Me.pnlMod.TabIndex = 115
        Me.pnlMod.Visible = False
        '
        'txtCRmin
        '
        Me.txtCRmin.Location = New System.Drawing.Point(160, 12)
        Me.txtCRmin.Name = "txtCRmin"
        Me.txtCRmin.Size = New System.Drawing.Size(50, 20)
        Me.txtCRmin.TabIndex = 114
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(145, 13)
        Me.Label21.TabIndex = 113
        Me.Label21.Text = "Valore minimo di modulazione"
        '
        'txtCcr
        '
        Me.txtCcr.Location = New System.Drawing.Point(161, 16)
        Me.txtCcr.Name = "txtCcr"
        Me.txtCcr.Size = New System.Drawing.Size(50, 20)
        Me.txtCcr.TabIndex = 112
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(3, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(136, 26)
        Me.Label19.TabIndex = 111
        Me.Label19.Text = "Fattore correttivo dichiarato in base al fattore di carico "
        '
        'txtCd50
        '
        Me.txtCd50.Location = New System.Drawing.Point(380, 47)
        Me.txtCd50.Name = "txtCd50"
        Me.txtCd50.Size = New System.Drawing.Size(50, 20)
        Me.txtCd50.TabIndex = 120
        Me.txtCd50.Tag = "5"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(254, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 26)
        Me.Label25.TabIndex = 119
        Me.Label25.Text = "Fattore correttivo per" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fattore di carico del 50%"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCd70
        '
        Me.txtCd70.Location = New System.Drawing.Point(380, 15)
        Me.txtCd70.Name = "txtCd70"
        Me.txtCd70.Size = New System.Drawing.Size(50, 20)
        Me.txtCd70.TabIndex = 118
        Me.txtCd70.Tag = "7"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(254, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 26)
        Me.Label24.TabIndex = 117
        Me.Label24.Text = "Fattore correttivo per" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fattore di carico del 70%"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlModET
        '
        Me.pnlModET.Controls.Add(Me.txtCdMin)
        Me.pnlModET.Controls.Add(Me.Label26)
        Me.pnlModET.Controls.Add(Me.txtCRminET)
        Me.pnlModET.Controls.Add(Me.Label22)
        Me.pnlModET.Location = New System.Drawing.Point(18, 69)
        Me.pnlModET.Name = "pnlModET"
        Me.pnlModET.Size = New System.Drawing.Size(452, 36)
        Me.pnlModET.TabIndex = 116
        Me.pnlModET.Visible = False
        '
        'txtCdMin
        '
        Me.txtCdMin.Location = New System.Drawing.Point(362, 8)
        Me.txtCdMin.Name = "txtCdMin"
        Me.txtCdMin.Size = New System.Drawing.Size(50, 20)
        Me.txtCdMin.TabIndex = 122
        Me.txtCdMin.Tag = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(205, 4)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(151, 26)
        Me.Label26.TabIndex = 121
        Me.Label26.Text = "Fattore correttivo per" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "il valore minimo di modulazione"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCRminET
        '
        Me.txtCRminET.Location = New System.Drawing.Point(96, 12)
        Me.txtCRminET.Name = "txtCRminET"
        Me.txtCRminET.Size = New System.Drawing.Size(50, 20)
        Me.txtCRminET.TabIndex = 114
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(15, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 26)
        Me.Label22.TabIndex = 113
        Me.Label22.Text = "Valore minimo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di modulazione"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(25, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 13)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "Combustibile"
        '
        'cboCombustET
        '
        Me.cboCombustET.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCombustET.FormattingEnabled = True
        Me.cboCombustET.Items.AddRange(New Object() {"Gas naturale", "Gpl", "Gasolio", "Olio combustibile", "Carbone", "Biomassa legnosa"})
        Me.cboCombustET.Location = New System.Drawing.Point(25, 26)
        Me.cboCombustET.Name = "cboCombustET"
        Me.cboCombustET.Size = New System.Drawing.Size(202, 21)
        Me.cboCombustET.TabIndex = 99
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(259, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 139
        Me.Label15.Text = "%"
        '
        'txtWsuppl
        '
        Me.txtWsuppl.Location = New System.Drawing.Point(203, 19)
        Me.txtWsuppl.Name = "txtWsuppl"
        Me.txtWsuppl.Size = New System.Drawing.Size(50, 20)
        Me.txtWsuppl.TabIndex = 138
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(21, 13)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(175, 26)
        Me.Label27.TabIndex = 137
        Me.Label27.Text = "Potenza termica utile disponibile per" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "altri usi (% della potenza erogat" & _
    "a)"
        '
        'pnlQsuppl
        '
        Me.pnlQsuppl.Controls.Add(Me.Label15)
        Me.pnlQsuppl.Controls.Add(Me.txtWsuppl)
        Me.pnlQsuppl.Controls.Add(Me.Label27)
        Me.pnlQsuppl.Location = New System.Drawing.Point(602, 598)
        Me.pnlQsuppl.Name = "pnlQsuppl"
        Me.pnlQsuppl.Size = New System.Drawing.Size(290, 48)
        Me.pnlQsuppl.TabIndex = 140
        Me.pnlQsuppl.Visible = False
        '
        'chkAriaInt
        '
        Me.chkAriaInt.AutoSize = True
        Me.chkAriaInt.Location = New System.Drawing.Point(31, 263)
        Me.chkAriaInt.Name = "chkAriaInt"
        Me.chkAriaInt.Size = New System.Drawing.Size(79, 17)
        Me.chkAriaInt.TabIndex = 141
        Me.chkAriaInt.Text = "Aria interna"
        Me.chkAriaInt.UseVisualStyleBackColor = True
        '
        'txtCatasto
        '
        Me.txtCatasto.Location = New System.Drawing.Point(303, 65)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New System.Drawing.Size(80, 20)
        Me.txtCatasto.TabIndex = 145
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(173, 61)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(124, 26)
        Me.Label28.TabIndex = 144
        Me.Label28.Text = "Codice catasto regionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianti termici"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(105, 64)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 143
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(35, 59)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 26)
        Me.Label29.TabIndex = 142
        Me.Label29.Text = "Anno di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "installazione"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCOPmin
        '
        Me.lblCOPmin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOPmin.Location = New System.Drawing.Point(739, 20)
        Me.lblCOPmin.Name = "lblCOPmin"
        Me.lblCOPmin.Size = New System.Drawing.Size(50, 20)
        Me.lblCOPmin.TabIndex = 147
        Me.lblCOPmin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(621, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(112, 26)
        Me.Label31.TabIndex = 146
        Me.Label31.Text = "COP minimo per quota" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "rinnovabile (DLgs 28) "
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpElettr
        '
        Me.GrpElettr.Controls.Add(Me.RbtFcopMis)
        Me.GrpElettr.Controls.Add(Me.RbtFcopCalc)
        Me.GrpElettr.Controls.Add(Me.PnlFcop)
        Me.GrpElettr.Controls.Add(Me.PnlCcr)
        Me.GrpElettr.Location = New System.Drawing.Point(303, 104)
        Me.GrpElettr.Name = "GrpElettr"
        Me.GrpElettr.Size = New System.Drawing.Size(475, 108)
        Me.GrpElettr.TabIndex = 148
        Me.GrpElettr.TabStop = False
        '
        'GrpAssorb
        '
        Me.GrpAssorb.Controls.Add(Me.Label17)
        Me.GrpAssorb.Controls.Add(Me.cboCombust)
        Me.GrpAssorb.Controls.Add(Me.Label75)
        Me.GrpAssorb.Controls.Add(Me.Label18)
        Me.GrpAssorb.Controls.Add(Me.txtThetaGen)
        Me.GrpAssorb.Controls.Add(Me.btnCd)
        Me.GrpAssorb.Location = New System.Drawing.Point(303, 104)
        Me.GrpAssorb.Name = "GrpAssorb"
        Me.GrpAssorb.Size = New System.Drawing.Size(475, 108)
        Me.GrpAssorb.TabIndex = 149
        Me.GrpAssorb.TabStop = False
        '
        'GrpET
        '
        Me.GrpET.Controls.Add(Me.txtCd50)
        Me.GrpET.Controls.Add(Me.cboCombustET)
        Me.GrpET.Controls.Add(Me.Label25)
        Me.GrpET.Controls.Add(Me.Label23)
        Me.GrpET.Controls.Add(Me.txtCd70)
        Me.GrpET.Controls.Add(Me.pnlModET)
        Me.GrpET.Controls.Add(Me.Label24)
        Me.GrpET.Location = New System.Drawing.Point(303, 104)
        Me.GrpET.Name = "GrpET"
        Me.GrpET.Size = New System.Drawing.Size(475, 108)
        Me.GrpET.TabIndex = 150
        Me.GrpET.TabStop = False
        '
        'FrmPompaH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(992, 1002)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCOPmin)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtCatasto)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.chkAriaInt)
        Me.Controls.Add(Me.pnlQsuppl)
        Me.Controls.Add(Me.lblCopm)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.chkThetaDefault)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblUmAux)
        Me.Controls.Add(Me.txtWaux)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtWint)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtThetaCutOff)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblEta)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.grdQgn)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cboFunz)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboPozzoCd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboSorgFd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboTipo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdTemp)
        Me.Controls.Add(Me.GrpET)
        Me.Controls.Add(Me.GrpAssorb)
        Me.Controls.Add(Me.GrpElettr)
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmPompaH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pompa di calore"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdRif, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.PnlFcop.ResumeLayout(False)
        CType(Me.GrdFcop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlCcr.ResumeLayout(False)
        Me.PnlCcr.PerformLayout()
        Me.pnlMod.ResumeLayout(False)
        Me.pnlMod.PerformLayout()
        Me.pnlModET.ResumeLayout(False)
        Me.pnlModET.PerformLayout()
        Me.pnlQsuppl.ResumeLayout(False)
        Me.pnlQsuppl.PerformLayout()
        Me.GrpElettr.ResumeLayout(False)
        Me.GrpElettr.PerformLayout()
        Me.GrpAssorb.ResumeLayout(False)
        Me.GrpAssorb.PerformLayout()
        Me.GrpET.ResumeLayout(False)
        Me.GrpET.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents cboSorgFd As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboPozzoCd As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grdTemp As System.Windows.Forms.DataGridView
    Friend WithEvents cboFunz As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAnn As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents cboCombust As System.Windows.Forms.ComboBox
    Friend WithEvents grdRif As System.Windows.Forms.DataGridView
    Friend WithEvents grdQgn As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblEta As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtThetaCutOff As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ColumnTF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnTc As System.Windows.Forms.Button
    Friend WithEvents btnTf As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtThetaF As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtThetaC As System.Windows.Forms.TextBox
    Friend WithEvents btnElimTf As System.Windows.Forms.Button
    Friend WithEvents col0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnElimTc As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboTc As System.Windows.Forms.ComboBox
    Friend WithEvents cboTf As System.Windows.Forms.ComboBox
    Friend WithEvents txtPhiPn As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtWint As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblUmAux As System.Windows.Forms.Label
    Friend WithEvents txtWaux As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtThetaGen As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtDatoPhi As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDatoCOP As System.Windows.Forms.RadioButton
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents chkThetaDefault As System.Windows.Forms.CheckBox
    Friend WithEvents btnCd As System.Windows.Forms.Button
    Friend WithEvents lblCopm As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pnlMod As System.Windows.Forms.Panel
    Friend WithEvents txtCRmin As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtCcr As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pnlModET As System.Windows.Forms.Panel
    Friend WithEvents txtCRminET As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboCombustET As System.Windows.Forms.ComboBox
    Friend WithEvents txtCd50 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtCd70 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtCdMin As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtWsuppl As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pnlQsuppl As System.Windows.Forms.Panel
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPhiAvg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQhIn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQsuppl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkAriaInt As System.Windows.Forms.CheckBox
    Friend WithEvents txtCatasto As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtAnno As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblCOPmin As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents PnlFcop As System.Windows.Forms.Panel
    Friend WithEvents RbtFcopMis As System.Windows.Forms.RadioButton
    Friend WithEvents RbtFcopCalc As System.Windows.Forms.RadioButton
    Friend WithEvents PnlCcr As System.Windows.Forms.Panel
    Friend WithEvents BtnFcop As System.Windows.Forms.Button
    Friend WithEvents GrdFcop As System.Windows.Forms.DataGridView
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents GrpElettr As System.Windows.Forms.GroupBox
    Friend WithEvents GrpAssorb As System.Windows.Forms.GroupBox
    Friend WithEvents GrpET As System.Windows.Forms.GroupBox
End Class
