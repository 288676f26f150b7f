<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpElem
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GrpArchEmiss = New System.Windows.Forms.GroupBox()
        Me.CboArchEmiss = New System.Windows.Forms.ComboBox()
        Me.GrdEmissArch = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GrpEmissProg = New System.Windows.Forms.GroupBox()
        Me.GrdEmissProg = New System.Windows.Forms.DataGridView()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbtBservRisc = New System.Windows.Forms.RadioButton()
        Me.RbtBservRaffr = New System.Windows.Forms.RadioButton()
        Me.GrpEmiss = New System.Windows.Forms.GroupBox()
        Me.PnlEtaE = New System.Windows.Forms.Panel()
        Me.lblEtaE = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnSalva = New System.Windows.Forms.Button()
        Me.CboEmiss = New System.Windows.Forms.ComboBox()
        Me.BtnProg = New System.Windows.Forms.Button()
        Me.CboTipo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtDescr = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PnlB = New System.Windows.Forms.Panel()
        Me.TxtB = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtN = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ChkCalc = New System.Windows.Forms.CheckBox()
        Me.TxtPhiEdes = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtThetaRdes = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtThetaFdes = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ChkRifl = New System.Windows.Forms.CheckBox()
        Me.PnlPannelli = New System.Windows.Forms.Panel()
        Me.ChkPannDisacc = New System.Windows.Forms.CheckBox()
        Me.ChkBdisp = New System.Windows.Forms.CheckBox()
        Me.PnlU = New System.Windows.Forms.Panel()
        Me.TxtFemb = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TxtUest = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TxtUint = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.pnlWvn = New System.Windows.Forms.Panel()
        Me.ChkFunzEmiss = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtWauxE = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboGen = New System.Windows.Forms.ComboBox()
        Me.CboVentRaffr = New System.Windows.Forms.ComboBox()
        Me.cboVent = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CboArchGen = New System.Windows.Forms.ComboBox()
        Me.GrdGenArch = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BtnAggGen = New System.Windows.Forms.Button()
        Me.CboProgGen = New System.Windows.Forms.ComboBox()
        Me.GrdGenProg = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn8 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RbtBgenAcs = New System.Windows.Forms.RadioButton()
        Me.RbtBgenRisc = New System.Windows.Forms.RadioButton()
        Me.RbtBgenRaffr = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GrpArchEmiss.SuspendLayout()
        CType(Me.GrdEmissArch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpEmissProg.SuspendLayout()
        CType(Me.GrdEmissProg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GrpEmiss.SuspendLayout()
        Me.PnlEtaE.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PnlB.SuspendLayout()
        Me.PnlPannelli.SuspendLayout()
        Me.PnlU.SuspendLayout()
        Me.pnlWvn.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GrdGenArch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.GrdGenProg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1179, 786)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1171, 760)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Terminali di emissione"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.GrpArchEmiss, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GrpEmissProg, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GrpEmiss, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1168, 760)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'GrpArchEmiss
        '
        Me.GrpArchEmiss.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpArchEmiss.Controls.Add(Me.CboArchEmiss)
        Me.GrpArchEmiss.Controls.Add(Me.GrdEmissArch)
        Me.GrpArchEmiss.Location = New System.Drawing.Point(3, 410)
        Me.GrpArchEmiss.Name = "GrpArchEmiss"
        Me.GrpArchEmiss.Size = New System.Drawing.Size(833, 347)
        Me.GrpArchEmiss.TabIndex = 8
        Me.GrpArchEmiss.TabStop = False
        Me.GrpArchEmiss.Text = "Archivio terminali"
        '
        'CboArchEmiss
        '
        Me.CboArchEmiss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboArchEmiss.FormattingEnabled = True
        Me.CboArchEmiss.Items.AddRange(New Object() {"Tutti i terminali"})
        Me.CboArchEmiss.Location = New System.Drawing.Point(7, 19)
        Me.CboArchEmiss.Name = "CboArchEmiss"
        Me.CboArchEmiss.Size = New System.Drawing.Size(309, 21)
        Me.CboArchEmiss.TabIndex = 24
        '
        'GrdEmissArch
        '
        Me.GrdEmissArch.AllowUserToAddRows = False
        Me.GrdEmissArch.AllowUserToDeleteRows = False
        Me.GrdEmissArch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdEmissArch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdEmissArch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdEmissArch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdEmissArch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewButtonColumn1, Me.DataGridViewButtonColumn2, Me.Column2})
        Me.GrdEmissArch.Location = New System.Drawing.Point(7, 46)
        Me.GrdEmissArch.Name = "GrdEmissArch"
        Me.GrdEmissArch.ReadOnly = True
        Me.GrdEmissArch.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdEmissArch.Size = New System.Drawing.Size(820, 295)
        Me.GrdEmissArch.TabIndex = 7
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn2.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn3.HeaderText = "Potenza  [kW]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewButtonColumn1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = "Modifica"
        Me.DataGridViewButtonColumn1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewButtonColumn1.HeaderText = ""
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.ReadOnly = True
        Me.DataGridViewButtonColumn1.Width = 80
        '
        'DataGridViewButtonColumn2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = "Elimina"
        Me.DataGridViewButtonColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewButtonColumn2.HeaderText = ""
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.ReadOnly = True
        Me.DataGridViewButtonColumn2.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = "Inserisci"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column2.HeaderText = "Inserisci nel progetto"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'GrpEmissProg
        '
        Me.GrpEmissProg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpEmissProg.Controls.Add(Me.GrdEmissProg)
        Me.GrpEmissProg.Location = New System.Drawing.Point(3, 58)
        Me.GrpEmissProg.Name = "GrpEmissProg"
        Me.GrpEmissProg.Size = New System.Drawing.Size(833, 346)
        Me.GrpEmissProg.TabIndex = 9
        Me.GrpEmissProg.TabStop = False
        Me.GrpEmissProg.Text = "Terminali di emissione nel progetto"
        '
        'GrdEmissProg
        '
        Me.GrdEmissProg.AllowUserToAddRows = False
        Me.GrdEmissProg.AllowUserToDeleteRows = False
        Me.GrdEmissProg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdEmissProg.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdEmissProg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdEmissProg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdEmissProg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column10, Me.Column12, Me.Column1})
        Me.GrdEmissProg.Location = New System.Drawing.Point(7, 19)
        Me.GrdEmissProg.Name = "GrdEmissProg"
        Me.GrdEmissProg.ReadOnly = True
        Me.GrdEmissProg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdEmissProg.Size = New System.Drawing.Size(820, 320)
        Me.GrdEmissProg.TabIndex = 6
        '
        'Column13
        '
        Me.Column13.HeaderText = "Tipo"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 60
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn5.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn6.HeaderText = "Potenza  [kW]"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'Column10
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.NullValue = "Modifica"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column10.HeaderText = ""
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 80
        '
        'Column12
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = "Elimina"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column12.HeaderText = ""
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 80
        '
        'Column1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = "Salva"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column1.HeaderText = "Salva in archivio"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 80
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtBservRisc)
        Me.GroupBox1.Controls.Add(Me.RbtBservRaffr)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 49)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Servizio"
        '
        'RbtBservRisc
        '
        Me.RbtBservRisc.AutoSize = True
        Me.RbtBservRisc.Checked = True
        Me.RbtBservRisc.Location = New System.Drawing.Point(22, 20)
        Me.RbtBservRisc.Name = "RbtBservRisc"
        Me.RbtBservRisc.Size = New System.Drawing.Size(95, 17)
        Me.RbtBservRisc.TabIndex = 28
        Me.RbtBservRisc.TabStop = True
        Me.RbtBservRisc.Tag = "0"
        Me.RbtBservRisc.Text = "Riscaldamento"
        Me.RbtBservRisc.UseVisualStyleBackColor = True
        '
        'RbtBservRaffr
        '
        Me.RbtBservRaffr.AutoSize = True
        Me.RbtBservRaffr.Location = New System.Drawing.Point(159, 20)
        Me.RbtBservRaffr.Name = "RbtBservRaffr"
        Me.RbtBservRaffr.Size = New System.Drawing.Size(100, 17)
        Me.RbtBservRaffr.TabIndex = 27
        Me.RbtBservRaffr.TabStop = True
        Me.RbtBservRaffr.Tag = "3"
        Me.RbtBservRaffr.Text = "Raffrescamento"
        Me.RbtBservRaffr.UseVisualStyleBackColor = True
        '
        'GrpEmiss
        '
        Me.GrpEmiss.Controls.Add(Me.PnlEtaE)
        Me.GrpEmiss.Controls.Add(Me.BtnSalva)
        Me.GrpEmiss.Controls.Add(Me.CboEmiss)
        Me.GrpEmiss.Controls.Add(Me.BtnProg)
        Me.GrpEmiss.Controls.Add(Me.CboTipo)
        Me.GrpEmiss.Controls.Add(Me.Label1)
        Me.GrpEmiss.Controls.Add(Me.TxtDescr)
        Me.GrpEmiss.Controls.Add(Me.GroupBox2)
        Me.GrpEmiss.Controls.Add(Me.ChkRifl)
        Me.GrpEmiss.Controls.Add(Me.PnlPannelli)
        Me.GrpEmiss.Controls.Add(Me.pnlWvn)
        Me.GrpEmiss.ForeColor = System.Drawing.Color.Black
        Me.GrpEmiss.Location = New System.Drawing.Point(842, 3)
        Me.GrpEmiss.Name = "GrpEmiss"
        Me.TableLayoutPanel1.SetRowSpan(Me.GrpEmiss, 3)
        Me.GrpEmiss.Size = New System.Drawing.Size(323, 533)
        Me.GrpEmiss.TabIndex = 7
        Me.GrpEmiss.TabStop = False
        Me.GrpEmiss.Text = "Terminale di emissione"
        '
        'PnlEtaE
        '
        Me.PnlEtaE.Controls.Add(Me.lblEtaE)
        Me.PnlEtaE.Controls.Add(Me.Label6)
        Me.PnlEtaE.Location = New System.Drawing.Point(7, 113)
        Me.PnlEtaE.Name = "PnlEtaE"
        Me.PnlEtaE.Size = New System.Drawing.Size(203, 32)
        Me.PnlEtaE.TabIndex = 27
        Me.PnlEtaE.Visible = False
        '
        'lblEtaE
        '
        Me.lblEtaE.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaE.Location = New System.Drawing.Point(132, 7)
        Me.lblEtaE.Name = "lblEtaE"
        Me.lblEtaE.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaE.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Rendimento di emissione"
        '
        'BtnSalva
        '
        Me.BtnSalva.Location = New System.Drawing.Point(235, 487)
        Me.BtnSalva.Name = "BtnSalva"
        Me.BtnSalva.Size = New System.Drawing.Size(80, 40)
        Me.BtnSalva.TabIndex = 26
        Me.BtnSalva.Text = "Salva in archivio"
        Me.BtnSalva.UseVisualStyleBackColor = True
        '
        'CboEmiss
        '
        Me.CboEmiss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEmiss.FormattingEnabled = True
        Me.CboEmiss.Location = New System.Drawing.Point(6, 63)
        Me.CboEmiss.Name = "CboEmiss"
        Me.CboEmiss.Size = New System.Drawing.Size(309, 21)
        Me.CboEmiss.TabIndex = 23
        '
        'BtnProg
        '
        Me.BtnProg.Location = New System.Drawing.Point(7, 487)
        Me.BtnProg.Name = "BtnProg"
        Me.BtnProg.Size = New System.Drawing.Size(80, 40)
        Me.BtnProg.TabIndex = 25
        Me.BtnProg.Text = "Inserisci nel progetto"
        Me.BtnProg.UseVisualStyleBackColor = True
        '
        'CboTipo
        '
        Me.CboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipo.FormattingEnabled = True
        Me.CboTipo.Location = New System.Drawing.Point(6, 90)
        Me.CboTipo.Name = "CboTipo"
        Me.CboTipo.Size = New System.Drawing.Size(309, 21)
        Me.CboTipo.TabIndex = 24
        Me.CboTipo.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Descrizione"
        '
        'TxtDescr
        '
        Me.TxtDescr.Location = New System.Drawing.Point(6, 37)
        Me.TxtDescr.Name = "TxtDescr"
        Me.TxtDescr.Size = New System.Drawing.Size(310, 20)
        Me.TxtDescr.TabIndex = 21
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PnlB)
        Me.GroupBox2.Controls.Add(Me.TxtN)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.ChkCalc)
        Me.GroupBox2.Controls.Add(Me.TxtPhiEdes)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.TxtThetaRdes)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TxtThetaFdes)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 294)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(309, 187)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        '
        'PnlB
        '
        Me.PnlB.Controls.Add(Me.TxtB)
        Me.PnlB.Controls.Add(Me.Label16)
        Me.PnlB.Location = New System.Drawing.Point(7, 148)
        Me.PnlB.Name = "PnlB"
        Me.PnlB.Size = New System.Drawing.Size(239, 31)
        Me.PnlB.TabIndex = 28
        Me.PnlB.Visible = False
        '
        'TxtB
        '
        Me.TxtB.Location = New System.Drawing.Point(111, 6)
        Me.TxtB.Name = "TxtB"
        Me.TxtB.Size = New System.Drawing.Size(50, 20)
        Me.TxtB.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 1)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 26)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Costante B della " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "curva caratteristica"
        '
        'TxtN
        '
        Me.TxtN.Location = New System.Drawing.Point(118, 122)
        Me.TxtN.Name = "TxtN"
        Me.TxtN.Size = New System.Drawing.Size(50, 20)
        Me.TxtN.TabIndex = 27
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 117)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 26)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Esponente n della" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "curva caratteristica"
        '
        'ChkCalc
        '
        Me.ChkCalc.AutoSize = True
        Me.ChkCalc.Location = New System.Drawing.Point(204, 88)
        Me.ChkCalc.Name = "ChkCalc"
        Me.ChkCalc.Size = New System.Drawing.Size(60, 17)
        Me.ChkCalc.TabIndex = 24
        Me.ChkCalc.Text = "calcola"
        Me.ChkCalc.UseVisualStyleBackColor = True
        '
        'TxtPhiEdes
        '
        Me.TxtPhiEdes.Location = New System.Drawing.Point(118, 86)
        Me.TxtPhiEdes.Name = "TxtPhiEdes"
        Me.TxtPhiEdes.Size = New System.Drawing.Size(50, 20)
        Me.TxtPhiEdes.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(174, 89)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "kW"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 39)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Potenza termica di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "progetto delle unità" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "terminali"
        '
        'TxtThetaRdes
        '
        Me.TxtThetaRdes.Location = New System.Drawing.Point(118, 49)
        Me.TxtThetaRdes.Name = "TxtThetaRdes"
        Me.TxtThetaRdes.Size = New System.Drawing.Size(50, 20)
        Me.TxtThetaRdes.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(174, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "°C"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 26)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Temperatura di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ritorno di progetto"
        '
        'TxtThetaFdes
        '
        Me.TxtThetaFdes.Location = New System.Drawing.Point(118, 12)
        Me.TxtThetaFdes.Name = "TxtThetaFdes"
        Me.TxtThetaFdes.Size = New System.Drawing.Size(50, 20)
        Me.TxtThetaFdes.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(174, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "°C"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 26)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Temperatura di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mandata di progetto"
        '
        'ChkRifl
        '
        Me.ChkRifl.Location = New System.Drawing.Point(228, 115)
        Me.ChkRifl.Name = "ChkRifl"
        Me.ChkRifl.Size = New System.Drawing.Size(70, 31)
        Me.ChkRifl.TabIndex = 10
        Me.ChkRifl.Text = "Parete riflettente"
        Me.ChkRifl.UseVisualStyleBackColor = True
        Me.ChkRifl.Visible = False
        '
        'PnlPannelli
        '
        Me.PnlPannelli.Controls.Add(Me.ChkPannDisacc)
        Me.PnlPannelli.Controls.Add(Me.ChkBdisp)
        Me.PnlPannelli.Controls.Add(Me.PnlU)
        Me.PnlPannelli.Location = New System.Drawing.Point(7, 148)
        Me.PnlPannelli.Name = "PnlPannelli"
        Me.PnlPannelli.Size = New System.Drawing.Size(309, 150)
        Me.PnlPannelli.TabIndex = 20
        Me.PnlPannelli.Visible = False
        '
        'ChkPannDisacc
        '
        Me.ChkPannDisacc.AutoSize = True
        Me.ChkPannDisacc.Location = New System.Drawing.Point(30, 4)
        Me.ChkPannDisacc.Name = "ChkPannDisacc"
        Me.ChkPannDisacc.Size = New System.Drawing.Size(194, 17)
        Me.ChkPannDisacc.TabIndex = 22
        Me.ChkPannDisacc.Text = "Pannelli disaccoppiati termicamente"
        Me.ChkPannDisacc.UseVisualStyleBackColor = True
        '
        'ChkBdisp
        '
        Me.ChkBdisp.AutoSize = True
        Me.ChkBdisp.Location = New System.Drawing.Point(30, 28)
        Me.ChkBdisp.Name = "ChkBdisp"
        Me.ChkBdisp.Size = New System.Drawing.Size(213, 17)
        Me.ChkBdisp.TabIndex = 0
        Me.ChkBdisp.Text = "Pannelli annegati in strutture disperdenti"
        Me.ChkBdisp.UseVisualStyleBackColor = True
        '
        'PnlU
        '
        Me.PnlU.Controls.Add(Me.TxtFemb)
        Me.PnlU.Controls.Add(Me.Label33)
        Me.PnlU.Controls.Add(Me.Label60)
        Me.PnlU.Controls.Add(Me.TxtUest)
        Me.PnlU.Controls.Add(Me.Label61)
        Me.PnlU.Controls.Add(Me.TxtUint)
        Me.PnlU.Controls.Add(Me.Label18)
        Me.PnlU.Controls.Add(Me.Label55)
        Me.PnlU.Location = New System.Drawing.Point(3, 52)
        Me.PnlU.Name = "PnlU"
        Me.PnlU.Size = New System.Drawing.Size(306, 93)
        Me.PnlU.TabIndex = 21
        Me.PnlU.Visible = False
        '
        'TxtFemb
        '
        Me.TxtFemb.Location = New System.Drawing.Point(200, 70)
        Me.TxtFemb.Name = "TxtFemb"
        Me.TxtFemb.Size = New System.Drawing.Size(50, 20)
        Me.TxtFemb.TabIndex = 22
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(84, 73)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(110, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "Coefficiente correttivo"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(251, 42)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(41, 13)
        Me.Label60.TabIndex = 19
        Me.Label60.Text = "W/m²K"
        '
        'TxtUest
        '
        Me.TxtUest.Location = New System.Drawing.Point(200, 39)
        Me.TxtUest.Name = "TxtUest"
        Me.TxtUest.Size = New System.Drawing.Size(50, 20)
        Me.TxtUest.TabIndex = 20
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(6, 35)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(188, 26)
        Me.Label61.TabIndex = 18
        Me.Label61.Text = "Trasmittanza della parte di struttura dal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "lato esterno rispetto all'asse" & _
    " dei tubi"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUint
        '
        Me.TxtUint.Location = New System.Drawing.Point(200, 8)
        Me.TxtUint.Name = "TxtUint"
        Me.TxtUint.Size = New System.Drawing.Size(50, 20)
        Me.TxtUint.TabIndex = 17
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(251, 11)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "W/m²K"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(6, 4)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(188, 26)
        Me.Label55.TabIndex = 15
        Me.Label55.Text = "Trasmittanza della parte di struttura dal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "lato interno rispetto all'asse de" & _
    "i tubi"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlWvn
        '
        Me.pnlWvn.Controls.Add(Me.ChkFunzEmiss)
        Me.pnlWvn.Controls.Add(Me.Label4)
        Me.pnlWvn.Controls.Add(Me.TxtWauxE)
        Me.pnlWvn.Controls.Add(Me.Label10)
        Me.pnlWvn.Controls.Add(Me.Label12)
        Me.pnlWvn.Controls.Add(Me.cboGen)
        Me.pnlWvn.Controls.Add(Me.CboVentRaffr)
        Me.pnlWvn.Controls.Add(Me.cboVent)
        Me.pnlWvn.Location = New System.Drawing.Point(4, 155)
        Me.pnlWvn.Name = "pnlWvn"
        Me.pnlWvn.Size = New System.Drawing.Size(312, 118)
        Me.pnlWvn.TabIndex = 17
        Me.pnlWvn.Visible = False
        '
        'ChkFunzEmiss
        '
        Me.ChkFunzEmiss.AutoSize = True
        Me.ChkFunzEmiss.Location = New System.Drawing.Point(135, 87)
        Me.ChkFunzEmiss.Name = "ChkFunzEmiss"
        Me.ChkFunzEmiss.Size = New System.Drawing.Size(158, 17)
        Me.ChkFunzEmiss.TabIndex = 18
        Me.ChkFunzEmiss.Text = "Funzionamento intermittente"
        Me.ChkFunzEmiss.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(60, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Portata d'aria"
        '
        'TxtWauxE
        '
        Me.TxtWauxE.Location = New System.Drawing.Point(135, 55)
        Me.TxtWauxE.Name = "TxtWauxE"
        Me.TxtWauxE.Size = New System.Drawing.Size(50, 20)
        Me.TxtWauxE.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(191, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "W"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(27, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Fabbisogno elettrico"
        '
        'cboGen
        '
        Me.cboGen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGen.FormattingEnabled = True
        Me.cboGen.Items.AddRange(New Object() {"1500", "2500", "3000", "4000", "6000", "8000"})
        Me.cboGen.Location = New System.Drawing.Point(137, 18)
        Me.cboGen.Name = "cboGen"
        Me.cboGen.Size = New System.Drawing.Size(106, 21)
        Me.cboGen.TabIndex = 17
        Me.cboGen.Tag = "1"
        '
        'CboVentRaffr
        '
        Me.CboVentRaffr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVentRaffr.FormattingEnabled = True
        Me.CboVentRaffr.Items.AddRange(New Object() {"Fino a 200 m³/h", "200-400 m³/h", "400-600 m³/h", "1500 m³/h", "2500 m³/h", "3000 m³/h", "4000 m³/h", "6000 m³/h", "8000 m³/h"})
        Me.CboVentRaffr.Location = New System.Drawing.Point(135, 18)
        Me.CboVentRaffr.Name = "CboVentRaffr"
        Me.CboVentRaffr.Size = New System.Drawing.Size(106, 21)
        Me.CboVentRaffr.TabIndex = 19
        Me.CboVentRaffr.Tag = "3"
        '
        'cboVent
        '
        Me.cboVent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVent.FormattingEnabled = True
        Me.cboVent.Items.AddRange(New Object() {"Fino a 200 m³/h", "200-400 m³/h", "400-600 m³/h"})
        Me.cboVent.Location = New System.Drawing.Point(135, 18)
        Me.cboVent.Name = "cboVent"
        Me.cboVent.Size = New System.Drawing.Size(106, 21)
        Me.cboVent.TabIndex = 16
        Me.cboVent.Tag = "0"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1171, 760)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Generatori"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox5, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1168, 760)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.CboArchGen)
        Me.GroupBox3.Controls.Add(Me.GrdGenArch)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 410)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1162, 347)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Archivio generatori"
        '
        'CboArchGen
        '
        Me.CboArchGen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboArchGen.FormattingEnabled = True
        Me.CboArchGen.Items.AddRange(New Object() {"Tutti i terminali"})
        Me.CboArchGen.Location = New System.Drawing.Point(7, 19)
        Me.CboArchGen.Name = "CboArchGen"
        Me.CboArchGen.Size = New System.Drawing.Size(309, 21)
        Me.CboArchGen.TabIndex = 24
        '
        'GrdGenArch
        '
        Me.GrdGenArch.AllowUserToAddRows = False
        Me.GrdGenArch.AllowUserToDeleteRows = False
        Me.GrdGenArch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdGenArch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdGenArch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdGenArch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdGenArch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewButtonColumn3, Me.DataGridViewButtonColumn4, Me.DataGridViewButtonColumn5})
        Me.GrdGenArch.Location = New System.Drawing.Point(7, 46)
        Me.GrdGenArch.Name = "GrdGenArch"
        Me.GrdGenArch.ReadOnly = True
        Me.GrdGenArch.Size = New System.Drawing.Size(1149, 295)
        Me.GrdGenArch.TabIndex = 7
        Me.GrdGenArch.Tag = "1"
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn4.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 120
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn8.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn9.HeaderText = "Potenza  [kW]"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.HeaderText = ""
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.ReadOnly = True
        Me.DataGridViewButtonColumn3.Width = 80
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.HeaderText = ""
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        Me.DataGridViewButtonColumn4.ReadOnly = True
        Me.DataGridViewButtonColumn4.Width = 80
        '
        'DataGridViewButtonColumn5
        '
        Me.DataGridViewButtonColumn5.HeaderText = "Inserisci nel progetto"
        Me.DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        Me.DataGridViewButtonColumn5.ReadOnly = True
        Me.DataGridViewButtonColumn5.Width = 80
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.BtnAggGen)
        Me.GroupBox4.Controls.Add(Me.CboProgGen)
        Me.GroupBox4.Controls.Add(Me.GrdGenProg)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 58)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1162, 346)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Generatori nel progetto"
        '
        'BtnAggGen
        '
        Me.BtnAggGen.Enabled = False
        Me.BtnAggGen.Location = New System.Drawing.Point(362, 19)
        Me.BtnAggGen.Name = "BtnAggGen"
        Me.BtnAggGen.Size = New System.Drawing.Size(80, 40)
        Me.BtnAggGen.TabIndex = 26
        Me.BtnAggGen.Text = "Aggiungi nuovo"
        Me.BtnAggGen.UseVisualStyleBackColor = True
        '
        'CboProgGen
        '
        Me.CboProgGen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboProgGen.FormattingEnabled = True
        Me.CboProgGen.Items.AddRange(New Object() {"Tutti i terminali"})
        Me.CboProgGen.Location = New System.Drawing.Point(7, 30)
        Me.CboProgGen.Name = "CboProgGen"
        Me.CboProgGen.Size = New System.Drawing.Size(309, 21)
        Me.CboProgGen.TabIndex = 25
        '
        'GrdGenProg
        '
        Me.GrdGenProg.AllowUserToAddRows = False
        Me.GrdGenProg.AllowUserToDeleteRows = False
        Me.GrdGenProg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdGenProg.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdGenProg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdGenProg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdGenProg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewButtonColumn6, Me.DataGridViewButtonColumn7, Me.DataGridViewButtonColumn8})
        Me.GrdGenProg.Location = New System.Drawing.Point(7, 72)
        Me.GrdGenProg.Name = "GrdGenProg"
        Me.GrdGenProg.ReadOnly = True
        Me.GrdGenProg.Size = New System.Drawing.Size(1149, 267)
        Me.GrdGenProg.TabIndex = 6
        Me.GrdGenProg.Tag = "0"
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn10.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 120
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn12.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn13.HeaderText = "Potenza  [kW]"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 80
        '
        'DataGridViewButtonColumn6
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.NullValue = "Modifica"
        Me.DataGridViewButtonColumn6.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewButtonColumn6.HeaderText = ""
        Me.DataGridViewButtonColumn6.Name = "DataGridViewButtonColumn6"
        Me.DataGridViewButtonColumn6.ReadOnly = True
        Me.DataGridViewButtonColumn6.Width = 80
        '
        'DataGridViewButtonColumn7
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.NullValue = "Elimina"
        Me.DataGridViewButtonColumn7.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewButtonColumn7.HeaderText = ""
        Me.DataGridViewButtonColumn7.Name = "DataGridViewButtonColumn7"
        Me.DataGridViewButtonColumn7.ReadOnly = True
        Me.DataGridViewButtonColumn7.Width = 80
        '
        'DataGridViewButtonColumn8
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.NullValue = "Salva"
        Me.DataGridViewButtonColumn8.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewButtonColumn8.HeaderText = "Salva in archivio"
        Me.DataGridViewButtonColumn8.Name = "DataGridViewButtonColumn8"
        Me.DataGridViewButtonColumn8.ReadOnly = True
        Me.DataGridViewButtonColumn8.Width = 80
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RbtBgenAcs)
        Me.GroupBox5.Controls.Add(Me.RbtBgenRisc)
        Me.GroupBox5.Controls.Add(Me.RbtBgenRaffr)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(442, 49)
        Me.GroupBox5.TabIndex = 10
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Servizio"
        '
        'RbtBgenAcs
        '
        Me.RbtBgenAcs.AutoSize = True
        Me.RbtBgenAcs.Location = New System.Drawing.Point(295, 20)
        Me.RbtBgenAcs.Name = "RbtBgenAcs"
        Me.RbtBgenAcs.Size = New System.Drawing.Size(127, 17)
        Me.RbtBgenAcs.TabIndex = 29
        Me.RbtBgenAcs.TabStop = True
        Me.RbtBgenAcs.Tag = "1"
        Me.RbtBgenAcs.Text = "Acqua calda sanitaria"
        Me.RbtBgenAcs.UseVisualStyleBackColor = True
        '
        'RbtBgenRisc
        '
        Me.RbtBgenRisc.AutoSize = True
        Me.RbtBgenRisc.Checked = True
        Me.RbtBgenRisc.Location = New System.Drawing.Point(21, 20)
        Me.RbtBgenRisc.Name = "RbtBgenRisc"
        Me.RbtBgenRisc.Size = New System.Drawing.Size(95, 17)
        Me.RbtBgenRisc.TabIndex = 28
        Me.RbtBgenRisc.TabStop = True
        Me.RbtBgenRisc.Tag = "0"
        Me.RbtBgenRisc.Text = "Riscaldamento"
        Me.RbtBgenRisc.UseVisualStyleBackColor = True
        '
        'RbtBgenRaffr
        '
        Me.RbtBgenRaffr.AutoSize = True
        Me.RbtBgenRaffr.Location = New System.Drawing.Point(158, 20)
        Me.RbtBgenRaffr.Name = "RbtBgenRaffr"
        Me.RbtBgenRaffr.Size = New System.Drawing.Size(100, 17)
        Me.RbtBgenRaffr.TabIndex = 27
        Me.RbtBgenRaffr.TabStop = True
        Me.RbtBgenRaffr.Tag = "3"
        Me.RbtBgenRaffr.Text = "Raffrescamento"
        Me.RbtBgenRaffr.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 575)
        Me.Panel1.TabIndex = 1
        '
        'FrmImpElem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1191, 796)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmImpElem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Elementi impianti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GrpArchEmiss.ResumeLayout(False)
        CType(Me.GrdEmissArch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpEmissProg.ResumeLayout(False)
        CType(Me.GrdEmissProg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GrpEmiss.ResumeLayout(False)
        Me.GrpEmiss.PerformLayout()
        Me.PnlEtaE.ResumeLayout(False)
        Me.PnlEtaE.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PnlB.ResumeLayout(False)
        Me.PnlB.PerformLayout()
        Me.PnlPannelli.ResumeLayout(False)
        Me.PnlPannelli.PerformLayout()
        Me.PnlU.ResumeLayout(False)
        Me.PnlU.PerformLayout()
        Me.pnlWvn.ResumeLayout(False)
        Me.pnlWvn.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GrdGenArch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.GrdGenProg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GrdEmissProg As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GrpEmiss As System.Windows.Forms.GroupBox
    Friend WithEvents CboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents CboEmiss As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDescr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PnlB As System.Windows.Forms.Panel
    Friend WithEvents TxtB As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtN As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ChkCalc As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPhiEdes As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtThetaRdes As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtThetaFdes As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ChkRifl As System.Windows.Forms.CheckBox
    Friend WithEvents lblEtaE As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlWvn As System.Windows.Forms.Panel
    Friend WithEvents ChkFunzEmiss As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtWauxE As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboGen As System.Windows.Forms.ComboBox
    Friend WithEvents cboVent As System.Windows.Forms.ComboBox
    Friend WithEvents PnlPannelli As System.Windows.Forms.Panel
    Friend WithEvents ChkPannDisacc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBdisp As System.Windows.Forms.CheckBox
    Friend WithEvents PnlU As System.Windows.Forms.Panel
    Friend WithEvents TxtFemb As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents TxtUest As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents TxtUint As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents GrpArchEmiss As System.Windows.Forms.GroupBox
    Friend WithEvents GrdEmissArch As System.Windows.Forms.DataGridView
    Friend WithEvents GrpEmissProg As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSalva As System.Windows.Forms.Button
    Friend WithEvents BtnProg As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CboArchEmiss As System.Windows.Forms.ComboBox
    Friend WithEvents RbtBservRisc As System.Windows.Forms.RadioButton
    Friend WithEvents RbtBservRaffr As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PnlEtaE As System.Windows.Forms.Panel
    Friend WithEvents CboVentRaffr As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CboArchGen As System.Windows.Forms.ComboBox
    Friend WithEvents GrdGenArch As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GrdGenProg As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtBgenRisc As System.Windows.Forms.RadioButton
    Friend WithEvents RbtBgenRaffr As System.Windows.Forms.RadioButton
    Friend WithEvents RbtBgenAcs As System.Windows.Forms.RadioButton
    Friend WithEvents BtnAggGen As System.Windows.Forms.Button
    Friend WithEvents CboProgGen As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn6 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn7 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn8 As System.Windows.Forms.DataGridViewButtonColumn
End Class
