<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpRiscDistrW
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
    'Non modificarla nell'editor del codice. 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnAggAux = New System.Windows.Forms.Button()
        Me.grdAux = New System.Windows.Forms.DataGridView()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblEtaDtot = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.grdQd = New System.Windows.Forms.DataGridView()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpDistr = New System.Windows.Forms.GroupBox()
        Me.lblEtaD = New System.Windows.Forms.Label()
        Me.pnlCirc = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cboCirc = New System.Windows.Forms.ComboBox()
        Me.pnlDistrCom = New System.Windows.Forms.Panel()
        Me.btnElimCirc = New System.Windows.Forms.Button()
        Me.btnModCirc = New System.Windows.Forms.Button()
        Me.btnAggCircAc = New System.Windows.Forms.Button()
        Me.lblDistr = New System.Windows.Forms.Label()
        Me.grpCalc = New System.Windows.Forms.GroupBox()
        Me.grdThetaWdistr = New System.Windows.Forms.DataGridView()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpTubi = New System.Windows.Forms.GroupBox()
        Me.btnAggTubo = New System.Windows.Forms.Button()
        Me.grdTubi = New System.Windows.Forms.DataGridView()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.pnlTipoCalcDistr = New System.Windows.Forms.Panel()
        Me.rbtCalcSempl = New System.Windows.Forms.RadioButton()
        Me.rbtCalcCompl = New System.Windows.Forms.RadioButton()
        Me.grpSempl = New System.Windows.Forms.GroupBox()
        Me.pnlPiani = New System.Windows.Forms.Panel()
        Me.cboPiani = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboIsol = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboTipoImp = New System.Windows.Forms.ComboBox()
        Me.cboPos4 = New System.Windows.Forms.ComboBox()
        Me.cboPos2 = New System.Windows.Forms.ComboBox()
        Me.cboPos1 = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox4.SuspendLayout()
        CType(Me.grdAux, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdQd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDistr.SuspendLayout()
        Me.pnlCirc.SuspendLayout()
        Me.pnlDistrCom.SuspendLayout()
        Me.grpCalc.SuspendLayout()
        CType(Me.grdThetaWdistr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTubi.SuspendLayout()
        CType(Me.grdTubi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTipoCalcDistr.SuspendLayout()
        Me.grpSempl.SuspendLayout()
        Me.pnlPiani.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.btnAggAux)
        Me.GroupBox4.Controls.Add(Me.grdAux)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(659, 57)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(650, 152)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ausiliari della distribuzione"
        '
        'btnAggAux
        '
        Me.btnAggAux.Location = New System.Drawing.Point(6, 25)
        Me.btnAggAux.Name = "btnAggAux"
        Me.btnAggAux.Size = New System.Drawing.Size(40, 46)
        Me.btnAggAux.TabIndex = 18
        Me.btnAggAux.Text = "+"
        Me.btnAggAux.UseVisualStyleBackColor = True
        '
        'grdAux
        '
        Me.grdAux.AllowUserToAddRows = False
        Me.grdAux.AllowUserToDeleteRows = False
        Me.grdAux.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdAux.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdAux.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAux.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdAux.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAux.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column32, Me.Column33, Me.Column34, Me.Column35, Me.Column4, Me.Column5, Me.Column6})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAux.DefaultCellStyle = DataGridViewCellStyle17
        Me.grdAux.Location = New System.Drawing.Point(6, 25)
        Me.grdAux.Name = "grdAux"
        Me.grdAux.ReadOnly = True
        Me.grdAux.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdAux.Size = New System.Drawing.Size(642, 119)
        Me.grdAux.TabIndex = 0
        '
        'Column32
        '
        Me.Column32.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column32.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column32.HeaderText = "Descrizione"
        Me.Column32.MinimumWidth = 100
        Me.Column32.Name = "Column32"
        Me.Column32.ReadOnly = True
        '
        'Column33
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N1"
        Me.Column33.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column33.HeaderText = "Potenza idraulica [W]"
        Me.Column33.Name = "Column33"
        Me.Column33.ReadOnly = True
        Me.Column33.Width = 60
        '
        'Column34
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N3"
        Me.Column34.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column34.HeaderText = "Rendimento"
        Me.Column34.Name = "Column34"
        Me.Column34.ReadOnly = True
        Me.Column34.Width = 60
        '
        'Column35
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N1"
        Me.Column35.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column35.HeaderText = "Potenza elettrica [W]"
        Me.Column35.Name = "Column35"
        Me.Column35.ReadOnly = True
        Me.Column35.Width = 60
        '
        'Column4
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = "Modifica"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 80
        '
        'Column5
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.NullValue = "Duplica"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 80
        '
        'Column6
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.NullValue = "Elimina"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 80
        '
        'lblEtaDtot
        '
        Me.lblEtaDtot.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaDtot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaDtot.Location = New System.Drawing.Point(249, 17)
        Me.lblEtaDtot.Name = "lblEtaDtot"
        Me.lblEtaDtot.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaDtot.TabIndex = 7
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(24, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(219, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Rendimento di distribuzione (circuito idronico)"
        '
        'grdQd
        '
        Me.grdQd.AllowUserToAddRows = False
        Me.grdQd.AllowUserToDeleteRows = False
        Me.grdQd.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQd.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdQd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column11, Me.Column12, Me.Column29, Me.Column30, Me.Column31, Me.Column14, Me.Column13})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQd.DefaultCellStyle = DataGridViewCellStyle9
        Me.grdQd.Location = New System.Drawing.Point(659, 215)
        Me.grdQd.Name = "grdQd"
        Me.grdQd.ReadOnly = True
        Me.grdQd.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQd.Size = New System.Drawing.Size(534, 338)
        Me.grdQd.TabIndex = 4
        '
        'Column11
        '
        Me.Column11.HeaderText = "Qhr [kWh]"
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
        'grpDistr
        '
        Me.grpDistr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDistr.Controls.Add(Me.lblEtaD)
        Me.grpDistr.Controls.Add(Me.pnlCirc)
        Me.grpDistr.Controls.Add(Me.pnlDistrCom)
        Me.grpDistr.Controls.Add(Me.lblDistr)
        Me.grpDistr.Controls.Add(Me.pnlTipoCalcDistr)
        Me.grpDistr.Controls.Add(Me.grpSempl)
        Me.grpDistr.Controls.Add(Me.grpCalc)
        Me.grpDistr.Location = New System.Drawing.Point(3, 3)
        Me.grpDistr.Name = "grpDistr"
        Me.TableLayoutPanel2.SetRowSpan(Me.grpDistr, 3)
        Me.grpDistr.Size = New System.Drawing.Size(650, 550)
        Me.grpDistr.TabIndex = 11
        Me.grpDistr.TabStop = False
        '
        'lblEtaD
        '
        Me.lblEtaD.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaD.Location = New System.Drawing.Point(415, 28)
        Me.lblEtaD.Name = "lblEtaD"
        Me.lblEtaD.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaD.TabIndex = 13
        '
        'pnlCirc
        '
        Me.pnlCirc.Controls.Add(Me.Label44)
        Me.pnlCirc.Controls.Add(Me.cboCirc)
        Me.pnlCirc.Location = New System.Drawing.Point(8, 58)
        Me.pnlCirc.Name = "pnlCirc"
        Me.pnlCirc.Size = New System.Drawing.Size(463, 39)
        Me.pnlCirc.TabIndex = 3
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
        'cboCirc
        '
        Me.cboCirc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCirc.FormattingEnabled = True
        Me.cboCirc.Location = New System.Drawing.Point(111, 10)
        Me.cboCirc.Name = "cboCirc"
        Me.cboCirc.Size = New System.Drawing.Size(346, 21)
        Me.cboCirc.TabIndex = 0
        '
        'pnlDistrCom
        '
        Me.pnlDistrCom.Controls.Add(Me.btnElimCirc)
        Me.pnlDistrCom.Controls.Add(Me.btnModCirc)
        Me.pnlDistrCom.Controls.Add(Me.btnAggCircAc)
        Me.pnlDistrCom.Location = New System.Drawing.Point(9, 11)
        Me.pnlDistrCom.Name = "pnlDistrCom"
        Me.pnlDistrCom.Size = New System.Drawing.Size(265, 46)
        Me.pnlDistrCom.TabIndex = 14
        Me.pnlDistrCom.Visible = False
        '
        'btnElimCirc
        '
        Me.btnElimCirc.Location = New System.Drawing.Point(180, 3)
        Me.btnElimCirc.Name = "btnElimCirc"
        Me.btnElimCirc.Size = New System.Drawing.Size(80, 40)
        Me.btnElimCirc.TabIndex = 20
        Me.btnElimCirc.Text = "Elimina circuito"
        Me.btnElimCirc.UseVisualStyleBackColor = True
        '
        'btnModCirc
        '
        Me.btnModCirc.Location = New System.Drawing.Point(91, 3)
        Me.btnModCirc.Name = "btnModCirc"
        Me.btnModCirc.Size = New System.Drawing.Size(80, 40)
        Me.btnModCirc.TabIndex = 19
        Me.btnModCirc.Text = "Modifica circuito"
        Me.btnModCirc.UseVisualStyleBackColor = True
        '
        'btnAggCircAc
        '
        Me.btnAggCircAc.Location = New System.Drawing.Point(2, 3)
        Me.btnAggCircAc.Name = "btnAggCircAc"
        Me.btnAggCircAc.Size = New System.Drawing.Size(80, 40)
        Me.btnAggCircAc.TabIndex = 18
        Me.btnAggCircAc.Tag = "0"
        Me.btnAggCircAc.Text = "Aggiungi circuito"
        Me.btnAggCircAc.UseVisualStyleBackColor = True
        '
        'lblDistr
        '
        Me.lblDistr.Location = New System.Drawing.Point(285, 11)
        Me.lblDistr.Name = "lblDistr"
        Me.lblDistr.Size = New System.Drawing.Size(180, 16)
        Me.lblDistr.TabIndex = 12
        Me.lblDistr.Text = "Rendimento distribuzione"
        Me.lblDistr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpCalc
        '
        Me.grpCalc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCalc.Controls.Add(Me.grdThetaWdistr)
        Me.grpCalc.Controls.Add(Me.grpTubi)
        Me.grpCalc.ForeColor = System.Drawing.Color.Black
        Me.grpCalc.Location = New System.Drawing.Point(9, 100)
        Me.grpCalc.Name = "grpCalc"
        Me.grpCalc.Size = New System.Drawing.Size(635, 444)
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
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaWdistr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdThetaWdistr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaWdistr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column15})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaWdistr.DefaultCellStyle = DataGridViewCellStyle11
        Me.grdThetaWdistr.Location = New System.Drawing.Point(45, 112)
        Me.grdThetaWdistr.Name = "grdThetaWdistr"
        Me.grdThetaWdistr.ReadOnly = True
        Me.grdThetaWdistr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaWdistr.Size = New System.Drawing.Size(204, 326)
        Me.grdThetaWdistr.TabIndex = 4
        '
        'Column15
        '
        Me.Column15.HeaderText = "Temperatura media dell'acqua nel circuito [°C]"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'grpTubi
        '
        Me.grpTubi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTubi.Controls.Add(Me.btnAggTubo)
        Me.grpTubi.Controls.Add(Me.grdTubi)
        Me.grpTubi.ForeColor = System.Drawing.Color.Black
        Me.grpTubi.Location = New System.Drawing.Point(10, 20)
        Me.grpTubi.Name = "grpTubi"
        Me.grpTubi.Size = New System.Drawing.Size(619, 86)
        Me.grpTubi.TabIndex = 5
        Me.grpTubi.TabStop = False
        Me.grpTubi.Text = "Tubazioni"
        '
        'btnAggTubo
        '
        Me.btnAggTubo.Location = New System.Drawing.Point(9, 19)
        Me.btnAggTubo.Name = "btnAggTubo"
        Me.btnAggTubo.Size = New System.Drawing.Size(40, 40)
        Me.btnAggTubo.TabIndex = 15
        Me.btnAggTubo.Text = "+"
        Me.btnAggTubo.UseVisualStyleBackColor = True
        '
        'grdTubi
        '
        Me.grdTubi.AllowUserToAddRows = False
        Me.grdTubi.AllowUserToDeleteRows = False
        Me.grdTubi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTubi.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdTubi.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdTubi.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTubi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdTubi.ColumnHeadersHeight = 41
        Me.grdTubi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdTubi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column39, Me.Column16, Me.Column17, Me.Column18, Me.Column38, Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTubi.DefaultCellStyle = DataGridViewCellStyle13
        Me.grdTubi.Location = New System.Drawing.Point(8, 19)
        Me.grdTubi.Name = "grdTubi"
        Me.grdTubi.ReadOnly = True
        Me.grdTubi.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdTubi.Size = New System.Drawing.Size(605, 59)
        Me.grdTubi.TabIndex = 14
        '
        'Column39
        '
        Me.Column39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column39.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column39.HeaderText = "Descrizione"
        Me.Column39.MinimumWidth = 100
        Me.Column39.Name = "Column39"
        Me.Column39.ReadOnly = True
        '
        'Column16
        '
        DataGridViewCellStyle15.Format = "N3"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column16.HeaderText = "Psi [W/mK]"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 50
        '
        'Column17
        '
        DataGridViewCellStyle18.Format = "N1"
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column17.HeaderText = "L [m]"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 50
        '
        'Column18
        '
        DataGridViewCellStyle19.Format = "N1"
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column18.HeaderText = "Leq [m]"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 50
        '
        'Column38
        '
        DataGridViewCellStyle20.Format = "N2"
        Me.Column38.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column38.HeaderText = "q_ve [m³/h]"
        Me.Column38.Name = "Column38"
        Me.Column38.ReadOnly = True
        Me.Column38.Visible = False
        Me.Column38.Width = 60
        '
        'Column1
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.NullValue = "Modifica"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.NullValue = "Duplica"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'Column3
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.NullValue = "Elimina"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 80
        '
        'pnlTipoCalcDistr
        '
        Me.pnlTipoCalcDistr.Controls.Add(Me.rbtCalcSempl)
        Me.pnlTipoCalcDistr.Controls.Add(Me.rbtCalcCompl)
        Me.pnlTipoCalcDistr.Location = New System.Drawing.Point(4, 11)
        Me.pnlTipoCalcDistr.Name = "pnlTipoCalcDistr"
        Me.pnlTipoCalcDistr.Size = New System.Drawing.Size(270, 43)
        Me.pnlTipoCalcDistr.TabIndex = 11
        Me.pnlTipoCalcDistr.Visible = False
        '
        'rbtCalcSempl
        '
        Me.rbtCalcSempl.AutoSize = True
        Me.rbtCalcSempl.Location = New System.Drawing.Point(155, 7)
        Me.rbtCalcSempl.Name = "rbtCalcSempl"
        Me.rbtCalcSempl.Size = New System.Drawing.Size(79, 30)
        Me.rbtCalcSempl.TabIndex = 3
        Me.rbtCalcSempl.Tag = "1"
        Me.rbtCalcSempl.Text = "Rendimenti" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "precalcolati"
        Me.rbtCalcSempl.UseVisualStyleBackColor = True
        '
        'rbtCalcCompl
        '
        Me.rbtCalcCompl.AutoSize = True
        Me.rbtCalcCompl.Location = New System.Drawing.Point(13, 7)
        Me.rbtCalcCompl.Name = "rbtCalcCompl"
        Me.rbtCalcCompl.Size = New System.Drawing.Size(120, 30)
        Me.rbtCalcCompl.TabIndex = 2
        Me.rbtCalcCompl.Tag = "0"
        Me.rbtCalcCompl.Text = "Calcolo delle perdite" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di distribuzione"
        Me.rbtCalcCompl.UseVisualStyleBackColor = True
        '
        'grpSempl
        '
        Me.grpSempl.Controls.Add(Me.pnlPiani)
        Me.grpSempl.Controls.Add(Me.TableLayoutPanel1)
        Me.grpSempl.Controls.Add(Me.cboIsol)
        Me.grpSempl.Controls.Add(Me.Label21)
        Me.grpSempl.Controls.Add(Me.cboTipoImp)
        Me.grpSempl.Controls.Add(Me.cboPos4)
        Me.grpSempl.Controls.Add(Me.cboPos2)
        Me.grpSempl.Controls.Add(Me.cboPos1)
        Me.grpSempl.ForeColor = System.Drawing.Color.Black
        Me.grpSempl.Location = New System.Drawing.Point(11, 105)
        Me.grpSempl.Name = "grpSempl"
        Me.grpSempl.Size = New System.Drawing.Size(469, 373)
        Me.grpSempl.TabIndex = 9
        Me.grpSempl.TabStop = False
        Me.grpSempl.Text = "Calcolo semplificato"
        Me.grpSempl.Visible = False
        '
        'pnlPiani
        '
        Me.pnlPiani.Controls.Add(Me.cboPiani)
        Me.pnlPiani.Controls.Add(Me.Label22)
        Me.pnlPiani.Location = New System.Drawing.Point(252, 86)
        Me.pnlPiani.Name = "pnlPiani"
        Me.pnlPiani.Size = New System.Drawing.Size(204, 42)
        Me.pnlPiani.TabIndex = 23
        Me.pnlPiani.Visible = False
        '
        'cboPiani
        '
        Me.cboPiani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPiani.FormattingEnabled = True
        Me.cboPiani.Items.AddRange(New Object() {"1 piano", "2 piani", "3 piani", "4 piani e più"})
        Me.cboPiani.Location = New System.Drawing.Point(115, 11)
        Me.cboPiani.Name = "cboPiani"
        Me.cboPiani.Size = New System.Drawing.Size(84, 21)
        Me.cboPiani.TabIndex = 19
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Altezza dell'edificio"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label57, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label54, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label52, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label50, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label56, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label53, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label51, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label49, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 146)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(448, 219)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(34, 173)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(402, 39)
        Me.Label57.TabIndex = 13
        Me.Label57.Text = "Isolamento scadente o inesistente in impianti realizzati antecedentemente all'entr" & _
            "ata in vigore del DPR 412/93 (per esempio tubo preisolato con spessore ridotto o" & _
            " tubo nudo inserito in tubo corrugato)"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(34, 131)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(294, 13)
        Me.Label54.TabIndex = 12
        Me.Label54.Text = "Isolamento insufficiente, gravemente deteriorato o inesistente"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(34, 89)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(367, 26)
        Me.Label52.TabIndex = 11
        Me.Label52.Text = "Isolamento medio, con materiali vari (mussola di cotone, coppelle) non fissati sta" & _
            "bilmente da uno strato protettivo"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(34, 47)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(402, 39)
        Me.Label50.TabIndex = 10
        Me.Label50.Text = "Isolamento discreto, di spessore non necessariamente conforme alle prescrizioni de" & _
            "l DPR 412/93, ma eseguito con cura e protetto da uno strato di gesso, plastica o" & _
            " alluminio"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(8, 173)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(17, 13)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "E)"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(8, 131)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(18, 13)
        Me.Label53.TabIndex = 7
        Me.Label53.Text = "D)"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(8, 89)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(17, 13)
        Me.Label51.TabIndex = 4
        Me.Label51.Text = "C)"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(8, 47)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(17, 13)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "B)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "A)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(34, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(318, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Isolamento con spessori conformi alle prescrizioni del DPR 412/93"
        '
        'cboIsol
        '
        Me.cboIsol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIsol.FormattingEnabled = True
        Me.cboIsol.Items.AddRange(New Object() {"A", "B", "C", "D", "E"})
        Me.cboIsol.Location = New System.Drawing.Point(124, 97)
        Me.cboIsol.Name = "cboIsol"
        Me.cboIsol.Size = New System.Drawing.Size(84, 21)
        Me.cboIsol.TabIndex = 21
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 94)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(118, 26)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Isolamento della rete di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "distribuzione orizzontale"
        '
        'cboTipoImp
        '
        Me.cboTipoImp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoImp.FormattingEnabled = True
        Me.cboTipoImp.Items.AddRange(New Object() {"Impianto autonomo con generatore unifamiliare in edificio condominiale", "Impianto autonomo in edificio singolo (1 piano)", "Impianto unifamiliare a zone in edificio condominiale", "Impianto centralizzato tradizionale a montanti alimentati da distribuzione orizzonta" & _
                    "li"})
        Me.cboTipoImp.Location = New System.Drawing.Point(8, 24)
        Me.cboTipoImp.Name = "cboTipoImp"
        Me.cboTipoImp.Size = New System.Drawing.Size(448, 21)
        Me.cboTipoImp.TabIndex = 9
        '
        'cboPos4
        '
        Me.cboPos4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPos4.FormattingEnabled = True
        Me.cboPos4.Items.AddRange(New Object() {"Montanti non isolati correnti nell'intercapedine dei muri esterni", "Montanti non isolati correnti in traccia nel lato interno delle pareti esterne", "Montanti non isolati correnti in traccia nelle pareti interne"})
        Me.cboPos4.Location = New System.Drawing.Point(8, 59)
        Me.cboPos4.Name = "cboPos4"
        Me.cboPos4.Size = New System.Drawing.Size(448, 21)
        Me.cboPos4.TabIndex = 18
        Me.cboPos4.Visible = False
        '
        'cboPos2
        '
        Me.cboPos2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPos2.FormattingEnabled = True
        Me.cboPos2.Items.AddRange(New Object() {"Tubazioni correnti nel cantinato a vista", "Tubazioni incassate a pavimento con distribuzione monotubo", "Tubazioni incassate a pavimento con distribuzione a collettori"})
        Me.cboPos2.Location = New System.Drawing.Point(8, 59)
        Me.cboPos2.Name = "cboPos2"
        Me.cboPos2.Size = New System.Drawing.Size(448, 21)
        Me.cboPos2.TabIndex = 17
        Me.cboPos2.Visible = False
        '
        'cboPos1
        '
        Me.cboPos1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPos1.FormattingEnabled = True
        Me.cboPos1.Items.AddRange(New Object() {"Impianto a piano intermedio", "Impianto a piano terreno su ambienti non riscaldati e terreno con distribuzio" & _
                    "ne monotubo", "Impianto a piano terreno su ambienti non riscaldati e terreno con distribuzione a coll" & _
                    "ettori"})
        Me.cboPos1.Location = New System.Drawing.Point(8, 59)
        Me.cboPos1.Name = "cboPos1"
        Me.cboPos1.Size = New System.Drawing.Size(448, 21)
        Me.cboPos1.TabIndex = 16
        Me.cboPos1.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.grpDistr, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox4, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.grdQd, 1, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1312, 556)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.lblEtaDtot)
        Me.Panel1.Location = New System.Drawing.Point(659, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(650, 48)
        Me.Panel1.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(988, 548)
        Me.Panel2.TabIndex = 13
        '
        'FrmImpRiscDistrW
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1317, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "FrmImpRiscDistrW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di riscaldamento - Distribuzione ad acqua"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.grdAux, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdQd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDistr.ResumeLayout(False)
        Me.pnlCirc.ResumeLayout(False)
        Me.pnlCirc.PerformLayout()
        Me.pnlDistrCom.ResumeLayout(False)
        Me.grpCalc.ResumeLayout(False)
        CType(Me.grdThetaWdistr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTubi.ResumeLayout(False)
        CType(Me.grdTubi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTipoCalcDistr.ResumeLayout(False)
        Me.pnlTipoCalcDistr.PerformLayout()
        Me.grpSempl.ResumeLayout(False)
        Me.grpSempl.PerformLayout()
        Me.pnlPiani.ResumeLayout(False)
        Me.pnlPiani.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rbtCalcSempl As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCalcCompl As System.Windows.Forms.RadioButton
    Friend WithEvents grdQd As System.Windows.Forms.DataGridView
    Friend WithEvents lblEtaDtot As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents cboCirc As System.Windows.Forms.ComboBox
    Friend WithEvents grdThetaWdistr As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCirc As System.Windows.Forms.Panel
    Friend WithEvents grpTubi As System.Windows.Forms.GroupBox
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpSempl As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboTipoImp As System.Windows.Forms.ComboBox
    Friend WithEvents grpCalc As System.Windows.Forms.GroupBox
    Friend WithEvents grdTubi As System.Windows.Forms.DataGridView
    Friend WithEvents btnAggTubo As System.Windows.Forms.Button
    Friend WithEvents grpDistr As System.Windows.Forms.GroupBox
    Friend WithEvents pnlTipoCalcDistr As System.Windows.Forms.Panel
    Friend WithEvents cboPos2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPos1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPiani As System.Windows.Forms.ComboBox
    Friend WithEvents cboPos4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIsol As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents pnlPiani As System.Windows.Forms.Panel
    Friend WithEvents lblEtaD As System.Windows.Forms.Label
    Friend WithEvents lblDistr As System.Windows.Forms.Label
    Friend WithEvents pnlDistrCom As System.Windows.Forms.Panel
    Friend WithEvents btnElimCirc As System.Windows.Forms.Button
    Friend WithEvents btnModCirc As System.Windows.Forms.Button
    Friend WithEvents btnAggCircAc As System.Windows.Forms.Button
    Friend WithEvents btnAggAux As System.Windows.Forms.Button
    Friend WithEvents grdAux As System.Windows.Forms.DataGridView
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Column32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
