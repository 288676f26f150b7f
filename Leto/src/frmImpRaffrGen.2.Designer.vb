<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpRaffrGen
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpRaffrGen))
        Me.txtQve = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grdThetaWgen = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAggGen = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.pnlKsc = New System.Windows.Forms.Panel()
        Me.txtKsc = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.pnlVdesGen = New System.Windows.Forms.Panel()
        Me.txtVdesGen = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.rbtCollScamb = New System.Windows.Forms.RadioButton()
        Me.rbtCollIndip = New System.Windows.Forms.RadioButton()
        Me.rbtCollDir = New System.Windows.Forms.RadioButton()
        Me.grdQgn = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnDuplGen = New System.Windows.Forms.Button()
        Me.grpPrior = New System.Windows.Forms.GroupBox()
        Me.rbtPriorCasc = New System.Windows.Forms.RadioButton()
        Me.rbtPriorUnif = New System.Windows.Forms.RadioButton()
        Me.btnGiu = New System.Windows.Forms.Button()
        Me.btnElimGen = New System.Windows.Forms.Button()
        Me.btnSu = New System.Windows.Forms.Button()
        Me.btnModGen = New System.Windows.Forms.Button()
        Me.grdGen = New System.Windows.Forms.DataGridView()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.errGen = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BtnInfo = New System.Windows.Forms.Button()
        CType(Me.grdThetaWgen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.pnlKsc.SuspendLayout()
        Me.pnlVdesGen.SuspendLayout()
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPrior.SuspendLayout()
        CType(Me.grdGen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errGen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtQve
        '
        Me.txtQve.Location = New System.Drawing.Point(123, 310)
        Me.txtQve.Name = "txtQve"
        Me.txtQve.Size = New System.Drawing.Size(50, 20)
        Me.txtQve.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(179, 313)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "m³/h"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(48, 313)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Portata d'aria"
        '
        'grdThetaWgen
        '
        Me.grdThetaWgen.AllowUserToAddRows = False
        Me.grdThetaWgen.AllowUserToDeleteRows = False
        Me.grdThetaWgen.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdThetaWgen.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaWgen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.grdThetaWgen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaWgen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaWgen.DefaultCellStyle = DataGridViewCellStyle30
        Me.grdThetaWgen.Location = New System.Drawing.Point(752, 294)
        Me.grdThetaWgen.Name = "grdThetaWgen"
        Me.grdThetaWgen.ReadOnly = True
        Me.grdThetaWgen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaWgen.Size = New System.Drawing.Size(294, 338)
        Me.grdThetaWgen.TabIndex = 31
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Temperat. mandata [°C]"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 60
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Temperat. ritorno [°C]"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 60
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Portata [kg/h]"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 60
        '
        'btnAggGen
        '
        Me.btnAggGen.Location = New System.Drawing.Point(43, 26)
        Me.btnAggGen.Name = "btnAggGen"
        Me.btnAggGen.Size = New System.Drawing.Size(80, 40)
        Me.btnAggGen.TabIndex = 0
        Me.btnAggGen.Text = "Aggiungi"
        Me.btnAggGen.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.pnlKsc)
        Me.GroupBox8.Controls.Add(Me.pnlVdesGen)
        Me.GroupBox8.Controls.Add(Me.rbtCollScamb)
        Me.GroupBox8.Controls.Add(Me.rbtCollIndip)
        Me.GroupBox8.Controls.Add(Me.rbtCollDir)
        Me.GroupBox8.Location = New System.Drawing.Point(555, 294)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(191, 274)
        Me.GroupBox8.TabIndex = 30
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Collegamento generazione - distribuzione"
        '
        'pnlKsc
        '
        Me.pnlKsc.Controls.Add(Me.txtKsc)
        Me.pnlKsc.Controls.Add(Me.Label29)
        Me.pnlKsc.Controls.Add(Me.Label30)
        Me.pnlKsc.Location = New System.Drawing.Point(14, 193)
        Me.pnlKsc.Name = "pnlKsc"
        Me.pnlKsc.Size = New System.Drawing.Size(163, 67)
        Me.pnlKsc.TabIndex = 4
        Me.pnlKsc.Visible = False
        '
        'txtKsc
        '
        Me.txtKsc.Location = New System.Drawing.Point(37, 35)
        Me.txtKsc.Name = "txtKsc"
        Me.txtKsc.Size = New System.Drawing.Size(50, 20)
        Me.txtKsc.TabIndex = 20
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(93, 38)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 13)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "W/K"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(153, 26)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "Coefficiente di scambio globale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dello scambiatore"
        '
        'pnlVdesGen
        '
        Me.pnlVdesGen.Controls.Add(Me.txtVdesGen)
        Me.pnlVdesGen.Controls.Add(Me.Label27)
        Me.pnlVdesGen.Controls.Add(Me.Label28)
        Me.pnlVdesGen.Location = New System.Drawing.Point(14, 129)
        Me.pnlVdesGen.Name = "pnlVdesGen"
        Me.pnlVdesGen.Size = New System.Drawing.Size(163, 58)
        Me.pnlVdesGen.TabIndex = 3
        Me.pnlVdesGen.Visible = False
        '
        'txtVdesGen
        '
        Me.txtVdesGen.Location = New System.Drawing.Point(38, 25)
        Me.txtVdesGen.Name = "txtVdesGen"
        Me.txtVdesGen.Size = New System.Drawing.Size(50, 20)
        Me.txtVdesGen.TabIndex = 20
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(94, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 13)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "kg/h"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 13)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Portata del generatore"
        '
        'rbtCollScamb
        '
        Me.rbtCollScamb.AutoSize = True
        Me.rbtCollScamb.Location = New System.Drawing.Point(14, 96)
        Me.rbtCollScamb.Name = "rbtCollScamb"
        Me.rbtCollScamb.Size = New System.Drawing.Size(163, 17)
        Me.rbtCollScamb.TabIndex = 2
        Me.rbtCollScamb.TabStop = True
        Me.rbtCollScamb.Tag = "2"
        Me.rbtCollScamb.Text = "Tramite scambiatore di calore"
        Me.rbtCollScamb.UseVisualStyleBackColor = True
        '
        'rbtCollIndip
        '
        Me.rbtCollIndip.AutoSize = True
        Me.rbtCollIndip.Location = New System.Drawing.Point(14, 73)
        Me.rbtCollIndip.Name = "rbtCollIndip"
        Me.rbtCollIndip.Size = New System.Drawing.Size(144, 17)
        Me.rbtCollIndip.TabIndex = 1
        Me.rbtCollIndip.TabStop = True
        Me.rbtCollIndip.Tag = "1"
        Me.rbtCollIndip.Text = "Con portata indipendente"
        Me.rbtCollIndip.UseVisualStyleBackColor = True
        '
        'rbtCollDir
        '
        Me.rbtCollDir.AutoSize = True
        Me.rbtCollDir.Location = New System.Drawing.Point(14, 50)
        Me.rbtCollDir.Name = "rbtCollDir"
        Me.rbtCollDir.Size = New System.Drawing.Size(56, 17)
        Me.rbtCollDir.TabIndex = 0
        Me.rbtCollDir.TabStop = True
        Me.rbtCollDir.Tag = "0"
        Me.rbtCollDir.Text = "Diretto"
        Me.rbtCollDir.UseVisualStyleBackColor = True
        '
        'grdQgn
        '
        Me.grdQgn.AllowUserToAddRows = False
        Me.grdQgn.AllowUserToDeleteRows = False
        Me.grdQgn.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQgn.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.grdQgn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQgn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.Column40, Me.Column26, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.Column27})
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQgn.DefaultCellStyle = DataGridViewCellStyle32
        Me.grdQgn.Location = New System.Drawing.Point(43, 340)
        Me.grdQgn.Name = "grdQgn"
        Me.grdQgn.ReadOnly = True
        Me.grdQgn.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQgn.Size = New System.Drawing.Size(498, 338)
        Me.grdQgn.TabIndex = 29
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Qcr [kWh]"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'Column40
        '
        Me.Column40.HeaderText = "Qv [kWh]"
        Me.Column40.Name = "Column40"
        Me.Column40.ReadOnly = True
        Me.Column40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column40.Width = 60
        '
        'Column26
        '
        Me.Column26.HeaderText = "Qgn,aux [kWh]"
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        Me.Column26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column26.Width = 60
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Qgn,in [kWh]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Qp,nren [kWh]"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 60
        '
        'Column27
        '
        Me.Column27.HeaderText = "Qp,ren [kWh]"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        Me.Column27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column27.Width = 60
        '
        'btnDuplGen
        '
        Me.btnDuplGen.Enabled = False
        Me.btnDuplGen.Location = New System.Drawing.Point(215, 26)
        Me.btnDuplGen.Name = "btnDuplGen"
        Me.btnDuplGen.Size = New System.Drawing.Size(80, 40)
        Me.btnDuplGen.TabIndex = 28
        Me.btnDuplGen.Text = "Duplica"
        Me.btnDuplGen.UseVisualStyleBackColor = True
        '
        'grpPrior
        '
        Me.grpPrior.Controls.Add(Me.rbtPriorCasc)
        Me.grpPrior.Controls.Add(Me.rbtPriorUnif)
        Me.grpPrior.Location = New System.Drawing.Point(555, 17)
        Me.grpPrior.Name = "grpPrior"
        Me.grpPrior.Size = New System.Drawing.Size(239, 49)
        Me.grpPrior.TabIndex = 27
        Me.grpPrior.TabStop = False
        Me.grpPrior.Text = "Priorità dei generatori"
        '
        'rbtPriorCasc
        '
        Me.rbtPriorCasc.AutoSize = True
        Me.rbtPriorCasc.Location = New System.Drawing.Point(133, 20)
        Me.rbtPriorCasc.Name = "rbtPriorCasc"
        Me.rbtPriorCasc.Size = New System.Drawing.Size(73, 17)
        Me.rbtPriorCasc.TabIndex = 1
        Me.rbtPriorCasc.TabStop = True
        Me.rbtPriorCasc.Tag = "1"
        Me.rbtPriorCasc.Text = "A cascata"
        Me.rbtPriorCasc.UseVisualStyleBackColor = True
        '
        'rbtPriorUnif
        '
        Me.rbtPriorUnif.AutoSize = True
        Me.rbtPriorUnif.Location = New System.Drawing.Point(32, 20)
        Me.rbtPriorUnif.Name = "rbtPriorUnif"
        Me.rbtPriorUnif.Size = New System.Drawing.Size(67, 17)
        Me.rbtPriorUnif.TabIndex = 0
        Me.rbtPriorUnif.TabStop = True
        Me.rbtPriorUnif.Tag = "0"
        Me.rbtPriorUnif.Text = "Uniforme"
        Me.rbtPriorUnif.UseVisualStyleBackColor = True
        '
        'btnGiu
        '
        Me.btnGiu.Enabled = False
        Me.btnGiu.Image = My.Resources.Resources.frecciaGiuN
        Me.btnGiu.Location = New System.Drawing.Point(9, 167)
        Me.btnGiu.Name = "btnGiu"
        Me.btnGiu.Size = New System.Drawing.Size(28, 25)
        Me.btnGiu.TabIndex = 26
        Me.btnGiu.UseVisualStyleBackColor = True
        '
        'btnElimGen
        '
        Me.btnElimGen.Enabled = False
        Me.btnElimGen.Location = New System.Drawing.Point(301, 26)
        Me.btnElimGen.Name = "btnElimGen"
        Me.btnElimGen.Size = New System.Drawing.Size(80, 40)
        Me.btnElimGen.TabIndex = 4
        Me.btnElimGen.Text = "Elimina"
        Me.btnElimGen.UseVisualStyleBackColor = True
        '
        'btnSu
        '
        Me.btnSu.Enabled = False
        Me.btnSu.Image = My.Resources.Resources.frecciaSuN
        Me.btnSu.Location = New System.Drawing.Point(9, 136)
        Me.btnSu.Name = "btnSu"
        Me.btnSu.Size = New System.Drawing.Size(28, 25)
        Me.btnSu.TabIndex = 25
        Me.btnSu.UseVisualStyleBackColor = True
        '
        'btnModGen
        '
        Me.btnModGen.Enabled = False
        Me.btnModGen.Location = New System.Drawing.Point(129, 26)
        Me.btnModGen.Name = "btnModGen"
        Me.btnModGen.Size = New System.Drawing.Size(80, 40)
        Me.btnModGen.TabIndex = 3
        Me.btnModGen.Text = "Modifica"
        Me.btnModGen.UseVisualStyleBackColor = True
        '
        'grdGen
        '
        Me.grdGen.AllowUserToAddRows = False
        Me.grdGen.AllowUserToDeleteRows = False
        Me.grdGen.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.grdGen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column20, Me.Column19, Me.Column21, Me.Column23, Me.Column24, Me.Column22, Me.Column25, Me.Column28})
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdGen.DefaultCellStyle = DataGridViewCellStyle36
        Me.grdGen.Location = New System.Drawing.Point(43, 84)
        Me.grdGen.Name = "grdGen"
        Me.grdGen.ReadOnly = True
        Me.grdGen.Size = New System.Drawing.Size(909, 200)
        Me.grdGen.TabIndex = 1
        '
        'Column20
        '
        Me.Column20.HeaderText = "Tipo"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Width = 150
        '
        'Column19
        '
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle34
        Me.Column19.HeaderText = "Descrizione"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Width = 250
        '
        'Column21
        '
        Me.Column21.HeaderText = "Potenza nominale [kW]"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.Width = 60
        '
        'Column23
        '
        Me.Column23.HeaderText = "Qgn,out [kWh]"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 60
        '
        'Column24
        '
        Me.Column24.HeaderText = "Qgn,in [kWh]"
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        Me.Column24.Width = 60
        '
        'Column22
        '
        Me.Column22.HeaderText = "Rendimento"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Width = 60
        '
        'Column25
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column25.DefaultCellStyle = DataGridViewCellStyle35
        Me.Column25.HeaderText = "Qp,nren [kWh]"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.Width = 60
        '
        'Column28
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column28.DefaultCellStyle = DataGridViewCellStyle37
        Me.Column28.HeaderText = "Qp,ren [kWh]"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column28.Width = 60
        '
        'errGen
        '
        Me.errGen.ContainerControl = Me
        Me.errGen.Icon = CType(resources.GetObject("errGen.Icon"), System.Drawing.Icon)
        '
        'BtnInfo
        '
        Me.BtnInfo.BackColor = System.Drawing.Color.White
        Me.BtnInfo.FlatAppearance.BorderSize = 0
        Me.BtnInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfo.Image = My.Resources.Resources.info1
        Me.BtnInfo.Location = New System.Drawing.Point(214, 303)
        Me.BtnInfo.Name = "BtnInfo"
        Me.BtnInfo.Size = New System.Drawing.Size(32, 32)
        Me.BtnInfo.TabIndex = 86
        Me.BtnInfo.TabStop = False
        Me.BtnInfo.UseVisualStyleBackColor = True
        '
        'frmImpRaffrGen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1165, 858)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnInfo)
        Me.Controls.Add(Me.txtQve)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnAggGen)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.grdGen)
        Me.Controls.Add(Me.grdThetaWgen)
        Me.Controls.Add(Me.btnModGen)
        Me.Controls.Add(Me.btnSu)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.btnElimGen)
        Me.Controls.Add(Me.grdQgn)
        Me.Controls.Add(Me.btnGiu)
        Me.Controls.Add(Me.btnDuplGen)
        Me.Controls.Add(Me.grpPrior)
        Me.Name = "frmImpRaffrGen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di raffrescamento"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdThetaWgen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.pnlKsc.ResumeLayout(False)
        Me.pnlKsc.PerformLayout()
        Me.pnlVdesGen.ResumeLayout(False)
        Me.pnlVdesGen.PerformLayout()
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPrior.ResumeLayout(False)
        Me.grpPrior.PerformLayout()
        CType(Me.grdGen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errGen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnElimGen As System.Windows.Forms.Button
    Friend WithEvents btnModGen As System.Windows.Forms.Button
    Friend WithEvents btnDuplGen As System.Windows.Forms.Button
End Class
