<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmImpRaffrDistrW
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnAggAuxW = New System.Windows.Forms.Button()
        Me.grdAuxW = New System.Windows.Forms.DataGridView()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblEtaDtotW = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.grdQdW = New System.Windows.Forms.DataGridView()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpDistrW = New System.Windows.Forms.GroupBox()
        Me.lblEtaDw = New System.Windows.Forms.Label()
        Me.lblDistrW = New System.Windows.Forms.Label()
        Me.pnlCircW = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cboCircW = New System.Windows.Forms.ComboBox()
        Me.grpCalc = New System.Windows.Forms.GroupBox()
        Me.grdThetaWdistr = New System.Windows.Forms.DataGridView()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpTubiW = New System.Windows.Forms.GroupBox()
        Me.btnAggTuboW = New System.Windows.Forms.Button()
        Me.grdTubiW = New System.Windows.Forms.DataGridView()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.grpSempl = New System.Windows.Forms.GroupBox()
        Me.cboPiani = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboTipoImp = New System.Windows.Forms.ComboBox()
        Me.pnlTipoCalcDistr = New System.Windows.Forms.Panel()
        Me.rbtCalcSempl = New System.Windows.Forms.RadioButton()
        Me.rbtCalcCompl = New System.Windows.Forms.RadioButton()
        Me.pnlDistrComW = New System.Windows.Forms.Panel()
        Me.btnElimCircW = New System.Windows.Forms.Button()
        Me.btnModCircW = New System.Windows.Forms.Button()
        Me.btnAggCircW = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox4.SuspendLayout()
        CType(Me.grdAuxW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdQdW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDistrW.SuspendLayout()
        Me.pnlCircW.SuspendLayout()
        Me.grpCalc.SuspendLayout()
        CType(Me.grdThetaWdistr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTubiW.SuspendLayout()
        CType(Me.grdTubiW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSempl.SuspendLayout()
        Me.pnlTipoCalcDistr.SuspendLayout()
        Me.pnlDistrComW.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.btnAggAuxW)
        Me.GroupBox4.Controls.Add(Me.grdAuxW)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(636, 71)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(628, 239)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ausiliari della distribuzione"
        '
        'btnAggAuxW
        '
        Me.btnAggAuxW.Location = New System.Drawing.Point(6, 17)
        Me.btnAggAuxW.Name = "btnAggAuxW"
        Me.btnAggAuxW.Size = New System.Drawing.Size(40, 46)
        Me.btnAggAuxW.TabIndex = 18
        Me.btnAggAuxW.Text = "+"
        Me.btnAggAuxW.UseVisualStyleBackColor = True
        '
        'grdAuxW
        '
        Me.grdAuxW.AllowUserToAddRows = False
        Me.grdAuxW.AllowUserToDeleteRows = False
        Me.grdAuxW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdAuxW.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdAuxW.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAuxW.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.grdAuxW.ColumnHeadersHeight = 47
        Me.grdAuxW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdAuxW.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column32, Me.Column33, Me.Column34, Me.Column35, Me.Column4, Me.Column5, Me.Column6})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAuxW.DefaultCellStyle = DataGridViewCellStyle17
        Me.grdAuxW.Location = New System.Drawing.Point(6, 17)
        Me.grdAuxW.Name = "grdAuxW"
        Me.grdAuxW.ReadOnly = True
        Me.grdAuxW.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdAuxW.Size = New System.Drawing.Size(618, 216)
        Me.grdAuxW.TabIndex = 0
        '
        'Column32
        '
        Me.Column32.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column32.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column32.HeaderText = "Descrizione"
        Me.Column32.MinimumWidth = 100
        Me.Column32.Name = "Column32"
        Me.Column32.ReadOnly = True
        '
        'Column33
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column33.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column33.HeaderText = "Potenza idraulica [W]"
        Me.Column33.Name = "Column33"
        Me.Column33.ReadOnly = True
        Me.Column33.Width = 60
        '
        'Column34
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column34.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column34.HeaderText = "Rendimento"
        Me.Column34.Name = "Column34"
        Me.Column34.ReadOnly = True
        Me.Column34.Width = 60
        '
        'Column35
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column35.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column35.HeaderText = "Potenza elettrica [W]"
        Me.Column35.Name = "Column35"
        Me.Column35.ReadOnly = True
        Me.Column35.Width = 60
        '
        'Column4
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.NullValue = "Modifica"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 80
        '
        'Column5
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.NullValue = "Duplica"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 80
        '
        'Column6
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = "Elimina"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 80
        '
        'lblEtaDtotW
        '
        Me.lblEtaDtotW.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaDtotW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaDtotW.Location = New System.Drawing.Point(238, 28)
        Me.lblEtaDtotW.Name = "lblEtaDtotW"
        Me.lblEtaDtotW.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaDtotW.TabIndex = 7
        Me.lblEtaDtotW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(13, 32)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(219, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Rendimento di distribuzione (circuito idronico)"
        '
        'grdQdW
        '
        Me.grdQdW.AllowUserToAddRows = False
        Me.grdQdW.AllowUserToDeleteRows = False
        Me.grdQdW.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQdW.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQdW.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdQdW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQdW.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column11, Me.Column12, Me.Column29, Me.Column30, Me.Column31, Me.Column14, Me.Column13})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQdW.DefaultCellStyle = DataGridViewCellStyle7
        Me.grdQdW.Location = New System.Drawing.Point(636, 316)
        Me.grdQdW.Name = "grdQdW"
        Me.grdQdW.ReadOnly = True
        Me.grdQdW.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQdW.Size = New System.Drawing.Size(534, 329)
        Me.grdQdW.TabIndex = 4
        '
        'Column11
        '
        Me.Column11.HeaderText = "Qd,out [kWh]"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 60
        '
        'Column12
        '
        Me.Column12.HeaderText = "Qldu [kWh]"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 60
        '
        'Column29
        '
        Me.Column29.HeaderText = "Qldc [kWh]"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        Me.Column29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column29.Width = 60
        '
        'Column30
        '
        Me.Column30.HeaderText = "Qldp [kWh]"
        Me.Column30.Name = "Column30"
        Me.Column30.ReadOnly = True
        Me.Column30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column30.Width = 60
        '
        'Column31
        '
        Me.Column31.HeaderText = "Qldg [kWh]"
        Me.Column31.Name = "Column31"
        Me.Column31.ReadOnly = True
        Me.Column31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column31.Width = 60
        '
        'Column14
        '
        Me.Column14.HeaderText = "Qld [kWh]"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 60
        '
        'Column13
        '
        Me.Column13.HeaderText = "Qaux,d [kWh]"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 60
        '
        'grpDistrW
        '
        Me.grpDistrW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDistrW.Controls.Add(Me.lblEtaDw)
        Me.grpDistrW.Controls.Add(Me.lblDistrW)
        Me.grpDistrW.Controls.Add(Me.pnlCircW)
        Me.grpDistrW.Controls.Add(Me.grpSempl)
        Me.grpDistrW.Controls.Add(Me.pnlTipoCalcDistr)
        Me.grpDistrW.Controls.Add(Me.pnlDistrComW)
        Me.grpDistrW.Controls.Add(Me.grpCalc)
        Me.grpDistrW.Location = New System.Drawing.Point(3, 3)
        Me.grpDistrW.Name = "grpDistrW"
        Me.TableLayoutPanel1.SetRowSpan(Me.grpDistrW, 3)
        Me.grpDistrW.Size = New System.Drawing.Size(627, 642)
        Me.grpDistrW.TabIndex = 11
        Me.grpDistrW.TabStop = False
        '
        'lblEtaDw
        '
        Me.lblEtaDw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtaDw.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaDw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaDw.Location = New System.Drawing.Point(559, 28)
        Me.lblEtaDw.Name = "lblEtaDw"
        Me.lblEtaDw.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaDw.TabIndex = 13
        '
        'lblDistrW
        '
        Me.lblDistrW.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDistrW.Location = New System.Drawing.Point(353, 28)
        Me.lblDistrW.Name = "lblDistrW"
        Me.lblDistrW.Size = New System.Drawing.Size(200, 20)
        Me.lblDistrW.TabIndex = 12
        Me.lblDistrW.Text = "Rendimento distribuzione"
        Me.lblDistrW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlCircW
        '
        Me.pnlCircW.Controls.Add(Me.Label44)
        Me.pnlCircW.Controls.Add(Me.cboCircW)
        Me.pnlCircW.Location = New System.Drawing.Point(8, 58)
        Me.pnlCircW.Name = "pnlCircW"
        Me.pnlCircW.Size = New System.Drawing.Size(482, 39)
        Me.pnlCircW.TabIndex = 3
        Me.pnlCircW.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 13)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(106, 13)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "Selezionare il circuito"
        '
        'cboCircW
        '
        Me.cboCircW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCircW.FormattingEnabled = True
        Me.cboCircW.Location = New System.Drawing.Point(111, 10)
        Me.cboCircW.Name = "cboCircW"
        Me.cboCircW.Size = New System.Drawing.Size(353, 21)
        Me.cboCircW.TabIndex = 0
        '
        'grpCalc
        '
        Me.grpCalc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCalc.Controls.Add(Me.grdThetaWdistr)
        Me.grpCalc.Controls.Add(Me.grpTubiW)
        Me.grpCalc.ForeColor = System.Drawing.Color.Black
        Me.grpCalc.Location = New System.Drawing.Point(9, 100)
        Me.grpCalc.Name = "grpCalc"
        Me.grpCalc.Size = New System.Drawing.Size(612, 534)
        Me.grpCalc.TabIndex = 10
        Me.grpCalc.TabStop = False
        Me.grpCalc.Text = "Circuito"
        Me.grpCalc.Visible = False
        '
        'grdThetaWdistr
        '
        Me.grdThetaWdistr.AllowUserToAddRows = False
        Me.grdThetaWdistr.AllowUserToDeleteRows = False
        Me.grdThetaWdistr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdThetaWdistr.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdThetaWdistr.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaWdistr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdThetaWdistr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaWdistr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column15})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaWdistr.DefaultCellStyle = DataGridViewCellStyle9
        Me.grdThetaWdistr.Location = New System.Drawing.Point(24, 213)
        Me.grdThetaWdistr.Name = "grdThetaWdistr"
        Me.grdThetaWdistr.ReadOnly = True
        Me.grdThetaWdistr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaWdistr.Size = New System.Drawing.Size(204, 313)
        Me.grdThetaWdistr.TabIndex = 4
        '
        'Column15
        '
        Me.Column15.HeaderText = "Temperatura media nel circuito [°C]"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'grpTubiW
        '
        Me.grpTubiW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTubiW.Controls.Add(Me.btnAggTuboW)
        Me.grpTubiW.Controls.Add(Me.grdTubiW)
        Me.grpTubiW.ForeColor = System.Drawing.Color.Black
        Me.grpTubiW.Location = New System.Drawing.Point(11, 15)
        Me.grpTubiW.Name = "grpTubiW"
        Me.grpTubiW.Size = New System.Drawing.Size(595, 191)
        Me.grpTubiW.TabIndex = 5
        Me.grpTubiW.TabStop = False
        Me.grpTubiW.Text = "Tubazioni"
        '
        'btnAggTuboW
        '
        Me.btnAggTuboW.Location = New System.Drawing.Point(13, 22)
        Me.btnAggTuboW.Name = "btnAggTuboW"
        Me.btnAggTuboW.Size = New System.Drawing.Size(40, 40)
        Me.btnAggTuboW.TabIndex = 15
        Me.btnAggTuboW.Text = "+"
        Me.btnAggTuboW.UseVisualStyleBackColor = True
        '
        'grdTubiW
        '
        Me.grdTubiW.AllowUserToAddRows = False
        Me.grdTubiW.AllowUserToDeleteRows = False
        Me.grdTubiW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTubiW.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdTubiW.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdTubiW.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTubiW.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdTubiW.ColumnHeadersHeight = 40
        Me.grdTubiW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdTubiW.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column39, Me.Column16, Me.Column17, Me.Column18, Me.Column38, Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTubiW.DefaultCellStyle = DataGridViewCellStyle10
        Me.grdTubiW.Location = New System.Drawing.Point(13, 22)
        Me.grdTubiW.Name = "grdTubiW"
        Me.grdTubiW.ReadOnly = True
        Me.grdTubiW.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdTubiW.Size = New System.Drawing.Size(576, 163)
        Me.grdTubiW.TabIndex = 14
        '
        'Column39
        '
        Me.Column39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column39.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column39.HeaderText = "Descrizione"
        Me.Column39.MinimumWidth = 100
        Me.Column39.Name = "Column39"
        Me.Column39.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.HeaderText = "Psi [W/mK]"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 50
        '
        'Column17
        '
        Me.Column17.HeaderText = "L [m]"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 50
        '
        'Column18
        '
        Me.Column18.HeaderText = "Leq [m]"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 50
        '
        'Column38
        '
        Me.Column38.HeaderText = "q_ve [m³/h]"
        Me.Column38.Name = "Column38"
        Me.Column38.ReadOnly = True
        Me.Column38.Visible = False
        Me.Column38.Width = 50
        '
        'Column1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = "Modifica"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = "Duplica"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'Column3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = "Elimina"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 80
        '
        'grpSempl
        '
        Me.grpSempl.Controls.Add(Me.cboPiani)
        Me.grpSempl.Controls.Add(Me.Label2)
        Me.grpSempl.Controls.Add(Me.Label22)
        Me.grpSempl.Controls.Add(Me.cboTipoImp)
        Me.grpSempl.ForeColor = System.Drawing.Color.Black
        Me.grpSempl.Location = New System.Drawing.Point(11, 105)
        Me.grpSempl.Name = "grpSempl"
        Me.grpSempl.Size = New System.Drawing.Size(481, 180)
        Me.grpSempl.TabIndex = 9
        Me.grpSempl.TabStop = False
        Me.grpSempl.Text = "Tipo di rete di distribuzione"
        Me.grpSempl.Visible = False
        '
        'cboPiani
        '
        Me.cboPiani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPiani.FormattingEnabled = True
        Me.cboPiani.Items.AddRange(New Object() {"1 piano", "2 piani", "3 piani", "4 piani", "5 piani", "Più di 5 piani"})
        Me.cboPiani.Location = New System.Drawing.Point(132, 82)
        Me.cboPiani.Name = "cboPiani"
        Me.cboPiani.Size = New System.Drawing.Size(84, 21)
        Me.cboPiani.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(291, 26)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Reti interne a temperatura compresa tra 10°C e 15°C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "isolate per ev" & _
    "itare la condensazione e con barriera di vapore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(29, 85)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Altezza dell'edificio"
        '
        'cboTipoImp
        '
        Me.cboTipoImp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoImp.FormattingEnabled = True
        Me.cboTipoImp.Items.AddRange(New Object() {"Rete ad anello nel piano terreno e montanti verticali", "Rete a distribuzione orizzontale di piano"})
        Me.cboTipoImp.Location = New System.Drawing.Point(16, 36)
        Me.cboTipoImp.Name = "cboTipoImp"
        Me.cboTipoImp.Size = New System.Drawing.Size(448, 21)
        Me.cboTipoImp.TabIndex = 9
        '
        'pnlTipoCalcDistr
        '
        Me.pnlTipoCalcDistr.Controls.Add(Me.rbtCalcSempl)
        Me.pnlTipoCalcDistr.Controls.Add(Me.rbtCalcCompl)
        Me.pnlTipoCalcDistr.Location = New System.Drawing.Point(9, 11)
        Me.pnlTipoCalcDistr.Name = "pnlTipoCalcDistr"
        Me.pnlTipoCalcDistr.Size = New System.Drawing.Size(264, 46)
        Me.pnlTipoCalcDistr.TabIndex = 15
        Me.pnlTipoCalcDistr.Visible = False
        '
        'rbtCalcSempl
        '
        Me.rbtCalcSempl.AutoSize = True
        Me.rbtCalcSempl.Location = New System.Drawing.Point(160, 8)
        Me.rbtCalcSempl.Name = "rbtCalcSempl"
        Me.rbtCalcSempl.Size = New System.Drawing.Size(79, 30)
        Me.rbtCalcSempl.TabIndex = 5
        Me.rbtCalcSempl.Tag = "1"
        Me.rbtCalcSempl.Text = "Rendimenti" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "precalcolati"
        Me.rbtCalcSempl.UseVisualStyleBackColor = True
        '
        'rbtCalcCompl
        '
        Me.rbtCalcCompl.AutoSize = True
        Me.rbtCalcCompl.Location = New System.Drawing.Point(8, 7)
        Me.rbtCalcCompl.Name = "rbtCalcCompl"
        Me.rbtCalcCompl.Size = New System.Drawing.Size(120, 30)
        Me.rbtCalcCompl.TabIndex = 4
        Me.rbtCalcCompl.Tag = "0"
        Me.rbtCalcCompl.Text = "Calcolo delle perdite" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di distribuzione"
        Me.rbtCalcCompl.UseVisualStyleBackColor = True
        '
        'pnlDistrComW
        '
        Me.pnlDistrComW.Controls.Add(Me.btnElimCircW)
        Me.pnlDistrComW.Controls.Add(Me.btnModCircW)
        Me.pnlDistrComW.Controls.Add(Me.btnAggCircW)
        Me.pnlDistrComW.Location = New System.Drawing.Point(9, 11)
        Me.pnlDistrComW.Name = "pnlDistrComW"
        Me.pnlDistrComW.Size = New System.Drawing.Size(265, 46)
        Me.pnlDistrComW.TabIndex = 14
        Me.pnlDistrComW.Visible = False
        '
        'btnElimCircW
        '
        Me.btnElimCircW.Location = New System.Drawing.Point(180, 3)
        Me.btnElimCircW.Name = "btnElimCircW"
        Me.btnElimCircW.Size = New System.Drawing.Size(80, 40)
        Me.btnElimCircW.TabIndex = 20
        Me.btnElimCircW.Text = "Elimina circuito"
        Me.btnElimCircW.UseVisualStyleBackColor = True
        '
        'btnModCircW
        '
        Me.btnModCircW.Location = New System.Drawing.Point(91, 3)
        Me.btnModCircW.Name = "btnModCircW"
        Me.btnModCircW.Size = New System.Drawing.Size(80, 40)
        Me.btnModCircW.TabIndex = 19
        Me.btnModCircW.Text = "Modifica circuito"
        Me.btnModCircW.UseVisualStyleBackColor = True
        '
        'btnAggCircW
        '
        Me.btnAggCircW.Location = New System.Drawing.Point(2, 3)
        Me.btnAggCircW.Name = "btnAggCircW"
        Me.btnAggCircW.Size = New System.Drawing.Size(80, 40)
        Me.btnAggCircW.TabIndex = 18
        Me.btnAggCircW.Tag = "0"
        Me.btnAggCircW.Text = "Aggiungi circuito"
        Me.btnAggCircW.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grdQdW, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grpDistrW, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1267, 648)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.lblEtaDtotW)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Location = New System.Drawing.Point(636, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(628, 62)
        Me.Panel1.TabIndex = 12
        '
        'FrmImpRaffrDistrW
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1275, 653)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FrmImpRaffrDistrW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di raffrescamento - Distribuzione ad acqua"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.grdAuxW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdQdW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDistrW.ResumeLayout(False)
        Me.pnlCircW.ResumeLayout(False)
        Me.pnlCircW.PerformLayout()
        Me.grpCalc.ResumeLayout(False)
        CType(Me.grdThetaWdistr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTubiW.ResumeLayout(False)
        CType(Me.grdTubiW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSempl.ResumeLayout(False)
        Me.grpSempl.PerformLayout()
        Me.pnlTipoCalcDistr.ResumeLayout(False)
        Me.pnlTipoCalcDistr.PerformLayout()
        Me.pnlDistrComW.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdQdW As System.Windows.Forms.DataGridView
    Friend WithEvents lblEtaDtotW As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents cboCircW As System.Windows.Forms.ComboBox
    Friend WithEvents grdThetaWdistr As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCircW As System.Windows.Forms.Panel
    Friend WithEvents grpTubiW As System.Windows.Forms.GroupBox
    Friend WithEvents grpSempl As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboTipoImp As System.Windows.Forms.ComboBox
    Friend WithEvents grpCalc As System.Windows.Forms.GroupBox
    Friend WithEvents grdTubiW As System.Windows.Forms.DataGridView
    Friend WithEvents btnAggTuboW As System.Windows.Forms.Button
    Friend WithEvents grpDistrW As System.Windows.Forms.GroupBox
    Friend WithEvents cboPiani As System.Windows.Forms.ComboBox
    Friend WithEvents lblEtaDw As System.Windows.Forms.Label
    Friend WithEvents lblDistrW As System.Windows.Forms.Label
    Friend WithEvents pnlDistrComW As System.Windows.Forms.Panel
    Friend WithEvents btnElimCircW As System.Windows.Forms.Button
    Friend WithEvents btnModCircW As System.Windows.Forms.Button
    Friend WithEvents btnAggCircW As System.Windows.Forms.Button
    Friend WithEvents btnAggAuxW As System.Windows.Forms.Button
    Friend WithEvents grdAuxW As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlTipoCalcDistr As System.Windows.Forms.Panel
    Friend WithEvents rbtCalcSempl As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCalcCompl As System.Windows.Forms.RadioButton
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Column32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewButtonColumn
End Class
