<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmImpRiscGen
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpPrior = New System.Windows.Forms.GroupBox()
        Me.rbtPriorCasc = New System.Windows.Forms.RadioButton()
        Me.rbtPriorUnif = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CboGen = New System.Windows.Forms.ComboBox()
        Me.BtnAggGen = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSu = New System.Windows.Forms.Button()
        Me.btnGiu = New System.Windows.Forms.Button()
        Me.grdQgn = New System.Windows.Forms.DataGridView()
        Me.grdGen = New System.Windows.Forms.DataGridView()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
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
        Me.grdThetaWgen = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpPrior.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.pnlKsc.SuspendLayout()
        Me.pnlVdesGen.SuspendLayout()
        CType(Me.grdThetaWgen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPrior
        '
        Me.grpPrior.Controls.Add(Me.rbtPriorCasc)
        Me.grpPrior.Controls.Add(Me.rbtPriorUnif)
        Me.grpPrior.Location = New System.Drawing.Point(746, 3)
        Me.grpPrior.Name = "grpPrior"
        Me.grpPrior.Size = New System.Drawing.Size(191, 74)
        Me.grpPrior.TabIndex = 27
        Me.grpPrior.TabStop = False
        Me.grpPrior.Text = "Priorità dei generatori"
        '
        'rbtPriorCasc
        '
        Me.rbtPriorCasc.AutoSize = True
        Me.rbtPriorCasc.Location = New System.Drawing.Point(14, 19)
        Me.rbtPriorCasc.Name = "rbtPriorCasc"
        Me.rbtPriorCasc.Size = New System.Drawing.Size(134, 17)
        Me.rbtPriorCasc.TabIndex = 1
        Me.rbtPriorCasc.TabStop = True
        Me.rbtPriorCasc.Tag = "1"
        Me.rbtPriorCasc.Text = "A cascata (con priorità)"
        Me.rbtPriorCasc.UseVisualStyleBackColor = True
        '
        'rbtPriorUnif
        '
        Me.rbtPriorUnif.AutoSize = True
        Me.rbtPriorUnif.Location = New System.Drawing.Point(14, 47)
        Me.rbtPriorUnif.Name = "rbtPriorUnif"
        Me.rbtPriorUnif.Size = New System.Drawing.Size(138, 17)
        Me.rbtPriorUnif.TabIndex = 0
        Me.rbtPriorUnif.TabStop = True
        Me.rbtPriorUnif.Tag = "0"
        Me.rbtPriorUnif.Text = "Uniforme (senza priorità)"
        Me.rbtPriorUnif.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.GroupBox1, 2)
        Me.GroupBox1.Controls.Add(Me.CboGen)
        Me.GroupBox1.Controls.Add(Me.BtnAggGen)
        Me.GroupBox1.Location = New System.Drawing.Point(43, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(697, 74)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Generatore di progetto"
        '
        'CboGen
        '
        Me.CboGen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboGen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboGen.FormattingEnabled = True
        Me.CboGen.Location = New System.Drawing.Point(6, 31)
        Me.CboGen.Name = "CboGen"
        Me.CboGen.Size = New System.Drawing.Size(599, 21)
        Me.CboGen.TabIndex = 1
        '
        'BtnAggGen
        '
        Me.BtnAggGen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAggGen.Location = New System.Drawing.Point(611, 20)
        Me.BtnAggGen.Name = "BtnAggGen"
        Me.BtnAggGen.Size = New System.Drawing.Size(80, 40)
        Me.BtnAggGen.TabIndex = 0
        Me.BtnAggGen.Text = "Aggiungi"
        Me.BtnAggGen.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.btnSu)
        Me.Panel1.Controls.Add(Me.btnGiu)
        Me.Panel1.Location = New System.Drawing.Point(3, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(34, 374)
        Me.Panel1.TabIndex = 32
        '
        'btnSu
        '
        Me.btnSu.Text = "▲"
        Me.btnSu.Location = New System.Drawing.Point(3, 49)
        Me.btnSu.Name = "btnSu"
        Me.btnSu.Size = New System.Drawing.Size(28, 25)
        Me.btnSu.TabIndex = 25
        Me.btnSu.UseVisualStyleBackColor = True
        '
        'btnGiu
        '
        Me.btnGiu.Text = "▼"
        Me.btnGiu.Location = New System.Drawing.Point(3, 80)
        Me.btnGiu.Name = "btnGiu"
        Me.btnGiu.Size = New System.Drawing.Size(28, 25)
        Me.btnGiu.TabIndex = 26
        Me.btnGiu.UseVisualStyleBackColor = True
        '
        'grdQgn
        '
        Me.grdQgn.AllowUserToAddRows = False
        Me.grdQgn.AllowUserToDeleteRows = False
        Me.grdQgn.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQgn.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdQgn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQgn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.Column40, Me.Column26, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.Column27})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQgn.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdQgn.Location = New System.Drawing.Point(43, 509)
        Me.grdQgn.Name = "grdQgn"
        Me.grdQgn.ReadOnly = True
        Me.grdQgn.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQgn.Size = New System.Drawing.Size(500, 338)
        Me.grdQgn.TabIndex = 29
        '
        'grdGen
        '
        Me.grdGen.AllowUserToAddRows = False
        Me.grdGen.AllowUserToDeleteRows = False
        Me.grdGen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdGen.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdGen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column20, Me.Column19, Me.Column21, Me.Column23, Me.Column24, Me.Column22, Me.Column25, Me.Column28, Me.Column1, Me.Column3, Me.Column2})
        Me.TableLayoutPanel1.SetColumnSpan(Me.grdGen, 3)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdGen.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdGen.Location = New System.Drawing.Point(43, 83)
        Me.grdGen.Name = "grdGen"
        Me.grdGen.ReadOnly = True
        Me.grdGen.Size = New System.Drawing.Size(1075, 374)
        Me.grdGen.TabIndex = 1
        '
        'Column20
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column20.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column20.HeaderText = "Tipo"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Width = 150
        '
        'Column19
        '
        Me.Column19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column19.HeaderText = "Descrizione"
        Me.Column19.MinimumWidth = 100
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        '
        'Column21
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column21.DefaultCellStyle = DataGridViewCellStyle7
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column25.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column25.HeaderText = "Qp,nren [kWh]"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.Width = 60
        '
        'Column28
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column28.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column28.HeaderText = "Qp,ren [kWh]"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column28.Width = 60
        '
        'Column1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = "Modifica"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 80
        '
        'Column3
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = "Duplica"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.NullValue = "Elimina"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.pnlKsc)
        Me.GroupBox8.Controls.Add(Me.pnlVdesGen)
        Me.GroupBox8.Controls.Add(Me.rbtCollScamb)
        Me.GroupBox8.Controls.Add(Me.rbtCollIndip)
        Me.GroupBox8.Controls.Add(Me.rbtCollDir)
        Me.GroupBox8.Location = New System.Drawing.Point(549, 509)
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
        Me.pnlKsc.Location = New System.Drawing.Point(14, 181)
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
        Me.pnlVdesGen.Location = New System.Drawing.Point(14, 117)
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
        Me.rbtCollScamb.Location = New System.Drawing.Point(14, 84)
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
        Me.rbtCollIndip.Location = New System.Drawing.Point(14, 61)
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
        Me.rbtCollDir.Location = New System.Drawing.Point(14, 38)
        Me.rbtCollDir.Name = "rbtCollDir"
        Me.rbtCollDir.Size = New System.Drawing.Size(56, 17)
        Me.rbtCollDir.TabIndex = 0
        Me.rbtCollDir.TabStop = True
        Me.rbtCollDir.Tag = "0"
        Me.rbtCollDir.Text = "Diretto"
        Me.rbtCollDir.UseVisualStyleBackColor = True
        '
        'grdThetaWgen
        '
        Me.grdThetaWgen.AllowUserToAddRows = False
        Me.grdThetaWgen.AllowUserToDeleteRows = False
        Me.grdThetaWgen.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdThetaWgen.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaWgen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdThetaWgen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaWgen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaWgen.DefaultCellStyle = DataGridViewCellStyle14
        Me.grdThetaWgen.Location = New System.Drawing.Point(746, 509)
        Me.grdThetaWgen.Name = "grdThetaWgen"
        Me.grdThetaWgen.ReadOnly = True
        Me.grdThetaWgen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaWgen.Size = New System.Drawing.Size(300, 338)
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grdThetaWgen, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox8, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.grdGen, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grdQgn, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grpPrior, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1121, 850)
        Me.TableLayoutPanel1.TabIndex = 87
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Qgn,out [kWh]"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'Column40
        '
        Me.Column40.HeaderText = "Qgn,l [kWh]"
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
        'FrmImpRiscGen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1127, 858)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FrmImpRiscGen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di riscaldamento - Generazione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grpPrior.ResumeLayout(False)
        Me.grpPrior.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.pnlKsc.ResumeLayout(False)
        Me.pnlKsc.PerformLayout()
        Me.pnlVdesGen.ResumeLayout(False)
        Me.pnlVdesGen.PerformLayout()
        CType(Me.grdThetaWgen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents grdThetaWgen As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents pnlKsc As Panel
    Friend WithEvents txtKsc As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents pnlVdesGen As Panel
    Friend WithEvents txtVdesGen As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents rbtCollScamb As RadioButton
    Friend WithEvents rbtCollIndip As RadioButton
    Friend WithEvents rbtCollDir As RadioButton
    Friend WithEvents grdGen As DataGridView
    Friend WithEvents grdQgn As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnSu As Button
    Friend WithEvents btnGiu As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CboGen As ComboBox
    Friend WithEvents BtnAggGen As Button
    Friend WithEvents grpPrior As GroupBox
    Friend WithEvents rbtPriorCasc As RadioButton
    Friend WithEvents rbtPriorUnif As RadioButton
    Friend WithEvents Column20 As DataGridViewTextBoxColumn
    Friend WithEvents Column19 As DataGridViewTextBoxColumn
    Friend WithEvents Column21 As DataGridViewTextBoxColumn
    Friend WithEvents Column23 As DataGridViewTextBoxColumn
    Friend WithEvents Column24 As DataGridViewTextBoxColumn
    Friend WithEvents Column22 As DataGridViewTextBoxColumn
    Friend WithEvents Column25 As DataGridViewTextBoxColumn
    Friend WithEvents Column28 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewButtonColumn
    Friend WithEvents Column3 As DataGridViewButtonColumn
    Friend WithEvents Column2 As DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents Column40 As DataGridViewTextBoxColumn
    Friend WithEvents Column26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents Column27 As DataGridViewTextBoxColumn
End Class
