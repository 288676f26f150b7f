Partial Class FrmVent
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.LblHv = New System.Windows.Forms.Label()
        Me.cboVent = New System.Windows.Forms.ComboBox()
        Me.grdQ = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblQve0 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblDestUso = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GrdSubZone = New System.Windows.Forms.DataGridView()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblArea = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblVol = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnAggiungi = New System.Windows.Forms.Button()
        Me.pnlSubZ = New System.Windows.Forms.Panel()
        Me.grpPerm = New System.Windows.Forms.GroupBox()
        Me.rbtPerm3 = New System.Windows.Forms.RadioButton()
        Me.rbtPerm2 = New System.Windows.Forms.RadioButton()
        Me.rbtPerm1 = New System.Windows.Forms.RadioButton()
        Me.grpScherm = New System.Windows.Forms.GroupBox()
        Me.rbtScherm3 = New System.Windows.Forms.RadioButton()
        Me.rbtScherm2 = New System.Windows.Forms.RadioButton()
        Me.rbtScherm1 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbtResMult = New System.Windows.Forms.RadioButton()
        Me.rbtResMono = New System.Windows.Forms.RadioButton()
        Me.grpResMono = New System.Windows.Forms.GroupBox()
        Me.GrpEsp = New System.Windows.Forms.GroupBox()
        Me.rbtEspMult = New System.Windows.Forms.RadioButton()
        Me.rbtEspUna = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblN50 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblE = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblF = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pnlMecc = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cboTipoSens = New System.Windows.Forms.ComboBox()
        Me.LblFCve = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnCalcBve = New System.Windows.Forms.Button()
        Me.LblBve = New System.Windows.Forms.Label()
        Me.chkFreeCool = New System.Windows.Forms.CheckBox()
        Me.grpFreeCool = New System.Windows.Forms.GroupBox()
        Me.txtQveNight = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LblBeta = New System.Windows.Forms.Label()
        Me.LblQvex = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LblQvef = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Lbl1beta = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LblQ1vex = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LblQve0mn = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtQveExt = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtQveSup = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblNnat = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtQveRif = New System.Windows.Forms.TextBox()
        Me.chkBraffr = New System.Windows.Forms.CheckBox()
        Me.chkBrisc = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rbtUMs = New System.Windows.Forms.RadioButton()
        Me.rbtUMh = New System.Windows.Forms.RadioButton()
        Me.ChkVentSempl = New System.Windows.Forms.CheckBox()
        Me.GrdQv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabCalc = New System.Windows.Forms.TabControl()
        Me.TabFabb = New System.Windows.Forms.TabPage()
        Me.TabCarico = New System.Windows.Forms.TabPage()
        Me.PnlCalc = New System.Windows.Forms.Panel()
        Me.PnlHg = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TxtHg = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.GrpQvtransf = New System.Windows.Forms.GroupBox()
        Me.BtnAddTransf = New System.Windows.Forms.Button()
        Me.GrdQvTransf = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.PnlAreaFacc2 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtAreaD = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtAreaB = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtAreaC = New System.Windows.Forms.TextBox()
        Me.TxtAreaA = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GrdQvOpen = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TxtH1 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.PnlAltFacc2 = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TxtH2 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TxtH12 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.PnlQvComb = New System.Windows.Forms.Panel()
        Me.TxtQvComb = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.GrpQveProg = New System.Windows.Forms.GroupBox()
        CType(Me.grdQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdSubZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSubZ.SuspendLayout()
        Me.grpPerm.SuspendLayout()
        Me.grpScherm.SuspendLayout()
        Me.grpResMono.SuspendLayout()
        Me.GrpEsp.SuspendLayout()
        Me.pnlMecc.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpFreeCool.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.GrdQv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCalc.SuspendLayout()
        Me.TabFabb.SuspendLayout()
        Me.TabCarico.SuspendLayout()
        Me.PnlCalc.SuspendLayout()
        Me.PnlHg.SuspendLayout()
        Me.GrpQvtransf.SuspendLayout()
        CType(Me.GrdQvTransf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.PnlAreaFacc2.SuspendLayout()
        CType(Me.GrdQvOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.PnlAltFacc2.SuspendLayout()
        Me.PnlQvComb.SuspendLayout()
        Me.GrpQveProg.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(373, 305)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 13)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "Hv"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(456, 305)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(30, 13)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "W/K"
        '
        'LblHv
        '
        Me.LblHv.BackColor = System.Drawing.SystemColors.Control
        Me.LblHv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHv.Location = New System.Drawing.Point(400, 304)
        Me.LblHv.Name = "LblHv"
        Me.LblHv.Size = New System.Drawing.Size(50, 20)
        Me.LblHv.TabIndex = 13
        '
        'cboVent
        '
        Me.cboVent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVent.FormattingEnabled = True
        Me.cboVent.Items.AddRange(New Object() {"Naturale", "Meccanica", "Ibrida"})
        Me.cboVent.Location = New System.Drawing.Point(155, 125)
        Me.cboVent.Name = "cboVent"
        Me.cboVent.Size = New System.Drawing.Size(164, 21)
        Me.cboVent.TabIndex = 0
        '
        'grdQ
        '
        Me.grdQ.AllowUserToAddRows = False
        Me.grdQ.AllowUserToDeleteRows = False
        Me.grdQ.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdQ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column1, Me.Column14, Me.Column6, Me.Column15, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.Column3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQ.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdQ.Location = New System.Drawing.Point(568, 78)
        Me.grdQ.Name = "grdQ"
        Me.grdQ.ReadOnly = True
        Me.grdQ.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdQ.Size = New System.Drawing.Size(675, 367)
        Me.grdQ.TabIndex = 37
        '
        'Column7
        '
        Me.Column7.HeaderText = "q_ve [m³/s]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "QH,ve ,rif [kWh]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column14
        '
        Me.Column14.HeaderText = "QH,ve,eff [kWh]"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "QC,ve,rif [kWh]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 60
        '
        'Column15
        '
        Me.Column15.HeaderText = "QC,ve,eff [kWh]"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "QH,wv,ve [kWh]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 60
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "QC,wv,ve [kWh]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "QH,hum,nd [kWh]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'Column3
        '
        Me.Column3.HeaderText = "QC,dhum,nd [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 70
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Tipo di ventilazione"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(77, 280)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Portata minima di progetto"
        '
        'LblQve0
        '
        Me.LblQve0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblQve0.Location = New System.Drawing.Point(212, 276)
        Me.LblQve0.Name = "LblQve0"
        Me.LblQve0.Size = New System.Drawing.Size(50, 20)
        Me.LblQve0.TabIndex = 40
        Me.LblQve0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(269, 280)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "m³/s"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(269, 308)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "m³/s"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(72, 308)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Portata media di riferimento"
        '
        'LblDestUso
        '
        Me.LblDestUso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDestUso.Location = New System.Drawing.Point(111, 29)
        Me.LblDestUso.Name = "LblDestUso"
        Me.LblDestUso.Size = New System.Drawing.Size(457, 20)
        Me.LblDestUso.TabIndex = 46
        Me.LblDestUso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Destinazione d'uso"
        '
        'GrdSubZone
        '
        Me.GrdSubZone.AllowUserToAddRows = False
        Me.GrdSubZone.AllowUserToDeleteRows = False
        Me.GrdSubZone.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdSubZone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdSubZone.ColumnHeadersHeight = 41
        Me.GrdSubZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdSubZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10, Me.Column2, Me.Column4, Me.Column5, Me.Column11, Me.Column13})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdSubZone.DefaultCellStyle = DataGridViewCellStyle3
        Me.GrdSubZone.Location = New System.Drawing.Point(12, 6)
        Me.GrdSubZone.Name = "GrdSubZone"
        Me.GrdSubZone.ReadOnly = True
        Me.GrdSubZone.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdSubZone.Size = New System.Drawing.Size(608, 244)
        Me.GrdSubZone.TabIndex = 48
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column10.HeaderText = "Descrizione"
        Me.Column10.MinimumWidth = 100
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.HeaderText = "Area [m²]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "q_ve,0 [m³/s]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = "q_ve,mn [m³/s]"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 60
        '
        'Column11
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = "Modifica"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column11.HeaderText = ""
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 80
        '
        'Column13
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = "Elimina"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column13.HeaderText = ""
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 80
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(154, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "m²"
        '
        'LblArea
        '
        Me.LblArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblArea.Location = New System.Drawing.Point(97, 79)
        Me.LblArea.Name = "LblArea"
        Me.LblArea.Size = New System.Drawing.Size(50, 20)
        Me.LblArea.TabIndex = 50
        Me.LblArea.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(35, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Area netta"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(322, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "m³"
        '
        'LblVol
        '
        Me.LblVol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVol.Location = New System.Drawing.Point(265, 79)
        Me.LblVol.Name = "LblVol"
        Me.LblVol.Size = New System.Drawing.Size(50, 20)
        Me.LblVol.TabIndex = 53
        Me.LblVol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(190, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 13)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "Volume netto"
        '
        'btnAggiungi
        '
        Me.btnAggiungi.Location = New System.Drawing.Point(12, 6)
        Me.btnAggiungi.Name = "btnAggiungi"
        Me.btnAggiungi.Size = New System.Drawing.Size(40, 40)
        Me.btnAggiungi.TabIndex = 55
        Me.btnAggiungi.Text = "+"
        Me.btnAggiungi.UseVisualStyleBackColor = True
        '
        'pnlSubZ
        '
        Me.pnlSubZ.Controls.Add(Me.btnAggiungi)
        Me.pnlSubZ.Controls.Add(Me.GrdSubZone)
        Me.pnlSubZ.Location = New System.Drawing.Point(6, 20)
        Me.pnlSubZ.Name = "pnlSubZ"
        Me.pnlSubZ.Size = New System.Drawing.Size(636, 253)
        Me.pnlSubZ.TabIndex = 58
        '
        'grpPerm
        '
        Me.grpPerm.Controls.Add(Me.rbtPerm3)
        Me.grpPerm.Controls.Add(Me.rbtPerm2)
        Me.grpPerm.Controls.Add(Me.rbtPerm1)
        Me.grpPerm.Location = New System.Drawing.Point(18, 170)
        Me.grpPerm.Name = "grpPerm"
        Me.grpPerm.Size = New System.Drawing.Size(162, 94)
        Me.grpPerm.TabIndex = 59
        Me.grpPerm.TabStop = False
        Me.grpPerm.Text = "Permeabilità dell'involucro"
        '
        'rbtPerm3
        '
        Me.rbtPerm3.AutoSize = True
        Me.rbtPerm3.Location = New System.Drawing.Point(54, 69)
        Me.rbtPerm3.Name = "rbtPerm3"
        Me.rbtPerm3.Size = New System.Drawing.Size(43, 17)
        Me.rbtPerm3.TabIndex = 2
        Me.rbtPerm3.TabStop = True
        Me.rbtPerm3.Tag = "3"
        Me.rbtPerm3.Text = "Alta"
        Me.rbtPerm3.UseVisualStyleBackColor = True
        '
        'rbtPerm2
        '
        Me.rbtPerm2.AutoSize = True
        Me.rbtPerm2.Location = New System.Drawing.Point(54, 45)
        Me.rbtPerm2.Name = "rbtPerm2"
        Me.rbtPerm2.Size = New System.Drawing.Size(54, 17)
        Me.rbtPerm2.TabIndex = 1
        Me.rbtPerm2.TabStop = True
        Me.rbtPerm2.Tag = "2"
        Me.rbtPerm2.Text = "Media"
        Me.rbtPerm2.UseVisualStyleBackColor = True
        '
        'rbtPerm1
        '
        Me.rbtPerm1.AutoSize = True
        Me.rbtPerm1.Location = New System.Drawing.Point(54, 21)
        Me.rbtPerm1.Name = "rbtPerm1"
        Me.rbtPerm1.Size = New System.Drawing.Size(54, 17)
        Me.rbtPerm1.TabIndex = 0
        Me.rbtPerm1.TabStop = True
        Me.rbtPerm1.Tag = "1"
        Me.rbtPerm1.Text = "Bassa"
        Me.rbtPerm1.UseVisualStyleBackColor = True
        '
        'grpScherm
        '
        Me.grpScherm.Controls.Add(Me.rbtScherm3)
        Me.grpScherm.Controls.Add(Me.rbtScherm2)
        Me.grpScherm.Controls.Add(Me.rbtScherm1)
        Me.grpScherm.Location = New System.Drawing.Point(195, 170)
        Me.grpScherm.Name = "grpScherm"
        Me.grpScherm.Size = New System.Drawing.Size(161, 94)
        Me.grpScherm.TabIndex = 60
        Me.grpScherm.TabStop = False
        Me.grpScherm.Tag = ""
        Me.grpScherm.Text = "Schermatura"
        '
        'rbtScherm3
        '
        Me.rbtScherm3.AutoSize = True
        Me.rbtScherm3.Location = New System.Drawing.Point(5, 69)
        Me.rbtScherm3.Name = "rbtScherm3"
        Me.rbtScherm3.Size = New System.Drawing.Size(130, 17)
        Me.rbtScherm3.TabIndex = 2
        Me.rbtScherm3.TabStop = True
        Me.rbtScherm3.Tag = "3"
        Me.rbtScherm3.Text = "Fortemente schermato"
        Me.ToolTip1.SetToolTip(Me.rbtScherm3, "Edifici di media altezza nei centri cittadini," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "edifici in mezzo a foreste")
        Me.rbtScherm3.UseVisualStyleBackColor = True
        '
        'rbtScherm2
        '
        Me.rbtScherm2.AutoSize = True
        Me.rbtScherm2.Location = New System.Drawing.Point(5, 45)
        Me.rbtScherm2.Name = "rbtScherm2"
        Me.rbtScherm2.Size = New System.Drawing.Size(115, 17)
        Me.rbtScherm2.TabIndex = 1
        Me.rbtScherm2.TabStop = True
        Me.rbtScherm2.Tag = "2"
        Me.rbtScherm2.Text = "Media schermatura"
        Me.ToolTip1.SetToolTip(Me.rbtScherm2, "Edifici in campagna con alberi o " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con altri edifici nelle vicinanze, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "periferie" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.rbtScherm2.UseVisualStyleBackColor = True
        '
        'rbtScherm1
        '
        Me.rbtScherm1.AutoSize = True
        Me.rbtScherm1.Location = New System.Drawing.Point(5, 21)
        Me.rbtScherm1.Name = "rbtScherm1"
        Me.rbtScherm1.Size = New System.Drawing.Size(128, 17)
        Me.rbtScherm1.TabIndex = 0
        Me.rbtScherm1.TabStop = True
        Me.rbtScherm1.Tag = "1"
        Me.rbtScherm1.Text = "Nessuna schermatura"
        Me.ToolTip1.SetToolTip(Me.rbtScherm1, "Edifici in aperta campagna," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "grattacieli in centro città")
        Me.rbtScherm1.UseVisualStyleBackColor = True
        '
        'rbtResMult
        '
        Me.rbtResMult.AutoSize = True
        Me.rbtResMult.Location = New System.Drawing.Point(18, 20)
        Me.rbtResMult.Name = "rbtResMult"
        Me.rbtResMult.Size = New System.Drawing.Size(121, 17)
        Me.rbtResMult.TabIndex = 0
        Me.rbtResMult.TabStop = True
        Me.rbtResMult.Tag = "0"
        Me.rbtResMult.Text = "Edificio multifamiliare"
        Me.rbtResMult.UseVisualStyleBackColor = True
        '
        'rbtResMono
        '
        Me.rbtResMono.AutoSize = True
        Me.rbtResMono.Location = New System.Drawing.Point(18, 46)
        Me.rbtResMono.Name = "rbtResMono"
        Me.rbtResMono.Size = New System.Drawing.Size(126, 17)
        Me.rbtResMono.TabIndex = 1
        Me.rbtResMono.TabStop = True
        Me.rbtResMono.Tag = "1"
        Me.rbtResMono.Text = "Edificio monofamiliare"
        Me.rbtResMono.UseVisualStyleBackColor = True
        '
        'grpResMono
        '
        Me.grpResMono.Controls.Add(Me.rbtResMono)
        Me.grpResMono.Controls.Add(Me.rbtResMult)
        Me.grpResMono.Location = New System.Drawing.Point(18, 270)
        Me.grpResMono.Name = "grpResMono"
        Me.grpResMono.Size = New System.Drawing.Size(162, 74)
        Me.grpResMono.TabIndex = 61
        Me.grpResMono.TabStop = False
        '
        'GrpEsp
        '
        Me.GrpEsp.Controls.Add(Me.rbtEspMult)
        Me.GrpEsp.Controls.Add(Me.rbtEspUna)
        Me.GrpEsp.Location = New System.Drawing.Point(195, 270)
        Me.GrpEsp.Name = "GrpEsp"
        Me.GrpEsp.Size = New System.Drawing.Size(162, 74)
        Me.GrpEsp.TabIndex = 62
        Me.GrpEsp.TabStop = False
        '
        'rbtEspMult
        '
        Me.rbtEspMult.AutoSize = True
        Me.rbtEspMult.Location = New System.Drawing.Point(5, 46)
        Me.rbtEspMult.Name = "rbtEspMult"
        Me.rbtEspMult.Size = New System.Drawing.Size(153, 17)
        Me.rbtEspMult.TabIndex = 1
        Me.rbtEspMult.TabStop = True
        Me.rbtEspMult.Tag = "1"
        Me.rbtEspMult.Text = "Più di una facciata esposta"
        Me.rbtEspMult.UseVisualStyleBackColor = True
        '
        'rbtEspUna
        '
        Me.rbtEspUna.AutoSize = True
        Me.rbtEspUna.Location = New System.Drawing.Point(5, 20)
        Me.rbtEspUna.Name = "rbtEspUna"
        Me.rbtEspUna.Size = New System.Drawing.Size(148, 17)
        Me.rbtEspUna.TabIndex = 0
        Me.rbtEspUna.TabStop = True
        Me.rbtEspUna.Tag = "0"
        Me.rbtEspUna.Text = "Solo una facciata esposta"
        Me.rbtEspUna.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(566, 193)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 13)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "1/h"
        '
        'LblN50
        '
        Me.LblN50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblN50.Location = New System.Drawing.Point(513, 189)
        Me.LblN50.Name = "LblN50"
        Me.LblN50.Size = New System.Drawing.Size(50, 20)
        Me.LblN50.TabIndex = 64
        Me.LblN50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(395, 183)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(117, 26)
        Me.Label13.TabIndex = 63
        Me.Label13.Text = "Tasso di ricambio d'aria" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a 50 Pa"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblE
        '
        Me.LblE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblE.Location = New System.Drawing.Point(414, 57)
        Me.LblE.Name = "LblE"
        Me.LblE.Size = New System.Drawing.Size(50, 20)
        Me.LblE.TabIndex = 67
        Me.LblE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(392, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "Coefficiente e"
        '
        'LblF
        '
        Me.LblF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblF.Location = New System.Drawing.Point(414, 109)
        Me.LblF.Name = "LblF"
        Me.LblF.Size = New System.Drawing.Size(50, 20)
        Me.LblF.TabIndex = 70
        Me.LblF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(395, 92)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 13)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "Coefficiente f"
        '
        'pnlMecc
        '
        Me.pnlMecc.Controls.Add(Me.GroupBox2)
        Me.pnlMecc.Controls.Add(Me.GroupBox1)
        Me.pnlMecc.Controls.Add(Me.LblF)
        Me.pnlMecc.Controls.Add(Me.Label19)
        Me.pnlMecc.Controls.Add(Me.LblE)
        Me.pnlMecc.Controls.Add(Me.Label16)
        Me.pnlMecc.Location = New System.Drawing.Point(7, 6)
        Me.pnlMecc.Name = "pnlMecc"
        Me.pnlMecc.Size = New System.Drawing.Size(554, 448)
        Me.pnlMecc.TabIndex = 71
        Me.pnlMecc.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.chkFreeCool)
        Me.GroupBox2.Controls.Add(Me.grpFreeCool)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.LblBeta)
        Me.GroupBox2.Controls.Add(Me.LblQvex)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.LblQvef)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 159)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(545, 280)
        Me.GroupBox2.TabIndex = 74
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Periodo di funzionamento della ventilazione meccanica "
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboTipoSens)
        Me.GroupBox4.Controls.Add(Me.LblFCve)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 151)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(324, 91)
        Me.GroupBox4.TabIndex = 87
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Regolazione"
        '
        'cboTipoSens
        '
        Me.cboTipoSens.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoSens.FormattingEnabled = True
        Me.cboTipoSens.Items.AddRange(New Object() {"Nessuna regolazione", "Presenza - Bocchetta con rilevatore di presenza integrato", "Presenza - Modulo di regolazione della portata", "Presenza - Ventilatore a velocità variabile", "Movimento - Modulo di regolazione della portata", "Movimento - Ventilatore a velocità variabile", "CO2 - Modulo di regolazione della portata", "CO2 - Ventilatore a velocità variabile"})
        Me.cboTipoSens.Location = New System.Drawing.Point(16, 27)
        Me.cboTipoSens.Name = "cboTipoSens"
        Me.cboTipoSens.Size = New System.Drawing.Size(303, 21)
        Me.cboTipoSens.TabIndex = 84
        '
        'LblFCve
        '
        Me.LblFCve.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFCve.Location = New System.Drawing.Point(205, 59)
        Me.LblFCve.Name = "LblFCve"
        Me.LblFCve.Size = New System.Drawing.Size(50, 20)
        Me.LblFCve.TabIndex = 86
        Me.LblFCve.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(100, 53)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(99, 26)
        Me.Label42.TabIndex = 85
        Me.Label42.Text = "Fattore di efficienza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della regolazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.btnCalcBve)
        Me.GroupBox5.Controls.Add(Me.LblBve)
        Me.GroupBox5.Location = New System.Drawing.Point(337, 19)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(196, 124)
        Me.GroupBox5.TabIndex = 90
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Fattore di correzione medio per differenza di temperatura"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(36, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 56
        Me.Label26.Text = "b_ve"
        '
        'btnCalcBve
        '
        Me.btnCalcBve.Location = New System.Drawing.Point(58, 77)
        Me.btnCalcBve.Name = "btnCalcBve"
        Me.btnCalcBve.Size = New System.Drawing.Size(80, 40)
        Me.btnCalcBve.TabIndex = 55
        Me.btnCalcBve.Text = "Calcola"
        Me.btnCalcBve.UseVisualStyleBackColor = True
        '
        'LblBve
        '
        Me.LblBve.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBve.Location = New System.Drawing.Point(73, 40)
        Me.LblBve.Name = "LblBve"
        Me.LblBve.Size = New System.Drawing.Size(50, 20)
        Me.LblBve.TabIndex = 54
        Me.LblBve.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkFreeCool
        '
        Me.chkFreeCool.AutoSize = True
        Me.chkFreeCool.Location = New System.Drawing.Point(347, 149)
        Me.chkFreeCool.Name = "chkFreeCool"
        Me.chkFreeCool.Size = New System.Drawing.Size(84, 17)
        Me.chkFreeCool.TabIndex = 88
        Me.chkFreeCool.Text = "Free-cooling"
        Me.chkFreeCool.UseVisualStyleBackColor = True
        '
        'grpFreeCool
        '
        Me.grpFreeCool.Controls.Add(Me.txtQveNight)
        Me.grpFreeCool.Controls.Add(Me.Label43)
        Me.grpFreeCool.Controls.Add(Me.Label44)
        Me.grpFreeCool.Location = New System.Drawing.Point(337, 151)
        Me.grpFreeCool.Name = "grpFreeCool"
        Me.grpFreeCool.Size = New System.Drawing.Size(196, 91)
        Me.grpFreeCool.TabIndex = 89
        Me.grpFreeCool.TabStop = False
        Me.grpFreeCool.Visible = False
        '
        'txtQveNight
        '
        Me.txtQveNight.Location = New System.Drawing.Point(73, 59)
        Me.txtQveNight.Name = "txtQveNight"
        Me.txtQveNight.Size = New System.Drawing.Size(50, 20)
        Me.txtQveNight.TabIndex = 79
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(129, 62)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(28, 13)
        Me.Label43.TabIndex = 78
        Me.Label43.Text = "m³/s"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(13, 28)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(137, 26)
        Me.Label44.TabIndex = 77
        Me.Label44.Text = "Portata d'aria" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per raffrescamento notturno"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(274, 103)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(28, 13)
        Me.Label25.TabIndex = 56
        Me.Label25.Text = "m³/s"
        '
        'LblBeta
        '
        Me.LblBeta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBeta.Location = New System.Drawing.Point(219, 28)
        Me.LblBeta.Name = "LblBeta"
        Me.LblBeta.Size = New System.Drawing.Size(50, 20)
        Me.LblBeta.TabIndex = 72
        Me.LblBeta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblQvex
        '
        Me.LblQvex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblQvex.Location = New System.Drawing.Point(219, 99)
        Me.LblQvex.Name = "LblQvex"
        Me.LblQvex.Size = New System.Drawing.Size(50, 20)
        Me.LblQvex.TabIndex = 55
        Me.LblQvex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(22, 90)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(193, 39)
        Me.Label34.TabIndex = 54
        Me.Label34.Text = "Portata addizionale dovuta a infiltrazioni" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "durante il  periodo di funzionamento" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della ventilaz" &
    "ione meccanica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(39, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(176, 26)
        Me.Label14.TabIndex = 71
        Me.Label14.Text = "Frazione temporale con ventilazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "meccanica funzionante"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(274, 69)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 13)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "m³/s"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(97, 59)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 26)
        Me.Label24.TabIndex = 51
        Me.Label24.Text = "Portata nominale della" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ventilazione meccanica"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblQvef
        '
        Me.LblQvef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblQvef.Location = New System.Drawing.Point(219, 65)
        Me.LblQvef.Name = "LblQvef"
        Me.LblQvef.Size = New System.Drawing.Size(50, 20)
        Me.LblQvef.TabIndex = 52
        Me.LblQvef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Lbl1beta)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.LblQ1vex)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.LblQve0mn)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 129)
        Me.GroupBox1.TabIndex = 73
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Periodo di non funzionamento della ventilazione meccanica "
        '
        'Lbl1beta
        '
        Me.Lbl1beta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl1beta.Location = New System.Drawing.Point(217, 34)
        Me.Lbl1beta.Name = "Lbl1beta"
        Me.Lbl1beta.Size = New System.Drawing.Size(50, 20)
        Me.Lbl1beta.TabIndex = 74
        Me.Lbl1beta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(35, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(176, 26)
        Me.Label20.TabIndex = 73
        Me.Label20.Text = "Frazione temporale con ventilazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "meccanica non funzionante"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblQ1vex
        '
        Me.LblQ1vex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblQ1vex.Location = New System.Drawing.Point(217, 96)
        Me.LblQ1vex.Name = "LblQ1vex"
        Me.LblQ1vex.Size = New System.Drawing.Size(50, 20)
        Me.LblQ1vex.TabIndex = 49
        Me.LblQ1vex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(52, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(159, 13)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "Portata per ventilazione naturale"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblQve0mn
        '
        Me.LblQve0mn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblQve0mn.Location = New System.Drawing.Point(217, 65)
        Me.LblQve0mn.Name = "LblQve0mn"
        Me.LblQve0mn.Size = New System.Drawing.Size(50, 20)
        Me.LblQve0mn.TabIndex = 46
        Me.LblQve0mn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(273, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "m³/s"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(76, 91)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(135, 26)
        Me.Label21.TabIndex = 48
        Me.Label21.Text = "Portata addizionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dovuta agli effetti del vento"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(273, 98)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 13)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "m³/s"
        '
        'txtQveExt
        '
        Me.txtQveExt.Location = New System.Drawing.Point(135, 45)
        Me.txtQveExt.Name = "txtQveExt"
        Me.txtQveExt.Size = New System.Drawing.Size(50, 20)
        Me.txtQveExt.TabIndex = 79
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(191, 49)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(28, 13)
        Me.Label36.TabIndex = 78
        Me.Label36.Text = "m³/s"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(21, 49)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(106, 13)
        Me.Label37.TabIndex = 77
        Me.Label37.Text = "Sistema di estrazione"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQveSup
        '
        Me.txtQveSup.Location = New System.Drawing.Point(135, 19)
        Me.txtQveSup.Name = "txtQveSup"
        Me.txtQveSup.Size = New System.Drawing.Size(50, 20)
        Me.txtQveSup.TabIndex = 76
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(191, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 13)
        Me.Label23.TabIndex = 75
        Me.Label23.Text = "m³/s"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(21, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(108, 13)
        Me.Label35.TabIndex = 73
        Me.Label35.Text = "Sistema di immissione"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(566, 226)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 77
        Me.Label15.Text = "1/h"
        '
        'LblNnat
        '
        Me.LblNnat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNnat.Location = New System.Drawing.Point(513, 222)
        Me.LblNnat.Name = "LblNnat"
        Me.LblNnat.Size = New System.Drawing.Size(50, 20)
        Me.LblNnat.TabIndex = 76
        Me.LblNnat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(389, 216)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(122, 26)
        Me.Label33.TabIndex = 75
        Me.Label33.Text = "Tasso di ricambio d'aria" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per ventilazione naturale"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxtQveRif)
        Me.GroupBox3.Controls.Add(Me.pnlSubZ)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.LblQve0)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.LblHv)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Location = New System.Drawing.Point(633, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(642, 332)
        Me.GroupBox3.TabIndex = 72
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Portata di ventilazione in condizioni di riferimento"
        '
        'TxtQveRif
        '
        Me.TxtQveRif.Location = New System.Drawing.Point(212, 304)
        Me.TxtQveRif.Name = "TxtQveRif"
        Me.TxtQveRif.Size = New System.Drawing.Size(50, 20)
        Me.TxtQveRif.TabIndex = 80
        '
        'chkBraffr
        '
        Me.chkBraffr.AutoSize = True
        Me.chkBraffr.Location = New System.Drawing.Point(589, 53)
        Me.chkBraffr.Name = "chkBraffr"
        Me.chkBraffr.Size = New System.Drawing.Size(495, 17)
        Me.chkBraffr.TabIndex = 78
        Me.chkBraffr.Text = "Ventilazione meccanica assicurata dall'impianto di condizionamento nella stagione " &
    "di raffrescamento"
        Me.chkBraffr.UseVisualStyleBackColor = True
        '
        'chkBrisc
        '
        Me.chkBrisc.AutoSize = True
        Me.chkBrisc.Location = New System.Drawing.Point(589, 25)
        Me.chkBrisc.Name = "chkBrisc"
        Me.chkBrisc.Size = New System.Drawing.Size(475, 17)
        Me.chkBrisc.TabIndex = 77
        Me.chkBrisc.Text = "Ventilazione meccanica assicurata dall'impianto di riscaldamento nella stagione di" &
    " riscaldamento"
        Me.chkBrisc.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rbtUMs)
        Me.GroupBox6.Controls.Add(Me.rbtUMh)
        Me.GroupBox6.Location = New System.Drawing.Point(402, 67)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(166, 45)
        Me.GroupBox6.TabIndex = 79
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Unità di misura delle portate"
        '
        'rbtUMs
        '
        Me.rbtUMs.AutoSize = True
        Me.rbtUMs.Location = New System.Drawing.Point(94, 20)
        Me.rbtUMs.Name = "rbtUMs"
        Me.rbtUMs.Size = New System.Drawing.Size(46, 17)
        Me.rbtUMs.TabIndex = 1
        Me.rbtUMs.Tag = "1"
        Me.rbtUMs.Text = "m³/s"
        Me.rbtUMs.UseVisualStyleBackColor = True
        '
        'rbtUMh
        '
        Me.rbtUMh.AutoSize = True
        Me.rbtUMh.Location = New System.Drawing.Point(27, 20)
        Me.rbtUMh.Name = "rbtUMh"
        Me.rbtUMh.Size = New System.Drawing.Size(47, 17)
        Me.rbtUMh.TabIndex = 0
        Me.rbtUMh.Tag = "0"
        Me.rbtUMh.Text = "m³/h"
        Me.rbtUMh.UseVisualStyleBackColor = True
        '
        'ChkVentSempl
        '
        Me.ChkVentSempl.AutoSize = True
        Me.ChkVentSempl.Location = New System.Drawing.Point(25, 24)
        Me.ChkVentSempl.Name = "ChkVentSempl"
        Me.ChkVentSempl.Size = New System.Drawing.Size(119, 17)
        Me.ChkVentSempl.TabIndex = 74
        Me.ChkVentSempl.Text = "Calcolo semplificato"
        Me.ChkVentSempl.UseVisualStyleBackColor = True
        '
        'GrdQv
        '
        Me.GrdQv.AllowUserToAddRows = False
        Me.GrdQv.AllowUserToDeleteRows = False
        Me.GrdQv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdQv.ColumnHeadersHeight = 34
        Me.GrdQv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdQv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.GrdQv.Location = New System.Drawing.Point(12, 49)
        Me.GrdQv.Name = "GrdQv"
        Me.GrdQv.ReadOnly = True
        Me.GrdQv.RowHeadersWidth = 200
        Me.GrdQv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdQv.Size = New System.Drawing.Size(312, 289)
        Me.GrdQv.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn1.HeaderText = "Portate d'aria [m³/h]"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 90
        '
        'TabCalc
        '
        Me.TabCalc.Controls.Add(Me.TabFabb)
        Me.TabCalc.Controls.Add(Me.TabCarico)
        Me.TabCalc.Location = New System.Drawing.Point(12, 364)
        Me.TabCalc.Name = "TabCalc"
        Me.TabCalc.SelectedIndex = 0
        Me.TabCalc.Size = New System.Drawing.Size(1267, 488)
        Me.TabCalc.TabIndex = 81
        '
        'TabFabb
        '
        Me.TabFabb.Controls.Add(Me.pnlMecc)
        Me.TabFabb.Controls.Add(Me.chkBrisc)
        Me.TabFabb.Controls.Add(Me.grdQ)
        Me.TabFabb.Controls.Add(Me.chkBraffr)
        Me.TabFabb.Location = New System.Drawing.Point(4, 22)
        Me.TabFabb.Name = "TabFabb"
        Me.TabFabb.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFabb.Size = New System.Drawing.Size(1259, 462)
        Me.TabFabb.TabIndex = 0
        Me.TabFabb.Text = "Fabbisogno energetico"
        Me.TabFabb.UseVisualStyleBackColor = True
        '
        'TabCarico
        '
        Me.TabCarico.Controls.Add(Me.PnlCalc)
        Me.TabCarico.Controls.Add(Me.ChkVentSempl)
        Me.TabCarico.Controls.Add(Me.GrdQv)
        Me.TabCarico.Location = New System.Drawing.Point(4, 22)
        Me.TabCarico.Name = "TabCarico"
        Me.TabCarico.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCarico.Size = New System.Drawing.Size(1259, 462)
        Me.TabCarico.TabIndex = 1
        Me.TabCarico.Text = "Carico di progetto"
        Me.TabCarico.UseVisualStyleBackColor = True
        '
        'PnlCalc
        '
        Me.PnlCalc.Controls.Add(Me.PnlHg)
        Me.PnlCalc.Controls.Add(Me.GrpQvtransf)
        Me.PnlCalc.Controls.Add(Me.GroupBox7)
        Me.PnlCalc.Controls.Add(Me.PnlQvComb)
        Me.PnlCalc.Location = New System.Drawing.Point(330, 7)
        Me.PnlCalc.Name = "PnlCalc"
        Me.PnlCalc.Size = New System.Drawing.Size(900, 449)
        Me.PnlCalc.TabIndex = 87
        '
        'PnlHg
        '
        Me.PnlHg.Controls.Add(Me.Label53)
        Me.PnlHg.Controls.Add(Me.TxtHg)
        Me.PnlHg.Controls.Add(Me.Label54)
        Me.PnlHg.Location = New System.Drawing.Point(12, 374)
        Me.PnlHg.Name = "PnlHg"
        Me.PnlHg.Size = New System.Drawing.Size(195, 35)
        Me.PnlHg.TabIndex = 87
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(163, 13)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(15, 13)
        Me.Label53.TabIndex = 72
        Me.Label53.Text = "m"
        '
        'TxtHg
        '
        Me.TxtHg.Location = New System.Drawing.Point(107, 9)
        Me.TxtHg.Name = "TxtHg"
        Me.TxtHg.Size = New System.Drawing.Size(50, 20)
        Me.TxtHg.TabIndex = 71
        Me.TxtHg.Tag = "1"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(7, 6)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(94, 26)
        Me.Label54.TabIndex = 70
        Me.Label54.Text = "Altezza media al di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sopra del terreno"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpQvtransf
        '
        Me.GrpQvtransf.Controls.Add(Me.BtnAddTransf)
        Me.GrpQvtransf.Controls.Add(Me.GrdQvTransf)
        Me.GrpQvtransf.Location = New System.Drawing.Point(533, 17)
        Me.GrpQvtransf.Name = "GrpQvtransf"
        Me.GrpQvtransf.Size = New System.Drawing.Size(330, 429)
        Me.GrpQvtransf.TabIndex = 86
        Me.GrpQvtransf.TabStop = False
        Me.GrpQvtransf.Text = "Flussi da altri ambienti"
        '
        'BtnAddTransf
        '
        Me.BtnAddTransf.Location = New System.Drawing.Point(6, 19)
        Me.BtnAddTransf.Name = "BtnAddTransf"
        Me.BtnAddTransf.Size = New System.Drawing.Size(60, 40)
        Me.BtnAddTransf.TabIndex = 1
        Me.BtnAddTransf.Text = "+"
        Me.BtnAddTransf.UseVisualStyleBackColor = True
        '
        'GrdQvTransf
        '
        Me.GrdQvTransf.AllowUserToAddRows = False
        Me.GrdQvTransf.AllowUserToDeleteRows = False
        Me.GrdQvTransf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdQvTransf.ColumnHeadersHeight = 41
        Me.GrdQvTransf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdQvTransf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.Column8, Me.Column9})
        Me.GrdQvTransf.Location = New System.Drawing.Point(6, 19)
        Me.GrdQvTransf.Name = "GrdQvTransf"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdQvTransf.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.GrdQvTransf.RowHeadersWidth = 61
        Me.GrdQvTransf.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdQvTransf.Size = New System.Drawing.Size(316, 404)
        Me.GrdQvTransf.TabIndex = 0
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn8.HeaderText = "Portata [m³/h]"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'Column8
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column8.HeaderText = "Temperatura [°C]"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 60
        '
        'Column9
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = "Elimina"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column9.HeaderText = ""
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 80
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.GrdQvOpen)
        Me.GroupBox7.Controls.Add(Me.GroupBox9)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 17)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(515, 314)
        Me.GroupBox7.TabIndex = 84
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Portate attraverso grandi aperture"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.PnlAreaFacc2)
        Me.GroupBox8.Controls.Add(Me.TxtAreaA)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(238, 160)
        Me.GroupBox8.TabIndex = 66
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Aree delle aperture per facciata in senso orario o antiorario  a partire dalla più " & _
    "estesa"
        '
        'PnlAreaFacc2
        '
        Me.PnlAreaFacc2.Controls.Add(Me.Label27)
        Me.PnlAreaFacc2.Controls.Add(Me.TxtAreaD)
        Me.PnlAreaFacc2.Controls.Add(Me.Label28)
        Me.PnlAreaFacc2.Controls.Add(Me.Label29)
        Me.PnlAreaFacc2.Controls.Add(Me.TxtAreaB)
        Me.PnlAreaFacc2.Controls.Add(Me.Label30)
        Me.PnlAreaFacc2.Controls.Add(Me.Label38)
        Me.PnlAreaFacc2.Controls.Add(Me.Label39)
        Me.PnlAreaFacc2.Controls.Add(Me.TxtAreaC)
        Me.PnlAreaFacc2.Location = New System.Drawing.Point(17, 69)
        Me.PnlAreaFacc2.Name = "PnlAreaFacc2"
        Me.PnlAreaFacc2.Size = New System.Drawing.Size(208, 82)
        Me.PnlAreaFacc2.TabIndex = 13
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(150, 59)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(18, 13)
        Me.Label27.TabIndex = 12
        Me.Label27.Text = "m²"
        '
        'TxtAreaD
        '
        Me.TxtAreaD.Location = New System.Drawing.Point(94, 56)
        Me.TxtAreaD.Name = "TxtAreaD"
        Me.TxtAreaD.Size = New System.Drawing.Size(50, 20)
        Me.TxtAreaD.TabIndex = 11
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(31, 59)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(57, 13)
        Me.Label28.TabIndex = 10
        Me.Label28.Text = "Facciata d"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(31, 7)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(57, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Facciata b"
        '
        'TxtAreaB
        '
        Me.TxtAreaB.Location = New System.Drawing.Point(94, 4)
        Me.TxtAreaB.Name = "TxtAreaB"
        Me.TxtAreaB.Size = New System.Drawing.Size(50, 20)
        Me.TxtAreaB.TabIndex = 5
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(150, 33)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(18, 13)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "m²"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(150, 7)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(18, 13)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "m²"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(31, 33)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(57, 13)
        Me.Label39.TabIndex = 7
        Me.Label39.Text = "Facciata c"
        '
        'TxtAreaC
        '
        Me.TxtAreaC.Location = New System.Drawing.Point(94, 30)
        Me.TxtAreaC.Name = "TxtAreaC"
        Me.TxtAreaC.Size = New System.Drawing.Size(50, 20)
        Me.TxtAreaC.TabIndex = 8
        '
        'TxtAreaA
        '
        Me.TxtAreaA.Location = New System.Drawing.Point(111, 47)
        Me.TxtAreaA.Name = "TxtAreaA"
        Me.TxtAreaA.Size = New System.Drawing.Size(50, 20)
        Me.TxtAreaA.TabIndex = 2
        Me.TxtAreaA.Tag = "1"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(48, 50)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(57, 13)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "Facciata a"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(167, 50)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(18, 13)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "m²"
        '
        'GrdQvOpen
        '
        Me.GrdQvOpen.AllowUserToAddRows = False
        Me.GrdQvOpen.AllowUserToDeleteRows = False
        Me.GrdQvOpen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdQvOpen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdQvOpen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdQvOpen.DefaultCellStyle = DataGridViewCellStyle12
        Me.GrdQvOpen.Location = New System.Drawing.Point(6, 189)
        Me.GrdQvOpen.Name = "GrdQvOpen"
        Me.GrdQvOpen.ReadOnly = True
        Me.GrdQvOpen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdQvOpen.Size = New System.Drawing.Size(500, 118)
        Me.GrdQvOpen.TabIndex = 67
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "termiche"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "indotte dal vento"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "totali"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TxtH1)
        Me.GroupBox9.Controls.Add(Me.Label45)
        Me.GroupBox9.Controls.Add(Me.Label46)
        Me.GroupBox9.Controls.Add(Me.PnlAltFacc2)
        Me.GroupBox9.Location = New System.Drawing.Point(255, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(251, 160)
        Me.GroupBox9.TabIndex = 73
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Altezza delle aperture"
        '
        'TxtH1
        '
        Me.TxtH1.Location = New System.Drawing.Point(173, 33)
        Me.TxtH1.Name = "TxtH1"
        Me.TxtH1.Size = New System.Drawing.Size(50, 20)
        Me.TxtH1.TabIndex = 2
        Me.TxtH1.Tag = "1"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 36)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(164, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Altezza media aperture facciata 1"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(229, 36)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(15, 13)
        Me.Label46.TabIndex = 3
        Me.Label46.Text = "m"
        '
        'PnlAltFacc2
        '
        Me.PnlAltFacc2.Controls.Add(Me.Label47)
        Me.PnlAltFacc2.Controls.Add(Me.TxtH2)
        Me.PnlAltFacc2.Controls.Add(Me.Label48)
        Me.PnlAltFacc2.Controls.Add(Me.Label49)
        Me.PnlAltFacc2.Controls.Add(Me.TxtH12)
        Me.PnlAltFacc2.Controls.Add(Me.Label50)
        Me.PnlAltFacc2.Location = New System.Drawing.Point(3, 60)
        Me.PnlAltFacc2.Name = "PnlAltFacc2"
        Me.PnlAltFacc2.Size = New System.Drawing.Size(243, 94)
        Me.PnlAltFacc2.TabIndex = 11
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(164, 13)
        Me.Label47.TabIndex = 10
        Me.Label47.Text = "Altezza media aperture facciata 2"
        '
        'TxtH2
        '
        Me.TxtH2.Location = New System.Drawing.Point(170, 17)
        Me.TxtH2.Name = "TxtH2"
        Me.TxtH2.Size = New System.Drawing.Size(50, 20)
        Me.TxtH2.TabIndex = 5
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(4, 48)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(163, 39)
        Me.Label48.TabIndex = 7
        Me.Label48.Text = "Differenza di altezza media" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei cen" & _
    "troidi  delle aperture" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della facciata 1 e della facciata 2"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(225, 64)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(15, 13)
        Me.Label49.TabIndex = 9
        Me.Label49.Text = "m"
        '
        'TxtH12
        '
        Me.TxtH12.Location = New System.Drawing.Point(170, 61)
        Me.TxtH12.Name = "TxtH12"
        Me.TxtH12.Size = New System.Drawing.Size(50, 20)
        Me.TxtH12.TabIndex = 8
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(225, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(15, 13)
        Me.Label50.TabIndex = 6
        Me.Label50.Text = "m"
        '
        'PnlQvComb
        '
        Me.PnlQvComb.Controls.Add(Me.TxtQvComb)
        Me.PnlQvComb.Controls.Add(Me.Label51)
        Me.PnlQvComb.Controls.Add(Me.Label52)
        Me.PnlQvComb.Location = New System.Drawing.Point(12, 337)
        Me.PnlQvComb.Name = "PnlQvComb"
        Me.PnlQvComb.Size = New System.Drawing.Size(195, 35)
        Me.PnlQvComb.TabIndex = 83
        Me.PnlQvComb.Visible = False
        '
        'TxtQvComb
        '
        Me.TxtQvComb.Location = New System.Drawing.Point(107, 7)
        Me.TxtQvComb.Name = "TxtQvComb"
        Me.TxtQvComb.Size = New System.Drawing.Size(50, 20)
        Me.TxtQvComb.TabIndex = 8
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(37, 4)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(67, 26)
        Me.Label51.TabIndex = 6
        Me.Label51.Text = "Flusso per" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "combustione"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(163, 11)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 13)
        Me.Label52.TabIndex = 7
        Me.Label52.Text = "m³/h"
        '
        'GrpQveProg
        '
        Me.GrpQveProg.Controls.Add(Me.txtQveSup)
        Me.GrpQveProg.Controls.Add(Me.Label35)
        Me.GrpQveProg.Controls.Add(Me.Label23)
        Me.GrpQveProg.Controls.Add(Me.txtQveExt)
        Me.GrpQveProg.Controls.Add(Me.Label37)
        Me.GrpQveProg.Controls.Add(Me.Label36)
        Me.GrpQveProg.Location = New System.Drawing.Point(378, 270)
        Me.GrpQveProg.Name = "GrpQveProg"
        Me.GrpQveProg.Size = New System.Drawing.Size(249, 74)
        Me.GrpQveProg.TabIndex = 82
        Me.GrpQveProg.TabStop = False
        Me.GrpQveProg.Text = "Portate di progetto"
        '
        'FrmVent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1336, 926)
        Me.ControlBox = False
        Me.Controls.Add(Me.GrpQveProg)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.LblNnat)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.LblDestUso)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblN50)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboVent)
        Me.Controls.Add(Me.GrpEsp)
        Me.Controls.Add(Me.LblArea)
        Me.Controls.Add(Me.grpResMono)
        Me.Controls.Add(Me.LblVol)
        Me.Controls.Add(Me.grpScherm)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grpPerm)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TabCalc)
        Me.Name = "FrmVent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ventilazione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdSubZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSubZ.ResumeLayout(False)
        Me.grpPerm.ResumeLayout(False)
        Me.grpPerm.PerformLayout()
        Me.grpScherm.ResumeLayout(False)
        Me.grpScherm.PerformLayout()
        Me.grpResMono.ResumeLayout(False)
        Me.grpResMono.PerformLayout()
        Me.GrpEsp.ResumeLayout(False)
        Me.GrpEsp.PerformLayout()
        Me.pnlMecc.ResumeLayout(False)
        Me.pnlMecc.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grpFreeCool.ResumeLayout(False)
        Me.grpFreeCool.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.GrdQv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCalc.ResumeLayout(False)
        Me.TabFabb.ResumeLayout(False)
        Me.TabFabb.PerformLayout()
        Me.TabCarico.ResumeLayout(False)
        Me.TabCarico.PerformLayout()
        Me.PnlCalc.ResumeLayout(False)
        Me.PnlHg.ResumeLayout(False)
        Me.PnlHg.PerformLayout()
        Me.GrpQvtransf.ResumeLayout(False)
        CType(Me.GrdQvTransf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.PnlAreaFacc2.ResumeLayout(False)
        Me.PnlAreaFacc2.PerformLayout()
        CType(Me.GrdQvOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.PnlAltFacc2.ResumeLayout(False)
        Me.PnlAltFacc2.PerformLayout()
        Me.PnlQvComb.ResumeLayout(False)
        Me.PnlQvComb.PerformLayout()
        Me.GrpQveProg.ResumeLayout(False)
        Me.GrpQveProg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
