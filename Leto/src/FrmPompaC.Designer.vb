Partial Class FrmPompaC
    Inherits System.Windows.Forms.Form

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.grdQgn = New System.Windows.Forms.DataGridView()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPhiAvg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblEta = New System.Windows.Forms.Label()
        Me.txtPhiPn = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtWint = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtWaux = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlCombust = New System.Windows.Forms.Panel()
        Me.chkThetaDefault = New System.Windows.Forms.CheckBox()
        Me.grdEER = New System.Windows.Forms.DataGridView()
        Me.colEER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlEER = New System.Windows.Forms.Panel()
        Me.picEER = New System.Windows.Forms.PictureBox()
        Me.pnlGUE = New System.Windows.Forms.Panel()
        Me.txtGUE = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtEta5ArAr = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtEta4ArAr = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboEta2ArAr = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtEta3ArAr = New System.Windows.Forms.TextBox()
        Me.lblEta2ArAr = New System.Windows.Forms.Label()
        Me.lblEta3ArAr = New System.Windows.Forms.Label()
        Me.lblEta4ArAr = New System.Windows.Forms.Label()
        Me.lblEta5ArAr = New System.Windows.Forms.Label()
        Me.grpEtaArAr = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkEta5ArAr = New System.Windows.Forms.CheckBox()
        Me.grpEta5ArAr = New System.Windows.Forms.GroupBox()
        Me.chkSettInsArAr = New System.Windows.Forms.CheckBox()
        Me.chkEta4ArAr = New System.Windows.Forms.CheckBox()
        Me.grpEta4ArAr = New System.Windows.Forms.GroupBox()
        Me.chkEta3ArAr = New System.Windows.Forms.CheckBox()
        Me.grpEta3ArAr = New System.Windows.Forms.GroupBox()
        Me.grpEtaAcAr = New System.Windows.Forms.GroupBox()
        Me.chkBvalvAcAr = New System.Windows.Forms.CheckBox()
        Me.chkEta7AcAr = New System.Windows.Forms.CheckBox()
        Me.grpEta7AcAr = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblEta7AcAr = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtEta7AcAr = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkEta5AcAr = New System.Windows.Forms.CheckBox()
        Me.grpEta56AcAr = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblEta6AcAr = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtEta6AcAr = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblEta5AcAr = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtEta5AcAr = New System.Windows.Forms.TextBox()
        Me.chkEta4AcAr = New System.Windows.Forms.CheckBox()
        Me.grpEta4AcAr = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblEta4AcAr = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtEta4AcAr = New System.Windows.Forms.TextBox()
        Me.chkEta3AcAr = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtEta3AcAr = New System.Windows.Forms.TextBox()
        Me.lblEta3AcAr = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboEta2AcAr = New System.Windows.Forms.ComboBox()
        Me.lblEta2AcAr = New System.Windows.Forms.Label()
        Me.grpEtaArAc = New System.Windows.Forms.GroupBox()
        Me.txtEta2ArAc = New System.Windows.Forms.TextBox()
        Me.chkEta6ArAc = New System.Windows.Forms.CheckBox()
        Me.grpEta6ArAc = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblEta6ArAc = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtEta6ArAc = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtEta3ArAc = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblEta3ArAc = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.chkEta5ArAc = New System.Windows.Forms.CheckBox()
        Me.grpEta5ArAc = New System.Windows.Forms.GroupBox()
        Me.chkSettInsArAc = New System.Windows.Forms.CheckBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lblEta5ArAc = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtEta5ArAc = New System.Windows.Forms.TextBox()
        Me.chkEta4ArAc = New System.Windows.Forms.CheckBox()
        Me.grpEta4ArAc = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.lblEta4ArAc = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtEta4ArAc = New System.Windows.Forms.TextBox()
        Me.lblEta2ArAc = New System.Windows.Forms.Label()
        Me.grpEtaAcAc = New System.Windows.Forms.GroupBox()
        Me.txtEta2AcAc = New System.Windows.Forms.TextBox()
        Me.chkBvalvAcAc = New System.Windows.Forms.CheckBox()
        Me.chkEta7AcAc = New System.Windows.Forms.CheckBox()
        Me.grpEta7AcAc = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblEta7AcAc = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtEta7AcAc = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtEta3AcAc = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblEta3AcAc = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.chkEta5AcAc = New System.Windows.Forms.CheckBox()
        Me.grpEta56AcAc = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblEta6AcAc = New System.Windows.Forms.Label()
        Me.lblEta5AcAc = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtEta6AcAc = New System.Windows.Forms.TextBox()
        Me.txtEta5AcAc = New System.Windows.Forms.TextBox()
        Me.chkEta4AcAc = New System.Windows.Forms.CheckBox()
        Me.grpEta4AcAc = New System.Windows.Forms.GroupBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.lblEta4AcAc = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtEta4AcAc = New System.Windows.Forms.TextBox()
        Me.lblEta2AcAc = New System.Windows.Forms.Label()
        Me.lblCopm = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtThetaF = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtCatasto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlToutCost = New System.Windows.Forms.Panel()
        CType(Me.grdTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCombust.SuspendLayout()
        CType(Me.grdEER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEER.SuspendLayout()
        CType(Me.picEER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGUE.SuspendLayout()
        Me.grpEtaArAr.SuspendLayout()
        Me.grpEta5ArAr.SuspendLayout()
        Me.grpEta4ArAr.SuspendLayout()
        Me.grpEta3ArAr.SuspendLayout()
        Me.grpEtaAcAr.SuspendLayout()
        Me.grpEta7AcAr.SuspendLayout()
        Me.grpEta56AcAr.SuspendLayout()
        Me.grpEta4AcAr.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpEtaArAc.SuspendLayout()
        Me.grpEta6ArAc.SuspendLayout()
        Me.grpEta5ArAc.SuspendLayout()
        Me.grpEta4ArAc.SuspendLayout()
        Me.grpEtaAcAc.SuspendLayout()
        Me.grpEta7AcAc.SuspendLayout()
        Me.grpEta56AcAc.SuspendLayout()
        Me.grpEta4AcAc.SuspendLayout()
        Me.pnlToutCost.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 65)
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
        Me.cboTipo.Location = New System.Drawing.Point(31, 81)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.Size = New System.Drawing.Size(243, 21)
        Me.cboTipo.TabIndex = 1
        '
        'cboSorgFd
        '
        Me.cboSorgFd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSorgFd.FormattingEnabled = True
        Me.cboSorgFd.Items.AddRange(New Object() {"Aria", "Acqua"})
        Me.cboSorgFd.Location = New System.Drawing.Point(31, 177)
        Me.cboSorgFd.Name = "cboSorgFd"
        Me.cboSorgFd.Size = New System.Drawing.Size(80, 21)
        Me.cboSorgFd.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 161)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fonte di energia"
        '
        'cboPozzoCd
        '
        Me.cboPozzoCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPozzoCd.FormattingEnabled = True
        Me.cboPozzoCd.Items.AddRange(New Object() {"Aria", "Acqua"})
        Me.cboPozzoCd.Location = New System.Drawing.Point(169, 177)
        Me.cboPozzoCd.Name = "cboPozzoCd"
        Me.cboPozzoCd.Size = New System.Drawing.Size(80, 21)
        Me.cboPozzoCd.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(152, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Fluido termovettore"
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
        Me.grdTemp.Location = New System.Drawing.Point(31, 237)
        Me.grdTemp.Name = "grdTemp"
        Me.grdTemp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdTemp.Size = New System.Drawing.Size(300, 313)
        Me.grdTemp.TabIndex = 6
        '
        'ColumnTF
        '
        Me.ColumnTF.HeaderText = "Temperatura in ingresso [°C]"
        Me.ColumnTF.Name = "ColumnTF"
        Me.ColumnTF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTF.Width = 85
        '
        'ColumnTC
        '
        Me.ColumnTC.HeaderText = "Temperatura in uscita [°C]"
        Me.ColumnTC.Name = "ColumnTC"
        Me.ColumnTC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTC.Width = 85
        '
        'cboFunz
        '
        Me.cboFunz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFunz.FormattingEnabled = True
        Me.cboFunz.Items.AddRange(New Object() {"a potenza fissa, funzionamento on/off", "a potenza variabile, modulante"})
        Me.cboFunz.Location = New System.Drawing.Point(31, 127)
        Me.cboFunz.Name = "cboFunz"
        Me.cboFunz.Size = New System.Drawing.Size(243, 21)
        Me.cboFunz.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Tipo di funzionamento"
        '
        'btnAnn
        '
        Me.btnAnn.Location = New System.Drawing.Point(733, 169)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 95
        Me.btnAnn.Tag = "-1"
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(733, 122)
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
        Me.Label5.Location = New System.Drawing.Point(384, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "kW"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(105, 33)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescr.Size = New System.Drawing.Size(397, 20)
        Me.txtDescr.TabIndex = 98
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "Descrizione"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(11, 2)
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
        Me.cboCombust.Location = New System.Drawing.Point(10, 18)
        Me.cboCombust.Name = "cboCombust"
        Me.cboCombust.Size = New System.Drawing.Size(202, 21)
        Me.cboCombust.TabIndex = 99
        '
        'grdQgn
        '
        Me.grdQgn.AllowUserToAddRows = False
        Me.grdQgn.AllowUserToDeleteRows = False
        Me.grdQgn.BackgroundColor = System.Drawing.Color.White
        Me.grdQgn.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdQgn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQgn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column19, Me.Column23, Me.colPhiAvg, Me.Column5, Me.Column1, Me.Column27, Me.Column28, Me.Column2, Me.Column3, Me.Column4, Me.Column25})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQgn.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdQgn.Location = New System.Drawing.Point(31, 564)
        Me.grdQgn.Name = "grdQgn"
        Me.grdQgn.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdQgn.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQgn.Size = New System.Drawing.Size(787, 337)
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
        'Column23
        '
        Me.Column23.HeaderText = "FC"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column23.ToolTipText = "Fattore di carico"
        Me.Column23.Width = 60
        '
        'colPhiAvg
        '
        Me.colPhiAvg.HeaderText = "EER"
        Me.colPhiAvg.Name = "colPhiAvg"
        Me.colPhiAvg.ReadOnly = True
        Me.colPhiAvg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPhiAvg.ToolTipText = "Coefficiente di prestazione"
        Me.colPhiAvg.Visible = False
        Me.colPhiAvg.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = "EER"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 60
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
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(606, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 13)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Rendimento medio stagionale"
        '
        'lblEta
        '
        Me.lblEta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta.Location = New System.Drawing.Point(758, 81)
        Me.lblEta.Name = "lblEta"
        Me.lblEta.Size = New System.Drawing.Size(50, 20)
        Me.lblEta.TabIndex = 108
        Me.lblEta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhiPn
        '
        Me.txtPhiPn.Location = New System.Drawing.Point(328, 81)
        Me.txtPhiPn.Name = "txtPhiPn"
        Me.txtPhiPn.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiPn.TabIndex = 111
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(302, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 105
        Me.Label12.Text = "Pn"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(567, 510)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 123
        Me.Label13.Text = "kW"
        Me.Label13.Visible = False
        '
        'txtWint
        '
        Me.txtWint.Location = New System.Drawing.Point(511, 507)
        Me.txtWint.Name = "txtWint"
        Me.txtWint.Size = New System.Drawing.Size(50, 20)
        Me.txtWint.TabIndex = 122
        Me.txtWint.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(380, 499)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(122, 39)
        Me.Label14.TabIndex = 121
        Me.Label14.Text = "Potenza della resistenza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "elettrica per integrazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(se presente)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(785, 510)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 126
        Me.Label15.Text = "kW"
        '
        'txtWaux
        '
        Me.txtWaux.Location = New System.Drawing.Point(729, 507)
        Me.txtWaux.Name = "txtWaux"
        Me.txtWaux.Size = New System.Drawing.Size(50, 20)
        Me.txtWaux.TabIndex = 125
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(614, 501)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(108, 39)
        Me.Label16.TabIndex = 124
        Me.Label16.Text = "Potenza degli ausiliari" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "elettrici esterni" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(se presenti)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlCombust
        '
        Me.pnlCombust.Controls.Add(Me.Label75)
        Me.pnlCombust.Controls.Add(Me.cboCombust)
        Me.pnlCombust.Location = New System.Drawing.Point(461, 114)
        Me.pnlCombust.Name = "pnlCombust"
        Me.pnlCombust.Size = New System.Drawing.Size(244, 65)
        Me.pnlCombust.TabIndex = 127
        Me.pnlCombust.Visible = False
        '
        'chkThetaDefault
        '
        Me.chkThetaDefault.AutoSize = True
        Me.chkThetaDefault.Location = New System.Drawing.Point(31, 211)
        Me.chkThetaDefault.Name = "chkThetaDefault"
        Me.chkThetaDefault.Size = New System.Drawing.Size(132, 17)
        Me.chkThetaDefault.TabIndex = 130
        Me.chkThetaDefault.Text = "Temperature di default"
        Me.chkThetaDefault.UseVisualStyleBackColor = True
        '
        'grdEER
        '
        Me.grdEER.AllowUserToAddRows = False
        Me.grdEER.AllowUserToDeleteRows = False
        Me.grdEER.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdEER.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEER.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEER})
        Me.grdEER.Location = New System.Drawing.Point(10, 19)
        Me.grdEER.Name = "grdEER"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdEER.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdEER.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdEER.Size = New System.Drawing.Size(191, 213)
        Me.grdEER.TabIndex = 131
        '
        'colEER
        '
        Me.colEER.HeaderText = "EER"
        Me.colEER.Name = "colEER"
        Me.colEER.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEER.Width = 60
        '
        'pnlEER
        '
        Me.pnlEER.Controls.Add(Me.picEER)
        Me.pnlEER.Controls.Add(Me.grdEER)
        Me.pnlEER.Location = New System.Drawing.Point(337, 218)
        Me.pnlEER.Name = "pnlEER"
        Me.pnlEER.Size = New System.Drawing.Size(485, 258)
        Me.pnlEER.TabIndex = 132
        Me.pnlEER.Visible = False
        '
        'picEER
        '
        Me.picEER.Location = New System.Drawing.Point(215, 19)
        Me.picEER.Name = "picEER"
        Me.picEER.Size = New System.Drawing.Size(266, 212)
        Me.picEER.TabIndex = 132
        Me.picEER.TabStop = False
        '
        'pnlGUE
        '
        Me.pnlGUE.Controls.Add(Me.txtGUE)
        Me.pnlGUE.Controls.Add(Me.Label7)
        Me.pnlGUE.Location = New System.Drawing.Point(288, 116)
        Me.pnlGUE.Name = "pnlGUE"
        Me.pnlGUE.Size = New System.Drawing.Size(120, 63)
        Me.pnlGUE.TabIndex = 133
        Me.pnlGUE.Visible = False
        '
        'txtGUE
        '
        Me.txtGUE.Location = New System.Drawing.Point(40, 17)
        Me.txtGUE.Name = "txtGUE"
        Me.txtGUE.Size = New System.Drawing.Size(50, 20)
        Me.txtGUE.TabIndex = 113
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 112
        Me.Label7.Text = "GUE"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label24.Location = New System.Drawing.Point(28, 83)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 15)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "h5"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label21.Location = New System.Drawing.Point(27, 81)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 15)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "h4"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(110, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "%"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta5ArAr
        '
        Me.txtEta5ArAr.Location = New System.Drawing.Point(54, 56)
        Me.txtEta5ArAr.Name = "txtEta5ArAr"
        Me.txtEta5ArAr.Size = New System.Drawing.Size(50, 20)
        Me.txtEta5ArAr.TabIndex = 17
        Me.txtEta5ArAr.Tag = "5"
        Me.txtEta5ArAr.Text = "100"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(170, 26)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Percentuale della portata nominale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei canali dell'unita esterna"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(109, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(15, 13)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta4ArAr
        '
        Me.txtEta4ArAr.Location = New System.Drawing.Point(53, 53)
        Me.txtEta4ArAr.Name = "txtEta4ArAr"
        Me.txtEta4ArAr.Size = New System.Drawing.Size(50, 20)
        Me.txtEta4ArAr.TabIndex = 12
        Me.txtEta4ArAr.Tag = "4"
        Me.txtEta4ArAr.Text = "100"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(170, 26)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Percentuale della portata nominale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei canali dell'unita interna"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(109, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "m"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(191, 39)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Lunghezza equivalente della tubazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di aspirazione per il collegamen" & _
    "tro fra" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "unità interna ed unità esterna"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEta2ArAr
        '
        Me.cboEta2ArAr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEta2ArAr.FormattingEnabled = True
        Me.cboEta2ArAr.Items.AddRange(New Object() {"Alta (nominale)", "Media", "Bassa"})
        Me.cboEta2ArAr.Location = New System.Drawing.Point(62, 74)
        Me.cboEta2ArAr.Name = "cboEta2ArAr"
        Me.cboEta2ArAr.Size = New System.Drawing.Size(100, 21)
        Me.cboEta2ArAr.TabIndex = 1
        Me.cboEta2ArAr.Tag = "2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label18.Location = New System.Drawing.Point(27, 95)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 15)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "h3"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta3ArAr
        '
        Me.txtEta3ArAr.Location = New System.Drawing.Point(53, 66)
        Me.txtEta3ArAr.Name = "txtEta3ArAr"
        Me.txtEta3ArAr.Size = New System.Drawing.Size(50, 20)
        Me.txtEta3ArAr.TabIndex = 9
        Me.txtEta3ArAr.Tag = "3"
        Me.txtEta3ArAr.Text = "7.5"
        '
        'lblEta2ArAr
        '
        Me.lblEta2ArAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta2ArAr.Location = New System.Drawing.Point(62, 99)
        Me.lblEta2ArAr.Name = "lblEta2ArAr"
        Me.lblEta2ArAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta2ArAr.TabIndex = 3
        Me.lblEta2ArAr.Tag = "2"
        Me.lblEta2ArAr.Text = "1"
        Me.lblEta2ArAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta3ArAr
        '
        Me.lblEta3ArAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta3ArAr.Location = New System.Drawing.Point(53, 92)
        Me.lblEta3ArAr.Name = "lblEta3ArAr"
        Me.lblEta3ArAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta3ArAr.TabIndex = 8
        Me.lblEta3ArAr.Tag = "3"
        Me.lblEta3ArAr.Text = "1"
        Me.lblEta3ArAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta4ArAr
        '
        Me.lblEta4ArAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta4ArAr.Location = New System.Drawing.Point(53, 78)
        Me.lblEta4ArAr.Name = "lblEta4ArAr"
        Me.lblEta4ArAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta4ArAr.TabIndex = 15
        Me.lblEta4ArAr.Tag = "4"
        Me.lblEta4ArAr.Text = "1"
        Me.lblEta4ArAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta5ArAr
        '
        Me.lblEta5ArAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta5ArAr.Location = New System.Drawing.Point(54, 80)
        Me.lblEta5ArAr.Name = "lblEta5ArAr"
        Me.lblEta5ArAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta5ArAr.TabIndex = 20
        Me.lblEta5ArAr.Tag = "5"
        Me.lblEta5ArAr.Text = "1"
        Me.lblEta5ArAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpEtaArAr
        '
        Me.grpEtaArAr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpEtaArAr.Controls.Add(Me.Label36)
        Me.grpEtaArAr.Controls.Add(Me.Label37)
        Me.grpEtaArAr.Controls.Add(Me.chkEta5ArAr)
        Me.grpEtaArAr.Controls.Add(Me.grpEta5ArAr)
        Me.grpEtaArAr.Controls.Add(Me.chkEta4ArAr)
        Me.grpEtaArAr.Controls.Add(Me.grpEta4ArAr)
        Me.grpEtaArAr.Controls.Add(Me.chkEta3ArAr)
        Me.grpEtaArAr.Controls.Add(Me.grpEta3ArAr)
        Me.grpEtaArAr.Controls.Add(Me.cboEta2ArAr)
        Me.grpEtaArAr.Controls.Add(Me.lblEta2ArAr)
        Me.grpEtaArAr.Location = New System.Drawing.Point(825, 75)
        Me.grpEtaArAr.Name = "grpEtaArAr"
        Me.grpEtaArAr.Size = New System.Drawing.Size(215, 560)
        Me.grpEtaArAr.TabIndex = 135
        Me.grpEtaArAr.TabStop = False
        Me.grpEtaArAr.Text = "Coefficienti di correzione per l'adeguamento alle reali condizioni di funzionament" & _
    "o"
        Me.grpEtaArAr.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(12, 57)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(97, 13)
        Me.Label36.TabIndex = 141
        Me.Label36.Text = "Velocità ventilatore"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label37.Location = New System.Drawing.Point(36, 104)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(20, 15)
        Me.Label37.TabIndex = 143
        Me.Label37.Text = "h2"
        '
        'chkEta5ArAr
        '
        Me.chkEta5ArAr.AutoSize = True
        Me.chkEta5ArAr.Location = New System.Drawing.Point(15, 404)
        Me.chkEta5ArAr.Name = "chkEta5ArAr"
        Me.chkEta5ArAr.Size = New System.Drawing.Size(192, 30)
        Me.chkEta5ArAr.TabIndex = 140
        Me.chkEta5ArAr.Tag = "5"
        Me.chkEta5ArAr.Text = "Unità o sistemi con sezione esterna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "canalizzata, o insonorizzata"
        Me.chkEta5ArAr.UseVisualStyleBackColor = True
        '
        'grpEta5ArAr
        '
        Me.grpEta5ArAr.Controls.Add(Me.chkSettInsArAr)
        Me.grpEta5ArAr.Controls.Add(Me.Label22)
        Me.grpEta5ArAr.Controls.Add(Me.lblEta5ArAr)
        Me.grpEta5ArAr.Controls.Add(Me.Label24)
        Me.grpEta5ArAr.Controls.Add(Me.Label23)
        Me.grpEta5ArAr.Controls.Add(Me.txtEta5ArAr)
        Me.grpEta5ArAr.Location = New System.Drawing.Point(8, 411)
        Me.grpEta5ArAr.Name = "grpEta5ArAr"
        Me.grpEta5ArAr.Size = New System.Drawing.Size(201, 141)
        Me.grpEta5ArAr.TabIndex = 139
        Me.grpEta5ArAr.TabStop = False
        Me.grpEta5ArAr.Tag = "5"
        Me.grpEta5ArAr.Visible = False
        '
        'chkSettInsArAr
        '
        Me.chkSettInsArAr.AutoSize = True
        Me.chkSettInsArAr.Location = New System.Drawing.Point(8, 114)
        Me.chkSettInsArAr.Name = "chkSettInsArAr"
        Me.chkSettInsArAr.Size = New System.Drawing.Size(138, 17)
        Me.chkSettInsArAr.TabIndex = 141
        Me.chkSettInsArAr.Tag = "arar"
        Me.chkSettInsArAr.Text = "Uso di setti insonorizzati"
        Me.chkSettInsArAr.UseVisualStyleBackColor = True
        '
        'chkEta4ArAr
        '
        Me.chkEta4ArAr.AutoSize = True
        Me.chkEta4ArAr.Location = New System.Drawing.Point(16, 277)
        Me.chkEta4ArAr.Name = "chkEta4ArAr"
        Me.chkEta4ArAr.Size = New System.Drawing.Size(189, 30)
        Me.chkEta4ArAr.TabIndex = 138
        Me.chkEta4ArAr.Tag = "4"
        Me.chkEta4ArAr.Text = "Unità o sistemi con sezione interna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "canalizzata"
        Me.chkEta4ArAr.UseVisualStyleBackColor = True
        '
        'grpEta4ArAr
        '
        Me.grpEta4ArAr.Controls.Add(Me.Label19)
        Me.grpEta4ArAr.Controls.Add(Me.lblEta4ArAr)
        Me.grpEta4ArAr.Controls.Add(Me.Label21)
        Me.grpEta4ArAr.Controls.Add(Me.Label20)
        Me.grpEta4ArAr.Controls.Add(Me.txtEta4ArAr)
        Me.grpEta4ArAr.Location = New System.Drawing.Point(9, 286)
        Me.grpEta4ArAr.Name = "grpEta4ArAr"
        Me.grpEta4ArAr.Size = New System.Drawing.Size(200, 106)
        Me.grpEta4ArAr.TabIndex = 137
        Me.grpEta4ArAr.TabStop = False
        Me.grpEta4ArAr.Tag = "4"
        Me.grpEta4ArAr.Visible = False
        '
        'chkEta3ArAr
        '
        Me.chkEta3ArAr.AutoSize = True
        Me.chkEta3ArAr.Location = New System.Drawing.Point(15, 133)
        Me.chkEta3ArAr.Name = "chkEta3ArAr"
        Me.chkEta3ArAr.Size = New System.Drawing.Size(173, 30)
        Me.chkEta3ArAr.TabIndex = 136
        Me.chkEta3ArAr.Tag = "3"
        Me.chkEta3ArAr.Text = "Sistemi split con compressore a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "velocità fissa"
        Me.chkEta3ArAr.UseVisualStyleBackColor = True
        '
        'grpEta3ArAr
        '
        Me.grpEta3ArAr.Controls.Add(Me.Label11)
        Me.grpEta3ArAr.Controls.Add(Me.txtEta3ArAr)
        Me.grpEta3ArAr.Controls.Add(Me.lblEta3ArAr)
        Me.grpEta3ArAr.Controls.Add(Me.Label18)
        Me.grpEta3ArAr.Controls.Add(Me.Label17)
        Me.grpEta3ArAr.Location = New System.Drawing.Point(9, 141)
        Me.grpEta3ArAr.Name = "grpEta3ArAr"
        Me.grpEta3ArAr.Size = New System.Drawing.Size(200, 124)
        Me.grpEta3ArAr.TabIndex = 135
        Me.grpEta3ArAr.TabStop = False
        Me.grpEta3ArAr.Tag = "3"
        Me.grpEta3ArAr.Visible = False
        '
        'grpEtaAcAr
        '
        Me.grpEtaAcAr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpEtaAcAr.Controls.Add(Me.chkBvalvAcAr)
        Me.grpEtaAcAr.Controls.Add(Me.chkEta7AcAr)
        Me.grpEtaAcAr.Controls.Add(Me.grpEta7AcAr)
        Me.grpEtaAcAr.Controls.Add(Me.Label25)
        Me.grpEtaAcAr.Controls.Add(Me.Label26)
        Me.grpEtaAcAr.Controls.Add(Me.chkEta5AcAr)
        Me.grpEtaAcAr.Controls.Add(Me.grpEta56AcAr)
        Me.grpEtaAcAr.Controls.Add(Me.chkEta4AcAr)
        Me.grpEtaAcAr.Controls.Add(Me.grpEta4AcAr)
        Me.grpEtaAcAr.Controls.Add(Me.chkEta3AcAr)
        Me.grpEtaAcAr.Controls.Add(Me.GroupBox4)
        Me.grpEtaAcAr.Controls.Add(Me.cboEta2AcAr)
        Me.grpEtaAcAr.Controls.Add(Me.lblEta2AcAr)
        Me.grpEtaAcAr.Location = New System.Drawing.Point(825, 75)
        Me.grpEtaAcAr.Name = "grpEtaAcAr"
        Me.grpEtaAcAr.Size = New System.Drawing.Size(218, 791)
        Me.grpEtaAcAr.TabIndex = 136
        Me.grpEtaAcAr.TabStop = False
        Me.grpEtaAcAr.Text = "Coefficienti di correzione per l'adeguamento alle reali condizioni di funzionament" & _
    "o"
        Me.grpEtaAcAr.Visible = False
        '
        'chkBvalvAcAr
        '
        Me.chkBvalvAcAr.AutoSize = True
        Me.chkBvalvAcAr.Location = New System.Drawing.Point(16, 749)
        Me.chkBvalvAcAr.Name = "chkBvalvAcAr"
        Me.chkBvalvAcAr.Size = New System.Drawing.Size(150, 30)
        Me.chkBvalvAcAr.TabIndex = 146
        Me.chkBvalvAcAr.Tag = "acar"
        Me.chkBvalvAcAr.Text = "Unità con valvola" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pressostatica/termostatica"
        Me.chkBvalvAcAr.UseVisualStyleBackColor = True
        '
        'chkEta7AcAr
        '
        Me.chkEta7AcAr.AutoSize = True
        Me.chkEta7AcAr.Location = New System.Drawing.Point(16, 635)
        Me.chkEta7AcAr.Name = "chkEta7AcAr"
        Me.chkEta7AcAr.Size = New System.Drawing.Size(173, 30)
        Me.chkEta7AcAr.TabIndex = 145
        Me.chkEta7AcAr.Tag = "7"
        Me.chkEta7AcAr.Text = "Utilizzo di miscela incongelabile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sul condensatore"
        Me.chkEta7AcAr.UseVisualStyleBackColor = True
        '
        'grpEta7AcAr
        '
        Me.grpEta7AcAr.Controls.Add(Me.Label32)
        Me.grpEta7AcAr.Controls.Add(Me.lblEta7AcAr)
        Me.grpEta7AcAr.Controls.Add(Me.Label43)
        Me.grpEta7AcAr.Controls.Add(Me.Label44)
        Me.grpEta7AcAr.Controls.Add(Me.txtEta7AcAr)
        Me.grpEta7AcAr.Location = New System.Drawing.Point(9, 642)
        Me.grpEta7AcAr.Name = "grpEta7AcAr"
        Me.grpEta7AcAr.Size = New System.Drawing.Size(200, 100)
        Me.grpEta7AcAr.TabIndex = 144
        Me.grpEta7AcAr.TabStop = False
        Me.grpEta7AcAr.Tag = "7"
        Me.grpEta7AcAr.UseWaitCursor = True
        Me.grpEta7AcAr.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 26)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(108, 13)
        Me.Label32.TabIndex = 11
        Me.Label32.Text = "Percentuale di glicole"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.UseWaitCursor = True
        '
        'lblEta7AcAr
        '
        Me.lblEta7AcAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta7AcAr.Location = New System.Drawing.Point(56, 65)
        Me.lblEta7AcAr.Name = "lblEta7AcAr"
        Me.lblEta7AcAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta7AcAr.TabIndex = 15
        Me.lblEta7AcAr.Tag = "7"
        Me.lblEta7AcAr.Text = "1"
        Me.lblEta7AcAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEta7AcAr.UseWaitCursor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label43.Location = New System.Drawing.Point(30, 68)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(20, 15)
        Me.Label43.TabIndex = 21
        Me.Label43.Text = "h7"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label43.UseWaitCursor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(112, 46)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(15, 13)
        Me.Label44.TabIndex = 13
        Me.Label44.Text = "%"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.UseWaitCursor = True
        '
        'txtEta7AcAr
        '
        Me.txtEta7AcAr.Location = New System.Drawing.Point(56, 42)
        Me.txtEta7AcAr.Name = "txtEta7AcAr"
        Me.txtEta7AcAr.Size = New System.Drawing.Size(50, 20)
        Me.txtEta7AcAr.TabIndex = 12
        Me.txtEta7AcAr.Tag = "7"
        Me.txtEta7AcAr.Text = "0"
        Me.txtEta7AcAr.UseWaitCursor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(13, 55)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(97, 13)
        Me.Label25.TabIndex = 141
        Me.Label25.Text = "Velocità ventilatore"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label26.Location = New System.Drawing.Point(39, 100)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(20, 15)
        Me.Label26.TabIndex = 143
        Me.Label26.Text = "h2"
        '
        'chkEta5AcAr
        '
        Me.chkEta5AcAr.AutoSize = True
        Me.chkEta5AcAr.Location = New System.Drawing.Point(15, 430)
        Me.chkEta5AcAr.Name = "chkEta5AcAr"
        Me.chkEta5AcAr.Size = New System.Drawing.Size(174, 17)
        Me.chkEta5AcAr.TabIndex = 140
        Me.chkEta5AcAr.Tag = "56"
        Me.chkEta5AcAr.Text = "Unità con acqua a portata fissa"
        Me.chkEta5AcAr.UseVisualStyleBackColor = True
        '
        'grpEta56AcAr
        '
        Me.grpEta56AcAr.Controls.Add(Me.Label28)
        Me.grpEta56AcAr.Controls.Add(Me.lblEta6AcAr)
        Me.grpEta56AcAr.Controls.Add(Me.Label38)
        Me.grpEta56AcAr.Controls.Add(Me.Label41)
        Me.grpEta56AcAr.Controls.Add(Me.txtEta6AcAr)
        Me.grpEta56AcAr.Controls.Add(Me.Label27)
        Me.grpEta56AcAr.Controls.Add(Me.lblEta5AcAr)
        Me.grpEta56AcAr.Controls.Add(Me.Label29)
        Me.grpEta56AcAr.Controls.Add(Me.Label30)
        Me.grpEta56AcAr.Controls.Add(Me.txtEta5AcAr)
        Me.grpEta56AcAr.Location = New System.Drawing.Point(8, 431)
        Me.grpEta56AcAr.Name = "grpEta56AcAr"
        Me.grpEta56AcAr.Size = New System.Drawing.Size(201, 195)
        Me.grpEta56AcAr.TabIndex = 139
        Me.grpEta56AcAr.TabStop = False
        Me.grpEta56AcAr.Tag = "56"
        Me.grpEta56AcAr.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 114)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(115, 13)
        Me.Label28.TabIndex = 23
        Me.Label28.Text = "Fattore di sporcamento"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEta6AcAr
        '
        Me.lblEta6AcAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta6AcAr.Location = New System.Drawing.Point(57, 159)
        Me.lblEta6AcAr.Name = "lblEta6AcAr"
        Me.lblEta6AcAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta6AcAr.TabIndex = 26
        Me.lblEta6AcAr.Tag = "6"
        Me.lblEta6AcAr.Text = "1"
        Me.lblEta6AcAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label38.Location = New System.Drawing.Point(31, 162)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(20, 15)
        Me.Label38.TabIndex = 27
        Me.Label38.Text = "h6"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(113, 138)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(56, 13)
        Me.Label41.TabIndex = 25
        Me.Label41.Text = "m² K / kW"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta6AcAr
        '
        Me.txtEta6AcAr.Location = New System.Drawing.Point(57, 134)
        Me.txtEta6AcAr.Name = "txtEta6AcAr"
        Me.txtEta6AcAr.Size = New System.Drawing.Size(50, 20)
        Me.txtEta6AcAr.TabIndex = 24
        Me.txtEta6AcAr.Tag = "6"
        Me.txtEta6AcAr.Text = "0.04403"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(166, 26)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Percentuale della portata d'acqua" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "rispetto alla nominale"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta5AcAr
        '
        Me.lblEta5AcAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta5AcAr.Location = New System.Drawing.Point(57, 78)
        Me.lblEta5AcAr.Name = "lblEta5AcAr"
        Me.lblEta5AcAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta5AcAr.TabIndex = 20
        Me.lblEta5AcAr.Tag = "5"
        Me.lblEta5AcAr.Text = "1"
        Me.lblEta5AcAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label29.Location = New System.Drawing.Point(31, 81)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 15)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "h5"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(113, 58)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 13)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "%"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta5AcAr
        '
        Me.txtEta5AcAr.Location = New System.Drawing.Point(57, 54)
        Me.txtEta5AcAr.Name = "txtEta5AcAr"
        Me.txtEta5AcAr.Size = New System.Drawing.Size(50, 20)
        Me.txtEta5AcAr.TabIndex = 17
        Me.txtEta5AcAr.Tag = "5"
        Me.txtEta5AcAr.Text = "100"
        '
        'chkEta4AcAr
        '
        Me.chkEta4AcAr.AutoSize = True
        Me.chkEta4AcAr.Location = New System.Drawing.Point(16, 284)
        Me.chkEta4AcAr.Name = "chkEta4AcAr"
        Me.chkEta4AcAr.Size = New System.Drawing.Size(189, 30)
        Me.chkEta4AcAr.TabIndex = 138
        Me.chkEta4AcAr.Tag = "4"
        Me.chkEta4AcAr.Text = "Unità o sistemi con sezione interna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "canalizzata"
        Me.chkEta4AcAr.UseVisualStyleBackColor = True
        '
        'grpEta4AcAr
        '
        Me.grpEta4AcAr.Controls.Add(Me.Label31)
        Me.grpEta4AcAr.Controls.Add(Me.lblEta4AcAr)
        Me.grpEta4AcAr.Controls.Add(Me.Label33)
        Me.grpEta4AcAr.Controls.Add(Me.Label34)
        Me.grpEta4AcAr.Controls.Add(Me.txtEta4AcAr)
        Me.grpEta4AcAr.Location = New System.Drawing.Point(9, 289)
        Me.grpEta4AcAr.Name = "grpEta4AcAr"
        Me.grpEta4AcAr.Size = New System.Drawing.Size(200, 126)
        Me.grpEta4AcAr.TabIndex = 137
        Me.grpEta4AcAr.TabStop = False
        Me.grpEta4AcAr.Tag = "4"
        Me.grpEta4AcAr.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 31)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(170, 26)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "Percentuale della portata nominale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei canali dell'unita interna"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta4AcAr
        '
        Me.lblEta4AcAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta4AcAr.Location = New System.Drawing.Point(56, 88)
        Me.lblEta4AcAr.Name = "lblEta4AcAr"
        Me.lblEta4AcAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta4AcAr.TabIndex = 15
        Me.lblEta4AcAr.Tag = "4"
        Me.lblEta4AcAr.Text = "1"
        Me.lblEta4AcAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label33.Location = New System.Drawing.Point(30, 91)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(20, 15)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "h4"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(112, 66)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(15, 13)
        Me.Label34.TabIndex = 13
        Me.Label34.Text = "%"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta4AcAr
        '
        Me.txtEta4AcAr.Location = New System.Drawing.Point(56, 62)
        Me.txtEta4AcAr.Name = "txtEta4AcAr"
        Me.txtEta4AcAr.Size = New System.Drawing.Size(50, 20)
        Me.txtEta4AcAr.TabIndex = 12
        Me.txtEta4AcAr.Tag = "4"
        Me.txtEta4AcAr.Text = "100"
        '
        'chkEta3AcAr
        '
        Me.chkEta3AcAr.AutoSize = True
        Me.chkEta3AcAr.Location = New System.Drawing.Point(16, 124)
        Me.chkEta3AcAr.Name = "chkEta3AcAr"
        Me.chkEta3AcAr.Size = New System.Drawing.Size(173, 30)
        Me.chkEta3AcAr.TabIndex = 136
        Me.chkEta3AcAr.Tag = "3"
        Me.chkEta3AcAr.Text = "Sistemi split con compressore a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "velocità fissa"
        Me.chkEta3AcAr.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.txtEta3AcAr)
        Me.GroupBox4.Controls.Add(Me.lblEta3AcAr)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 134)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 134)
        Me.GroupBox4.TabIndex = 135
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Tag = "3"
        Me.GroupBox4.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(191, 39)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "Lunghezza equivalente della tubazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di aspirazione per il collegamen" & _
    "tro fra" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "unità interna ed unità esterna"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta3AcAr
        '
        Me.txtEta3AcAr.Location = New System.Drawing.Point(56, 74)
        Me.txtEta3AcAr.Name = "txtEta3AcAr"
        Me.txtEta3AcAr.Size = New System.Drawing.Size(50, 20)
        Me.txtEta3AcAr.TabIndex = 9
        Me.txtEta3AcAr.Tag = "3"
        Me.txtEta3AcAr.Text = "7.5"
        '
        'lblEta3AcAr
        '
        Me.lblEta3AcAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta3AcAr.Location = New System.Drawing.Point(56, 103)
        Me.lblEta3AcAr.Name = "lblEta3AcAr"
        Me.lblEta3AcAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta3AcAr.TabIndex = 8
        Me.lblEta3AcAr.Tag = "3"
        Me.lblEta3AcAr.Text = "1"
        Me.lblEta3AcAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label39.Location = New System.Drawing.Point(30, 106)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 15)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "h3"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(112, 78)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(15, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "m"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEta2AcAr
        '
        Me.cboEta2AcAr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEta2AcAr.FormattingEnabled = True
        Me.cboEta2AcAr.Items.AddRange(New Object() {"Alta (nominale)", "Media", "Bassa"})
        Me.cboEta2AcAr.Location = New System.Drawing.Point(65, 71)
        Me.cboEta2AcAr.Name = "cboEta2AcAr"
        Me.cboEta2AcAr.Size = New System.Drawing.Size(100, 21)
        Me.cboEta2AcAr.TabIndex = 1
        Me.cboEta2AcAr.Tag = "2"
        '
        'lblEta2AcAr
        '
        Me.lblEta2AcAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta2AcAr.Location = New System.Drawing.Point(65, 95)
        Me.lblEta2AcAr.Name = "lblEta2AcAr"
        Me.lblEta2AcAr.Size = New System.Drawing.Size(50, 20)
        Me.lblEta2AcAr.TabIndex = 3
        Me.lblEta2AcAr.Tag = "2"
        Me.lblEta2AcAr.Text = "1"
        Me.lblEta2AcAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpEtaArAc
        '
        Me.grpEtaArAc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpEtaArAc.Controls.Add(Me.txtEta2ArAc)
        Me.grpEtaArAc.Controls.Add(Me.chkEta6ArAc)
        Me.grpEtaArAc.Controls.Add(Me.grpEta6ArAc)
        Me.grpEtaArAc.Controls.Add(Me.Label62)
        Me.grpEtaArAc.Controls.Add(Me.txtEta3ArAc)
        Me.grpEtaArAc.Controls.Add(Me.Label48)
        Me.grpEtaArAc.Controls.Add(Me.lblEta3ArAc)
        Me.grpEtaArAc.Controls.Add(Me.Label67)
        Me.grpEtaArAc.Controls.Add(Me.Label64)
        Me.grpEtaArAc.Controls.Add(Me.Label65)
        Me.grpEtaArAc.Controls.Add(Me.Label49)
        Me.grpEtaArAc.Controls.Add(Me.chkEta5ArAc)
        Me.grpEtaArAc.Controls.Add(Me.grpEta5ArAc)
        Me.grpEtaArAc.Controls.Add(Me.chkEta4ArAc)
        Me.grpEtaArAc.Controls.Add(Me.grpEta4ArAc)
        Me.grpEtaArAc.Controls.Add(Me.lblEta2ArAc)
        Me.grpEtaArAc.Location = New System.Drawing.Point(825, 75)
        Me.grpEtaArAc.Name = "grpEtaArAc"
        Me.grpEtaArAc.Size = New System.Drawing.Size(217, 622)
        Me.grpEtaArAc.TabIndex = 137
        Me.grpEtaArAc.TabStop = False
        Me.grpEtaArAc.Text = "Coefficienti di correzione per l'adeguamento alle reali condizioni di funzionament" & _
    "o"
        Me.grpEtaArAc.Visible = False
        '
        'txtEta2ArAc
        '
        Me.txtEta2ArAc.Location = New System.Drawing.Point(63, 77)
        Me.txtEta2ArAc.Name = "txtEta2ArAc"
        Me.txtEta2ArAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta2ArAc.TabIndex = 148
        Me.txtEta2ArAc.Tag = "2"
        Me.txtEta2ArAc.Text = "5"
        '
        'chkEta6ArAc
        '
        Me.chkEta6ArAc.AutoSize = True
        Me.chkEta6ArAc.Location = New System.Drawing.Point(16, 490)
        Me.chkEta6ArAc.Name = "chkEta6ArAc"
        Me.chkEta6ArAc.Size = New System.Drawing.Size(189, 17)
        Me.chkEta6ArAc.TabIndex = 151
        Me.chkEta6ArAc.Tag = "6"
        Me.chkEta6ArAc.Text = "Sistemi split (condensatore remoto)"
        Me.chkEta6ArAc.UseVisualStyleBackColor = True
        '
        'grpEta6ArAc
        '
        Me.grpEta6ArAc.Controls.Add(Me.Label55)
        Me.grpEta6ArAc.Controls.Add(Me.lblEta6ArAc)
        Me.grpEta6ArAc.Controls.Add(Me.Label63)
        Me.grpEta6ArAc.Controls.Add(Me.Label66)
        Me.grpEta6ArAc.Controls.Add(Me.txtEta6ArAc)
        Me.grpEta6ArAc.Location = New System.Drawing.Point(9, 491)
        Me.grpEta6ArAc.Name = "grpEta6ArAc"
        Me.grpEta6ArAc.Size = New System.Drawing.Size(202, 123)
        Me.grpEta6ArAc.TabIndex = 150
        Me.grpEta6ArAc.TabStop = False
        Me.grpEta6ArAc.Tag = "6"
        Me.grpEta6ArAc.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(7, 26)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(191, 39)
        Me.Label55.TabIndex = 23
        Me.Label55.Text = "Lunghezza equivalente della tubazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di mandata per il collegamento f" & _
    "ra " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "unità interna e unità esterna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta6ArAc
        '
        Me.lblEta6ArAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta6ArAc.Location = New System.Drawing.Point(55, 91)
        Me.lblEta6ArAc.Name = "lblEta6ArAc"
        Me.lblEta6ArAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta6ArAc.TabIndex = 26
        Me.lblEta6ArAc.Tag = "6"
        Me.lblEta6ArAc.Text = "1"
        Me.lblEta6ArAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label63.Location = New System.Drawing.Point(29, 94)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(20, 15)
        Me.Label63.TabIndex = 27
        Me.Label63.Text = "h6"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(111, 72)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(15, 13)
        Me.Label66.TabIndex = 25
        Me.Label66.Text = "m"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta6ArAc
        '
        Me.txtEta6ArAc.Location = New System.Drawing.Point(55, 68)
        Me.txtEta6ArAc.Name = "txtEta6ArAc"
        Me.txtEta6ArAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta6ArAc.TabIndex = 24
        Me.txtEta6ArAc.Tag = "6"
        Me.txtEta6ArAc.Text = "0"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(6, 136)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(115, 13)
        Me.Label62.TabIndex = 4
        Me.Label62.Text = "Fattore di sporcamento"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEta3ArAc
        '
        Me.txtEta3ArAc.Location = New System.Drawing.Point(63, 152)
        Me.txtEta3ArAc.Name = "txtEta3ArAc"
        Me.txtEta3ArAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta3ArAc.TabIndex = 9
        Me.txtEta3ArAc.Tag = "3"
        Me.txtEta3ArAc.Text = "0.04403"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 50)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(153, 26)
        Me.Label48.TabIndex = 147
        Me.Label48.Text = "Delta di temperatura dell'acqua" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all'evaporatore"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta3ArAc
        '
        Me.lblEta3ArAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta3ArAc.Location = New System.Drawing.Point(63, 178)
        Me.lblEta3ArAc.Name = "lblEta3ArAc"
        Me.lblEta3ArAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta3ArAc.TabIndex = 8
        Me.lblEta3ArAc.Tag = "3"
        Me.lblEta3ArAc.Text = "1"
        Me.lblEta3ArAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(119, 81)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(18, 13)
        Me.Label67.TabIndex = 149
        Me.Label67.Text = "°C"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label64.Location = New System.Drawing.Point(37, 181)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(20, 15)
        Me.Label64.TabIndex = 6
        Me.Label64.Text = "h3"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(119, 156)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(56, 13)
        Me.Label65.TabIndex = 10
        Me.Label65.Text = "m² K / kW"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label49.Location = New System.Drawing.Point(37, 105)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(20, 15)
        Me.Label49.TabIndex = 143
        Me.Label49.Text = "h2"
        '
        'chkEta5ArAc
        '
        Me.chkEta5ArAc.AutoSize = True
        Me.chkEta5ArAc.Location = New System.Drawing.Point(15, 328)
        Me.chkEta5ArAc.Name = "chkEta5ArAc"
        Me.chkEta5ArAc.Size = New System.Drawing.Size(192, 30)
        Me.chkEta5ArAc.TabIndex = 140
        Me.chkEta5ArAc.Tag = "5"
        Me.chkEta5ArAc.Text = "Unità o sistemi con sezione esterna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "canalizzata, o insonorizzata"
        Me.chkEta5ArAc.UseVisualStyleBackColor = True
        '
        'grpEta5ArAc
        '
        Me.grpEta5ArAc.Controls.Add(Me.chkSettInsArAc)
        Me.grpEta5ArAc.Controls.Add(Me.Label54)
        Me.grpEta5ArAc.Controls.Add(Me.lblEta5ArAc)
        Me.grpEta5ArAc.Controls.Add(Me.Label56)
        Me.grpEta5ArAc.Controls.Add(Me.Label57)
        Me.grpEta5ArAc.Controls.Add(Me.txtEta5ArAc)
        Me.grpEta5ArAc.Location = New System.Drawing.Point(8, 335)
        Me.grpEta5ArAc.Name = "grpEta5ArAc"
        Me.grpEta5ArAc.Size = New System.Drawing.Size(202, 140)
        Me.grpEta5ArAc.TabIndex = 139
        Me.grpEta5ArAc.TabStop = False
        Me.grpEta5ArAc.Tag = "5"
        Me.grpEta5ArAc.Visible = False
        '
        'chkSettInsArAc
        '
        Me.chkSettInsArAc.AutoSize = True
        Me.chkSettInsArAc.Location = New System.Drawing.Point(15, 116)
        Me.chkSettInsArAc.Name = "chkSettInsArAc"
        Me.chkSettInsArAc.Size = New System.Drawing.Size(138, 17)
        Me.chkSettInsArAc.TabIndex = 23
        Me.chkSettInsArAc.Tag = "arac"
        Me.chkSettInsArAc.Text = "Uso di setti insonorizzati"
        Me.chkSettInsArAc.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(12, 31)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(153, 26)
        Me.Label54.TabIndex = 16
        Me.Label54.Text = "Percentuale della portata d'aria" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "rispetto alla nominale"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta5ArAc
        '
        Me.lblEta5ArAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta5ArAc.Location = New System.Drawing.Point(56, 87)
        Me.lblEta5ArAc.Name = "lblEta5ArAc"
        Me.lblEta5ArAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta5ArAc.TabIndex = 20
        Me.lblEta5ArAc.Tag = "5"
        Me.lblEta5ArAc.Text = "1"
        Me.lblEta5ArAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label56.Location = New System.Drawing.Point(30, 90)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(20, 15)
        Me.Label56.TabIndex = 22
        Me.Label56.Text = "h5"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(112, 64)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(15, 13)
        Me.Label57.TabIndex = 18
        Me.Label57.Text = "%"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta5ArAc
        '
        Me.txtEta5ArAc.Location = New System.Drawing.Point(56, 60)
        Me.txtEta5ArAc.Name = "txtEta5ArAc"
        Me.txtEta5ArAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta5ArAc.TabIndex = 17
        Me.txtEta5ArAc.Tag = "5"
        Me.txtEta5ArAc.Text = "100"
        '
        'chkEta4ArAc
        '
        Me.chkEta4ArAc.AutoSize = True
        Me.chkEta4ArAc.Location = New System.Drawing.Point(15, 212)
        Me.chkEta4ArAc.Name = "chkEta4ArAc"
        Me.chkEta4ArAc.Size = New System.Drawing.Size(173, 17)
        Me.chkEta4ArAc.TabIndex = 138
        Me.chkEta4ArAc.Tag = "4"
        Me.chkEta4ArAc.Text = "Utilizzo di miscela incongelabile"
        Me.chkEta4ArAc.UseVisualStyleBackColor = True
        '
        'grpEta4ArAc
        '
        Me.grpEta4ArAc.Controls.Add(Me.Label58)
        Me.grpEta4ArAc.Controls.Add(Me.lblEta4ArAc)
        Me.grpEta4ArAc.Controls.Add(Me.Label60)
        Me.grpEta4ArAc.Controls.Add(Me.Label61)
        Me.grpEta4ArAc.Controls.Add(Me.txtEta4ArAc)
        Me.grpEta4ArAc.Location = New System.Drawing.Point(8, 214)
        Me.grpEta4ArAc.Name = "grpEta4ArAc"
        Me.grpEta4ArAc.Size = New System.Drawing.Size(201, 103)
        Me.grpEta4ArAc.TabIndex = 137
        Me.grpEta4ArAc.TabStop = False
        Me.grpEta4ArAc.Tag = "4"
        Me.grpEta4ArAc.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(12, 25)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(108, 13)
        Me.Label58.TabIndex = 11
        Me.Label58.Text = "Percentuale di glicole"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEta4ArAc
        '
        Me.lblEta4ArAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta4ArAc.Location = New System.Drawing.Point(55, 66)
        Me.lblEta4ArAc.Name = "lblEta4ArAc"
        Me.lblEta4ArAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta4ArAc.TabIndex = 15
        Me.lblEta4ArAc.Tag = "4"
        Me.lblEta4ArAc.Text = "1"
        Me.lblEta4ArAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label60.Location = New System.Drawing.Point(29, 69)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(20, 15)
        Me.Label60.TabIndex = 21
        Me.Label60.Text = "h4"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(111, 45)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(15, 13)
        Me.Label61.TabIndex = 13
        Me.Label61.Text = "%"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta4ArAc
        '
        Me.txtEta4ArAc.Location = New System.Drawing.Point(55, 41)
        Me.txtEta4ArAc.Name = "txtEta4ArAc"
        Me.txtEta4ArAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta4ArAc.TabIndex = 12
        Me.txtEta4ArAc.Tag = "4"
        Me.txtEta4ArAc.Text = "0"
        '
        'lblEta2ArAc
        '
        Me.lblEta2ArAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta2ArAc.Location = New System.Drawing.Point(63, 102)
        Me.lblEta2ArAc.Name = "lblEta2ArAc"
        Me.lblEta2ArAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta2ArAc.TabIndex = 3
        Me.lblEta2ArAc.Tag = "2"
        Me.lblEta2ArAc.Text = "1"
        Me.lblEta2ArAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpEtaAcAc
        '
        Me.grpEtaAcAc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpEtaAcAc.Controls.Add(Me.txtEta2AcAc)
        Me.grpEtaAcAc.Controls.Add(Me.chkBvalvAcAc)
        Me.grpEtaAcAc.Controls.Add(Me.chkEta7AcAc)
        Me.grpEtaAcAc.Controls.Add(Me.grpEta7AcAc)
        Me.grpEtaAcAc.Controls.Add(Me.Label50)
        Me.grpEtaAcAc.Controls.Add(Me.txtEta3AcAc)
        Me.grpEtaAcAc.Controls.Add(Me.Label51)
        Me.grpEtaAcAc.Controls.Add(Me.lblEta3AcAc)
        Me.grpEtaAcAc.Controls.Add(Me.Label53)
        Me.grpEtaAcAc.Controls.Add(Me.Label59)
        Me.grpEtaAcAc.Controls.Add(Me.Label68)
        Me.grpEtaAcAc.Controls.Add(Me.Label69)
        Me.grpEtaAcAc.Controls.Add(Me.chkEta5AcAc)
        Me.grpEtaAcAc.Controls.Add(Me.grpEta56AcAc)
        Me.grpEtaAcAc.Controls.Add(Me.chkEta4AcAc)
        Me.grpEtaAcAc.Controls.Add(Me.grpEta4AcAc)
        Me.grpEtaAcAc.Controls.Add(Me.lblEta2AcAc)
        Me.grpEtaAcAc.Location = New System.Drawing.Point(825, 75)
        Me.grpEtaAcAc.Name = "grpEtaAcAc"
        Me.grpEtaAcAc.Size = New System.Drawing.Size(213, 685)
        Me.grpEtaAcAc.TabIndex = 138
        Me.grpEtaAcAc.TabStop = False
        Me.grpEtaAcAc.Text = "Coefficienti di correzione per l'adeguamento alle reali condizioni di funzionament" & _
    "o"
        Me.grpEtaAcAc.Visible = False
        '
        'txtEta2AcAc
        '
        Me.txtEta2AcAc.Location = New System.Drawing.Point(61, 79)
        Me.txtEta2AcAc.Name = "txtEta2AcAc"
        Me.txtEta2AcAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta2AcAc.TabIndex = 148
        Me.txtEta2AcAc.Tag = "2"
        Me.txtEta2AcAc.Text = "5"
        '
        'chkBvalvAcAc
        '
        Me.chkBvalvAcAc.AutoSize = True
        Me.chkBvalvAcAc.Location = New System.Drawing.Point(14, 649)
        Me.chkBvalvAcAc.Name = "chkBvalvAcAc"
        Me.chkBvalvAcAc.Size = New System.Drawing.Size(150, 30)
        Me.chkBvalvAcAc.TabIndex = 154
        Me.chkBvalvAcAc.Tag = "acac"
        Me.chkBvalvAcAc.Text = "Unità con valvola" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pressostatica/termostatica"
        Me.chkBvalvAcAc.UseVisualStyleBackColor = True
        '
        'chkEta7AcAc
        '
        Me.chkEta7AcAc.AutoSize = True
        Me.chkEta7AcAc.Location = New System.Drawing.Point(15, 536)
        Me.chkEta7AcAc.Name = "chkEta7AcAc"
        Me.chkEta7AcAc.Size = New System.Drawing.Size(173, 30)
        Me.chkEta7AcAc.TabIndex = 153
        Me.chkEta7AcAc.Tag = "7"
        Me.chkEta7AcAc.Text = "Utilizzo di miscela incongelabile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sul condensatore"
        Me.chkEta7AcAc.UseVisualStyleBackColor = True
        '
        'grpEta7AcAc
        '
        Me.grpEta7AcAc.Controls.Add(Me.Label45)
        Me.grpEta7AcAc.Controls.Add(Me.lblEta7AcAc)
        Me.grpEta7AcAc.Controls.Add(Me.Label71)
        Me.grpEta7AcAc.Controls.Add(Me.Label76)
        Me.grpEta7AcAc.Controls.Add(Me.txtEta7AcAc)
        Me.grpEta7AcAc.Location = New System.Drawing.Point(8, 542)
        Me.grpEta7AcAc.Name = "grpEta7AcAc"
        Me.grpEta7AcAc.Size = New System.Drawing.Size(194, 99)
        Me.grpEta7AcAc.TabIndex = 152
        Me.grpEta7AcAc.TabStop = False
        Me.grpEta7AcAc.Tag = "7"
        Me.grpEta7AcAc.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(11, 30)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(108, 13)
        Me.Label45.TabIndex = 11
        Me.Label45.Text = "Percentuale di glicole"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEta7AcAc
        '
        Me.lblEta7AcAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta7AcAc.Location = New System.Drawing.Point(53, 68)
        Me.lblEta7AcAc.Name = "lblEta7AcAc"
        Me.lblEta7AcAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta7AcAc.TabIndex = 15
        Me.lblEta7AcAc.Tag = "7"
        Me.lblEta7AcAc.Text = "1"
        Me.lblEta7AcAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label71.Location = New System.Drawing.Point(27, 71)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(20, 15)
        Me.Label71.TabIndex = 21
        Me.Label71.Text = "h7"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(110, 49)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(15, 13)
        Me.Label76.TabIndex = 13
        Me.Label76.Text = "%"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta7AcAc
        '
        Me.txtEta7AcAc.Location = New System.Drawing.Point(54, 45)
        Me.txtEta7AcAc.Name = "txtEta7AcAc"
        Me.txtEta7AcAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta7AcAc.TabIndex = 12
        Me.txtEta7AcAc.Tag = "7"
        Me.txtEta7AcAc.Text = "0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(4, 133)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(115, 13)
        Me.Label50.TabIndex = 4
        Me.Label50.Text = "Fattore di sporcamento"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEta3AcAc
        '
        Me.txtEta3AcAc.Location = New System.Drawing.Point(62, 149)
        Me.txtEta3AcAc.Name = "txtEta3AcAc"
        Me.txtEta3AcAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta3AcAc.TabIndex = 9
        Me.txtEta3AcAc.Tag = "3"
        Me.txtEta3AcAc.Text = "0.04403"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(4, 52)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(153, 26)
        Me.Label51.TabIndex = 147
        Me.Label51.Text = "Delta di temperatura dell'acqua" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all'evaporatore"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta3AcAc
        '
        Me.lblEta3AcAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta3AcAc.Location = New System.Drawing.Point(62, 175)
        Me.lblEta3AcAc.Name = "lblEta3AcAc"
        Me.lblEta3AcAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta3AcAc.TabIndex = 8
        Me.lblEta3AcAc.Tag = "3"
        Me.lblEta3AcAc.Text = "1"
        Me.lblEta3AcAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(117, 83)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(18, 13)
        Me.Label53.TabIndex = 149
        Me.Label53.Text = "°C"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label59.Location = New System.Drawing.Point(36, 178)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(20, 15)
        Me.Label59.TabIndex = 6
        Me.Label59.Text = "h3"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(118, 153)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(56, 13)
        Me.Label68.TabIndex = 10
        Me.Label68.Text = "m² K / kW"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label69.Location = New System.Drawing.Point(36, 108)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(20, 15)
        Me.Label69.TabIndex = 143
        Me.Label69.Text = "h2"
        '
        'chkEta5AcAc
        '
        Me.chkEta5AcAc.AutoSize = True
        Me.chkEta5AcAc.Location = New System.Drawing.Point(15, 324)
        Me.chkEta5AcAc.Name = "chkEta5AcAc"
        Me.chkEta5AcAc.Size = New System.Drawing.Size(191, 30)
        Me.chkEta5AcAc.TabIndex = 140
        Me.chkEta5AcAc.Tag = "56"
        Me.chkEta5AcAc.Text = "Unità con acqua di condensazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a portata fissa"
        Me.chkEta5AcAc.UseVisualStyleBackColor = True
        '
        'grpEta56AcAc
        '
        Me.grpEta56AcAc.Controls.Add(Me.Label42)
        Me.grpEta56AcAc.Controls.Add(Me.Label47)
        Me.grpEta56AcAc.Controls.Add(Me.Label52)
        Me.grpEta56AcAc.Controls.Add(Me.lblEta6AcAc)
        Me.grpEta56AcAc.Controls.Add(Me.lblEta5AcAc)
        Me.grpEta56AcAc.Controls.Add(Me.Label46)
        Me.grpEta56AcAc.Controls.Add(Me.Label72)
        Me.grpEta56AcAc.Controls.Add(Me.Label73)
        Me.grpEta56AcAc.Controls.Add(Me.txtEta6AcAc)
        Me.grpEta56AcAc.Controls.Add(Me.txtEta5AcAc)
        Me.grpEta56AcAc.Location = New System.Drawing.Point(8, 332)
        Me.grpEta56AcAc.Name = "grpEta56AcAc"
        Me.grpEta56AcAc.Size = New System.Drawing.Size(193, 185)
        Me.grpEta56AcAc.TabIndex = 139
        Me.grpEta56AcAc.TabStop = False
        Me.grpEta56AcAc.Tag = "56"
        Me.grpEta56AcAc.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(10, 113)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(115, 13)
        Me.Label42.TabIndex = 149
        Me.Label42.Text = "Fattore di sporcamento"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(111, 132)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(56, 13)
        Me.Label47.TabIndex = 150
        Me.Label47.Text = "m² K / kW"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(19, 31)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(153, 26)
        Me.Label52.TabIndex = 148
        Me.Label52.Text = "Delta di temperatura dell'acqua" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al condensatore"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta6AcAc
        '
        Me.lblEta6AcAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta6AcAc.Location = New System.Drawing.Point(54, 155)
        Me.lblEta6AcAc.Name = "lblEta6AcAc"
        Me.lblEta6AcAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta6AcAc.TabIndex = 26
        Me.lblEta6AcAc.Tag = "6"
        Me.lblEta6AcAc.Text = "1"
        Me.lblEta6AcAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEta5AcAc
        '
        Me.lblEta5AcAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta5AcAc.Location = New System.Drawing.Point(54, 83)
        Me.lblEta5AcAc.Name = "lblEta5AcAc"
        Me.lblEta5AcAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta5AcAc.TabIndex = 20
        Me.lblEta5AcAc.Tag = "5"
        Me.lblEta5AcAc.Text = "1"
        Me.lblEta5AcAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label46.Location = New System.Drawing.Point(28, 158)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(20, 15)
        Me.Label46.TabIndex = 27
        Me.Label46.Text = "h6"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label72.Location = New System.Drawing.Point(28, 86)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(20, 15)
        Me.Label72.TabIndex = 22
        Me.Label72.Text = "h5"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(109, 64)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(18, 13)
        Me.Label73.TabIndex = 18
        Me.Label73.Text = "°C"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta6AcAc
        '
        Me.txtEta6AcAc.Location = New System.Drawing.Point(54, 129)
        Me.txtEta6AcAc.Name = "txtEta6AcAc"
        Me.txtEta6AcAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta6AcAc.TabIndex = 24
        Me.txtEta6AcAc.Tag = "6"
        Me.txtEta6AcAc.Text = "0"
        '
        'txtEta5AcAc
        '
        Me.txtEta5AcAc.Location = New System.Drawing.Point(53, 60)
        Me.txtEta5AcAc.Name = "txtEta5AcAc"
        Me.txtEta5AcAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta5AcAc.TabIndex = 17
        Me.txtEta5AcAc.Tag = "5"
        Me.txtEta5AcAc.Text = "5"
        '
        'chkEta4AcAc
        '
        Me.chkEta4AcAc.AutoSize = True
        Me.chkEta4AcAc.Location = New System.Drawing.Point(16, 203)
        Me.chkEta4AcAc.Name = "chkEta4AcAc"
        Me.chkEta4AcAc.Size = New System.Drawing.Size(173, 30)
        Me.chkEta4AcAc.TabIndex = 138
        Me.chkEta4AcAc.Tag = "4"
        Me.chkEta4AcAc.Text = "Utilizzo di miscela incongelabile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sull'evaporatore"
        Me.chkEta4AcAc.UseVisualStyleBackColor = True
        '
        'grpEta4AcAc
        '
        Me.grpEta4AcAc.Controls.Add(Me.Label74)
        Me.grpEta4AcAc.Controls.Add(Me.lblEta4AcAc)
        Me.grpEta4AcAc.Controls.Add(Me.Label77)
        Me.grpEta4AcAc.Controls.Add(Me.Label78)
        Me.grpEta4AcAc.Controls.Add(Me.txtEta4AcAc)
        Me.grpEta4AcAc.Location = New System.Drawing.Point(9, 211)
        Me.grpEta4AcAc.Name = "grpEta4AcAc"
        Me.grpEta4AcAc.Size = New System.Drawing.Size(191, 110)
        Me.grpEta4AcAc.TabIndex = 137
        Me.grpEta4AcAc.TabStop = False
        Me.grpEta4AcAc.Tag = "4"
        Me.grpEta4AcAc.Visible = False
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(9, 34)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(108, 13)
        Me.Label74.TabIndex = 11
        Me.Label74.Text = "Percentuale di glicole"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEta4AcAc
        '
        Me.lblEta4AcAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta4AcAc.Location = New System.Drawing.Point(52, 76)
        Me.lblEta4AcAc.Name = "lblEta4AcAc"
        Me.lblEta4AcAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta4AcAc.TabIndex = 15
        Me.lblEta4AcAc.Tag = "4"
        Me.lblEta4AcAc.Text = "1"
        Me.lblEta4AcAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label77.Location = New System.Drawing.Point(26, 79)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(20, 15)
        Me.Label77.TabIndex = 21
        Me.Label77.Text = "h4"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(109, 54)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(15, 13)
        Me.Label78.TabIndex = 13
        Me.Label78.Text = "%"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEta4AcAc
        '
        Me.txtEta4AcAc.Location = New System.Drawing.Point(53, 50)
        Me.txtEta4AcAc.Name = "txtEta4AcAc"
        Me.txtEta4AcAc.Size = New System.Drawing.Size(50, 20)
        Me.txtEta4AcAc.TabIndex = 12
        Me.txtEta4AcAc.Tag = "4"
        Me.txtEta4AcAc.Text = "0"
        '
        'lblEta2AcAc
        '
        Me.lblEta2AcAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta2AcAc.Location = New System.Drawing.Point(62, 105)
        Me.lblEta2AcAc.Name = "lblEta2AcAc"
        Me.lblEta2AcAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEta2AcAc.TabIndex = 3
        Me.lblEta2AcAc.Tag = "2"
        Me.lblEta2AcAc.Text = "1"
        Me.lblEta2AcAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCopm
        '
        Me.lblCopm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCopm.Location = New System.Drawing.Point(536, 81)
        Me.lblCopm.Name = "lblCopm"
        Me.lblCopm.Size = New System.Drawing.Size(50, 20)
        Me.lblCopm.TabIndex = 140
        Me.lblCopm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(419, 85)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(111, 13)
        Me.Label70.TabIndex = 139
        Me.Label70.Text = "EER medio stagionale"
        '
        'txtThetaF
        '
        Me.txtThetaF.Location = New System.Drawing.Point(96, 10)
        Me.txtThetaF.Name = "txtThetaF"
        Me.txtThetaF.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaF.TabIndex = 143
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(3, 6)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(90, 26)
        Me.Label79.TabIndex = 142
        Me.Label79.Text = "Temperatura" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in uscita costante"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(148, 13)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(18, 13)
        Me.Label80.TabIndex = 141
        Me.Label80.Text = "°C"
        '
        'txtCatasto
        '
        Me.txtCatasto.Location = New System.Drawing.Point(843, 33)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New System.Drawing.Size(80, 20)
        Me.txtCatasto.TabIndex = 147
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(721, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 26)
        Me.Label9.TabIndex = 146
        Me.Label9.Text = "Codice catasto regionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianti termici"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(655, 33)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 145
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(546, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 13)
        Me.Label10.TabIndex = 144
        Me.Label10.Text = "Anno di installazione"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlToutCost
        '
        Me.pnlToutCost.Controls.Add(Me.txtThetaF)
        Me.pnlToutCost.Controls.Add(Me.Label79)
        Me.pnlToutCost.Controls.Add(Me.Label80)
        Me.pnlToutCost.Location = New System.Drawing.Point(164, 199)
        Me.pnlToutCost.Name = "pnlToutCost"
        Me.pnlToutCost.Size = New System.Drawing.Size(175, 34)
        Me.pnlToutCost.TabIndex = 148
        '
        'FrmPompaC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1259, 911)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkThetaDefault)
        Me.Controls.Add(Me.pnlToutCost)
        Me.Controls.Add(Me.txtCatasto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblCopm)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.pnlGUE)
        Me.Controls.Add(Me.pnlEER)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.txtPhiPn)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.pnlCombust)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtWaux)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtWint)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblEta)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.grdQgn)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboFunz)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grdTemp)
        Me.Controls.Add(Me.cboPozzoCd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboSorgFd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboTipo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpEtaAcAc)
        Me.Controls.Add(Me.grpEtaArAc)
        Me.Controls.Add(Me.grpEtaArAr)
        Me.Controls.Add(Me.grpEtaAcAr)
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmPompaC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pompa di calore"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCombust.ResumeLayout(False)
        Me.pnlCombust.PerformLayout()
        CType(Me.grdEER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEER.ResumeLayout(False)
        CType(Me.picEER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGUE.ResumeLayout(False)
        Me.pnlGUE.PerformLayout()
        Me.grpEtaArAr.ResumeLayout(False)
        Me.grpEtaArAr.PerformLayout()
        Me.grpEta5ArAr.ResumeLayout(False)
        Me.grpEta5ArAr.PerformLayout()
        Me.grpEta4ArAr.ResumeLayout(False)
        Me.grpEta4ArAr.PerformLayout()
        Me.grpEta3ArAr.ResumeLayout(False)
        Me.grpEta3ArAr.PerformLayout()
        Me.grpEtaAcAr.ResumeLayout(False)
        Me.grpEtaAcAr.PerformLayout()
        Me.grpEta7AcAr.ResumeLayout(False)
        Me.grpEta7AcAr.PerformLayout()
        Me.grpEta56AcAr.ResumeLayout(False)
        Me.grpEta56AcAr.PerformLayout()
        Me.grpEta4AcAr.ResumeLayout(False)
        Me.grpEta4AcAr.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpEtaArAc.ResumeLayout(False)
        Me.grpEtaArAc.PerformLayout()
        Me.grpEta6ArAc.ResumeLayout(False)
        Me.grpEta6ArAc.PerformLayout()
        Me.grpEta5ArAc.ResumeLayout(False)
        Me.grpEta5ArAc.PerformLayout()
        Me.grpEta4ArAc.ResumeLayout(False)
        Me.grpEta4ArAc.PerformLayout()
        Me.grpEtaAcAc.ResumeLayout(False)
        Me.grpEtaAcAc.PerformLayout()
        Me.grpEta7AcAc.ResumeLayout(False)
        Me.grpEta7AcAc.PerformLayout()
        Me.grpEta56AcAc.ResumeLayout(False)
        Me.grpEta56AcAc.PerformLayout()
        Me.grpEta4AcAc.ResumeLayout(False)
        Me.grpEta4AcAc.PerformLayout()
        Me.pnlToutCost.ResumeLayout(False)
        Me.pnlToutCost.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
