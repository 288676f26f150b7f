<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpRaffrDistrW
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnDuplAuxW = New System.Windows.Forms.Button()
        Me.btnModAuxW = New System.Windows.Forms.Button()
        Me.btnElimAuxW = New System.Windows.Forms.Button()
        Me.btnAggAuxW = New System.Windows.Forms.Button()
        Me.grdAuxW = New System.Windows.Forms.DataGridView()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.pnlTipoCalcDistr = New System.Windows.Forms.Panel()
        Me.rbtCalcSempl = New System.Windows.Forms.RadioButton()
        Me.rbtCalcCompl = New System.Windows.Forms.RadioButton()
        Me.lblEtaDw = New System.Windows.Forms.Label()
        Me.lblDistrW = New System.Windows.Forms.Label()
        Me.pnlCircW = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cboCircW = New System.Windows.Forms.ComboBox()
        Me.pnlDistrComW = New System.Windows.Forms.Panel()
        Me.btnElimCircW = New System.Windows.Forms.Button()
        Me.btnModCircW = New System.Windows.Forms.Button()
        Me.btnAggCircW = New System.Windows.Forms.Button()
        Me.grpSempl = New System.Windows.Forms.GroupBox()
        Me.cboPiani = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboTipoImp = New System.Windows.Forms.ComboBox()
        Me.grpCalc = New System.Windows.Forms.GroupBox()
        Me.grdThetaWdistr = New System.Windows.Forms.DataGridView()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpTubiW = New System.Windows.Forms.GroupBox()
        Me.btnDuplTuboW = New System.Windows.Forms.Button()
        Me.btnModTuboW = New System.Windows.Forms.Button()
        Me.btnElimTuboW = New System.Windows.Forms.Button()
        Me.btnAggTuboW = New System.Windows.Forms.Button()
        Me.grdTubiW = New System.Windows.Forms.DataGridView()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4.SuspendLayout()
        CType(Me.grdAuxW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdQdW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDistrW.SuspendLayout()
        Me.pnlTipoCalcDistr.SuspendLayout()
        Me.pnlCircW.SuspendLayout()
        Me.pnlDistrComW.SuspendLayout()
        Me.grpSempl.SuspendLayout()
        Me.grpCalc.SuspendLayout()
        CType(Me.grdThetaWdistr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTubiW.SuspendLayout()
        CType(Me.grdTubiW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnDuplAuxW)
        Me.GroupBox4.Controls.Add(Me.btnModAuxW)
        Me.GroupBox4.Controls.Add(Me.btnElimAuxW)
        Me.GroupBox4.Controls.Add(Me.btnAggAuxW)
        Me.GroupBox4.Controls.Add(Me.grdAuxW)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(520, 73)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(534, 239)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ausiliari della distribuzione"
        '
        'btnDuplAuxW
        '
        Me.btnDuplAuxW.Enabled = False
        Me.btnDuplAuxW.Location = New System.Drawing.Point(446, 117)
        Me.btnDuplAuxW.Name = "btnDuplAuxW"
        Me.btnDuplAuxW.Size = New System.Drawing.Size(80, 40)
        Me.btnDuplAuxW.TabIndex = 21
        Me.btnDuplAuxW.Text = "Duplica"
        Me.btnDuplAuxW.UseVisualStyleBackColor = True
        '
        'btnModAuxW
        '
        Me.btnModAuxW.Enabled = False
        Me.btnModAuxW.Location = New System.Drawing.Point(446, 71)
        Me.btnModAuxW.Name = "btnModAuxW"
        Me.btnModAuxW.Size = New System.Drawing.Size(80, 40)
        Me.btnModAuxW.TabIndex = 20
        Me.btnModAuxW.Text = "Modifica"
        Me.btnModAuxW.UseVisualStyleBackColor = True
        '
        'btnElimAuxW
        '
        Me.btnElimAuxW.Enabled = False
        Me.btnElimAuxW.Location = New System.Drawing.Point(446, 163)
        Me.btnElimAuxW.Name = "btnElimAuxW"
        Me.btnElimAuxW.Size = New System.Drawing.Size(80, 40)
        Me.btnElimAuxW.TabIndex = 19
        Me.btnElimAuxW.Text = "Elimina"
        Me.btnElimAuxW.UseVisualStyleBackColor = True
        '
        'btnAggAuxW
        '
        Me.btnAggAuxW.Location = New System.Drawing.Point(446, 25)
        Me.btnAggAuxW.Name = "btnAggAuxW"
        Me.btnAggAuxW.Size = New System.Drawing.Size(80, 40)
        Me.btnAggAuxW.TabIndex = 18
        Me.btnAggAuxW.Text = "Aggiungi"
        Me.btnAggAuxW.UseVisualStyleBackColor = True
        '
        'grdAuxW
        '
        Me.grdAuxW.AllowUserToAddRows = False
        Me.grdAuxW.AllowUserToDeleteRows = False
        Me.grdAuxW.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdAuxW.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAuxW.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdAuxW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAuxW.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column32, Me.Column33, Me.Column34, Me.Column35})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAuxW.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdAuxW.Location = New System.Drawing.Point(21, 25)
        Me.grdAuxW.Name = "grdAuxW"
        Me.grdAuxW.ReadOnly = True
        Me.grdAuxW.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdAuxW.Size = New System.Drawing.Size(418, 200)
        Me.grdAuxW.TabIndex = 0
        '
        'Column32
        '
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column32.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column32.HeaderText = "Descrizione"
        Me.Column32.Name = "Column32"
        Me.Column32.ReadOnly = True
        Me.Column32.Width = 150
        '
        'Column33
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column33.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column33.HeaderText = "Potenza idraulica [W]"
        Me.Column33.Name = "Column33"
        Me.Column33.ReadOnly = True
        Me.Column33.Width = 60
        '
        'Column34
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column34.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column34.HeaderText = "Rendimento"
        Me.Column34.Name = "Column34"
        Me.Column34.ReadOnly = True
        Me.Column34.Width = 60
        '
        'Column35
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column35.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column35.HeaderText = "Potenza elettrica [W]"
        Me.Column35.Name = "Column35"
        Me.Column35.ReadOnly = True
        Me.Column35.Width = 60
        '
        'lblEtaDtotW
        '
        Me.lblEtaDtotW.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaDtotW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaDtotW.Location = New System.Drawing.Point(883, 40)
        Me.lblEtaDtotW.Name = "lblEtaDtotW"
        Me.lblEtaDtotW.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaDtotW.TabIndex = 7
        Me.lblEtaDtotW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(658, 44)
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQdW.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdQdW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQdW.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column11, Me.Column12, Me.Column29, Me.Column30, Me.Column31, Me.Column14, Me.Column13})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQdW.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdQdW.Location = New System.Drawing.Point(520, 325)
        Me.grdQdW.Name = "grdQdW"
        Me.grdQdW.ReadOnly = True
        Me.grdQdW.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQdW.Size = New System.Drawing.Size(534, 338)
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
        Me.grpDistrW.Controls.Add(Me.pnlTipoCalcDistr)
        Me.grpDistrW.Controls.Add(Me.lblEtaDw)
        Me.grpDistrW.Controls.Add(Me.lblDistrW)
        Me.grpDistrW.Controls.Add(Me.pnlCircW)
        Me.grpDistrW.Controls.Add(Me.pnlDistrComW)
        Me.grpDistrW.Controls.Add(Me.grpCalc)
        Me.grpDistrW.Controls.Add(Me.grpSempl)
        Me.grpDistrW.Location = New System.Drawing.Point(10, 10)
        Me.grpDistrW.Name = "grpDistrW"
        Me.grpDistrW.Size = New System.Drawing.Size(500, 692)
        Me.grpDistrW.TabIndex = 11
        Me.grpDistrW.TabStop = False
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
        'lblEtaDw
        '
        Me.lblEtaDw.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaDw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaDw.Location = New System.Drawing.Point(422, 34)
        Me.lblEtaDw.Name = "lblEtaDw"
        Me.lblEtaDw.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaDw.TabIndex = 13
        '
        'lblDistrW
        '
        Me.lblDistrW.AutoSize = True
        Me.lblDistrW.Location = New System.Drawing.Point(299, 16)
        Me.lblDistrW.Name = "lblDistrW"
        Me.lblDistrW.Size = New System.Drawing.Size(125, 13)
        Me.lblDistrW.TabIndex = 12
        Me.lblDistrW.Text = "Rendimento distribuzione"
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
        Me.Label2.Text = "Reti interne a temperatura compresa tra 10°C e 15°C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "isolate per evitare la cond" &
    "ensazione e con barriera di vapore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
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
        'grpCalc
        '
        Me.grpCalc.Controls.Add(Me.grdThetaWdistr)
        Me.grpCalc.Controls.Add(Me.grpTubiW)
        Me.grpCalc.ForeColor = System.Drawing.Color.Black
        Me.grpCalc.Location = New System.Drawing.Point(9, 100)
        Me.grpCalc.Name = "grpCalc"
        Me.grpCalc.Size = New System.Drawing.Size(485, 582)
        Me.grpCalc.TabIndex = 10
        Me.grpCalc.TabStop = False
        Me.grpCalc.Text = "Circuito"
        Me.grpCalc.Visible = False
        '
        'grdThetaWdistr
        '
        Me.grdThetaWdistr.AllowUserToAddRows = False
        Me.grdThetaWdistr.AllowUserToDeleteRows = False
        Me.grdThetaWdistr.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdThetaWdistr.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaWdistr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdThetaWdistr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaWdistr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column15})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaWdistr.DefaultCellStyle = DataGridViewCellStyle10
        Me.grdThetaWdistr.Location = New System.Drawing.Point(26, 259)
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
        Me.grpTubiW.Controls.Add(Me.btnDuplTuboW)
        Me.grpTubiW.Controls.Add(Me.btnModTuboW)
        Me.grpTubiW.Controls.Add(Me.btnElimTuboW)
        Me.grpTubiW.Controls.Add(Me.btnAggTuboW)
        Me.grpTubiW.Controls.Add(Me.grdTubiW)
        Me.grpTubiW.ForeColor = System.Drawing.Color.Black
        Me.grpTubiW.Location = New System.Drawing.Point(11, 26)
        Me.grpTubiW.Name = "grpTubiW"
        Me.grpTubiW.Size = New System.Drawing.Size(464, 212)
        Me.grpTubiW.TabIndex = 5
        Me.grpTubiW.TabStop = False
        Me.grpTubiW.Text = "Tubazioni"
        '
        'btnDuplTuboW
        '
        Me.btnDuplTuboW.Location = New System.Drawing.Point(378, 112)
        Me.btnDuplTuboW.Name = "btnDuplTuboW"
        Me.btnDuplTuboW.Size = New System.Drawing.Size(80, 40)
        Me.btnDuplTuboW.TabIndex = 18
        Me.btnDuplTuboW.Text = "Duplica"
        Me.btnDuplTuboW.UseVisualStyleBackColor = True
        '
        'btnModTuboW
        '
        Me.btnModTuboW.Location = New System.Drawing.Point(378, 67)
        Me.btnModTuboW.Name = "btnModTuboW"
        Me.btnModTuboW.Size = New System.Drawing.Size(80, 40)
        Me.btnModTuboW.TabIndex = 17
        Me.btnModTuboW.Text = "Modifica"
        Me.btnModTuboW.UseVisualStyleBackColor = True
        '
        'btnElimTuboW
        '
        Me.btnElimTuboW.Enabled = False
        Me.btnElimTuboW.Location = New System.Drawing.Point(378, 157)
        Me.btnElimTuboW.Name = "btnElimTuboW"
        Me.btnElimTuboW.Size = New System.Drawing.Size(80, 40)
        Me.btnElimTuboW.TabIndex = 16
        Me.btnElimTuboW.Text = "Elimina"
        Me.btnElimTuboW.UseVisualStyleBackColor = True
        '
        'btnAggTuboW
        '
        Me.btnAggTuboW.Location = New System.Drawing.Point(378, 22)
        Me.btnAggTuboW.Name = "btnAggTuboW"
        Me.btnAggTuboW.Size = New System.Drawing.Size(80, 40)
        Me.btnAggTuboW.TabIndex = 15
        Me.btnAggTuboW.Text = "Aggiungi"
        Me.btnAggTuboW.UseVisualStyleBackColor = True
        '
        'grdTubiW
        '
        Me.grdTubiW.AllowUserToAddRows = False
        Me.grdTubiW.AllowUserToDeleteRows = False
        Me.grdTubiW.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdTubiW.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdTubiW.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTubiW.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdTubiW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTubiW.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column39, Me.Column16, Me.Column17, Me.Column18, Me.Column38})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTubiW.DefaultCellStyle = DataGridViewCellStyle12
        Me.grdTubiW.Location = New System.Drawing.Point(13, 22)
        Me.grdTubiW.Name = "grdTubiW"
        Me.grdTubiW.ReadOnly = True
        Me.grdTubiW.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdTubiW.Size = New System.Drawing.Size(362, 175)
        Me.grdTubiW.TabIndex = 14
        '
        'Column39
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column39.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column39.HeaderText = "Descrizione"
        Me.Column39.Name = "Column39"
        Me.Column39.ReadOnly = True
        Me.Column39.Width = 150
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
        'frmImpRaffrDistrW
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1165, 858)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lblEtaDtotW)
        Me.Controls.Add(Me.grpDistrW)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.grdQdW)
        Me.Name = "frmImpRaffrDistrW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di raffrescamento - Distribuzione ad acqua"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.grdAuxW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdQdW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDistrW.ResumeLayout(False)
        Me.grpDistrW.PerformLayout()
        Me.pnlTipoCalcDistr.ResumeLayout(False)
        Me.pnlTipoCalcDistr.PerformLayout()
        Me.pnlCircW.ResumeLayout(False)
        Me.pnlCircW.PerformLayout()
        Me.pnlDistrComW.ResumeLayout(False)
        Me.grpSempl.ResumeLayout(False)
        Me.grpSempl.PerformLayout()
        Me.grpCalc.ResumeLayout(False)
        CType(Me.grdThetaWdistr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTubiW.ResumeLayout(False)
        CType(Me.grdTubiW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnElimTuboW As Button
    Friend WithEvents btnModTuboW As Button
    Friend WithEvents btnModAuxW As Button
    Friend WithEvents btnElimAuxW As Button
    Friend WithEvents btnDuplAuxW As Button
    Friend WithEvents btnDuplTuboW As Button
End Class
