<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmTeleRisc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTeleRisc))
        Me.TxtPhiPnTot = New System.Windows.Forms.TextBox()
        Me.grdQgn = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPhiPn = New System.Windows.Forms.Label()
        Me.txtKss = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lblEtaGn = New System.Windows.Forms.Label()
        Me.txtFpRen = New System.Windows.Forms.TextBox()
        Me.btnAnn = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtBsurr1 = New System.Windows.Forms.RadioButton()
        Me.rbtBsurr0 = New System.Windows.Forms.RadioButton()
        Me.txtThetaW = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpKss = New System.Windows.Forms.GroupBox()
        Me.chkKss = New System.Windows.Forms.CheckBox()
        Me.txtFpNren = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlProtocollo = New System.Windows.Forms.Panel()
        Me.txbProtocollo = New System.Windows.Forms.TextBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.rbnCertifEPno = New System.Windows.Forms.RadioButton()
        Me.rbnCertifEPsi = New System.Windows.Forms.RadioButton()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.cboUbic = New System.Windows.Forms.ComboBox()
        Me.txtCatasto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtPhiPn = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.grpKss.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlProtocollo.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtPhiPnTot
        '
        Me.TxtPhiPnTot.Location = New System.Drawing.Point(141, 121)
        Me.TxtPhiPnTot.Name = "TxtPhiPnTot"
        Me.TxtPhiPnTot.Size = New System.Drawing.Size(50, 20)
        Me.TxtPhiPnTot.TabIndex = 100
        '
        'grdQgn
        '
        Me.grdQgn.AllowUserToAddRows = False
        Me.grdQgn.AllowUserToDeleteRows = False
        Me.grdQgn.BackgroundColor = System.Drawing.Color.White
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
        Me.grdQgn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.Column1, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.Column4, Me.Column3, Me.Column2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQgn.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdQgn.Location = New System.Drawing.Point(25, 374)
        Me.grdQgn.Name = "grdQgn"
        Me.grdQgn.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdQgn.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQgn.Size = New System.Drawing.Size(605, 343)
        Me.grdQgn.TabIndex = 98
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Qgn,out [kWh]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Fabbisogno di energia termica in uscita dal generatore"
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "FC"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Qls,gn [kWh]"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.ToolTipText = "Perdite del sottosistema di generazione"
        Me.DataGridViewTextBoxColumn21.Width = 60
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Qgn,in [kWh]"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.ToolTipText = "Fabbisogno di energia termica fornita per riscaldamento e produzione di acs"
        Me.DataGridViewTextBoxColumn22.Width = 60
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "QH,gn,in [kWh]"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn23.ToolTipText = "Fabbisogno di energia termica fornita per riscaldamento"
        Me.DataGridViewTextBoxColumn23.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Qp,nren [kWh]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "Qp,ren [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Qres [kWh]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(197, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "kW"
        '
        'lblPhiPn
        '
        Me.lblPhiPn.AutoSize = True
        Me.lblPhiPn.Location = New System.Drawing.Point(43, 115)
        Me.lblPhiPn.Name = "lblPhiPn"
        Me.lblPhiPn.Size = New System.Drawing.Size(94, 26)
        Me.lblPhiPn.TabIndex = 99
        Me.lblPhiPn.Text = "Potenza nominale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della sottostazione"
        Me.lblPhiPn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKss
        '
        Me.txtKss.Location = New System.Drawing.Point(61, 32)
        Me.txtKss.Name = "txtKss"
        Me.txtKss.Size = New System.Drawing.Size(50, 20)
        Me.txtKss.TabIndex = 103
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(117, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "W/K"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "Kss"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(450, 311)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(136, 13)
        Me.Label70.TabIndex = 106
        Me.Label70.Text = "Rendimento di generazione"
        '
        'lblEtaGn
        '
        Me.lblEtaGn.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaGn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaGn.Location = New System.Drawing.Point(497, 327)
        Me.lblEtaGn.Name = "lblEtaGn"
        Me.lblEtaGn.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaGn.TabIndex = 105
        Me.lblEtaGn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFpRen
        '
        Me.txtFpRen.Location = New System.Drawing.Point(116, 39)
        Me.txtFpRen.Name = "txtFpRen"
        Me.txtFpRen.Size = New System.Drawing.Size(50, 20)
        Me.txtFpRen.TabIndex = 108
        '
        'btnAnn
        '
        Me.btnAnn.Location = New System.Drawing.Point(529, 61)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 111
        Me.btnAnn.Tag = "-1"
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(529, 15)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 110
        Me.btnOK.Tag = "1"
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(25, 35)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescr.Size = New System.Drawing.Size(403, 20)
        Me.txtDescr.TabIndex = 112
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Descrizione"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtBsurr1)
        Me.GroupBox1.Controls.Add(Me.rbtBsurr0)
        Me.GroupBox1.Controls.Add(Me.txtThetaW)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(435, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 183)
        Me.GroupBox1.TabIndex = 114
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Temperatura media del fluido termovettore primario"
        '
        'rbtBsurr1
        '
        Me.rbtBsurr1.AutoSize = True
        Me.rbtBsurr1.Location = New System.Drawing.Point(26, 82)
        Me.rbtBsurr1.Name = "rbtBsurr1"
        Me.rbtBsurr1.Size = New System.Drawing.Size(125, 30)
        Me.rbtBsurr1.TabIndex = 108
        Me.rbtBsurr1.TabStop = True
        Me.rbtBsurr1.Tag = "1"
        Me.rbtBsurr1.Text = "Rete ad acqua calda" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "surriscaldata"
        Me.rbtBsurr1.UseVisualStyleBackColor = True
        '
        'rbtBsurr0
        '
        Me.rbtBsurr0.AutoSize = True
        Me.rbtBsurr0.Location = New System.Drawing.Point(26, 42)
        Me.rbtBsurr0.Name = "rbtBsurr0"
        Me.rbtBsurr0.Size = New System.Drawing.Size(125, 30)
        Me.rbtBsurr0.TabIndex = 107
        Me.rbtBsurr0.TabStop = True
        Me.rbtBsurr0.Tag = "0"
        Me.rbtBsurr0.Text = "Rete ad acqua calda" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bassa temperatura"
        Me.rbtBsurr0.UseVisualStyleBackColor = True
        '
        'txtThetaW
        '
        Me.txtThetaW.Location = New System.Drawing.Point(62, 132)
        Me.txtThetaW.Name = "txtThetaW"
        Me.txtThetaW.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaW.TabIndex = 105
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(118, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 106
        Me.Label4.Text = "°C"
        '
        'grpKss
        '
        Me.grpKss.Controls.Add(Me.txtKss)
        Me.grpKss.Controls.Add(Me.Label1)
        Me.grpKss.Controls.Add(Me.Label2)
        Me.grpKss.Location = New System.Drawing.Point(239, 115)
        Me.grpKss.Name = "grpKss"
        Me.grpKss.Size = New System.Drawing.Size(170, 62)
        Me.grpKss.TabIndex = 115
        Me.grpKss.TabStop = False
        Me.grpKss.Visible = False
        '
        'chkKss
        '
        Me.chkKss.AutoSize = True
        Me.chkKss.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkKss.Location = New System.Drawing.Point(247, 112)
        Me.chkKss.Name = "chkKss"
        Me.chkKss.Size = New System.Drawing.Size(130, 30)
        Me.chkKss.TabIndex = 116
        Me.chkKss.Text = "Fattore di perdita della" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sottostazione noto"
        Me.chkKss.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkKss.UseVisualStyleBackColor = True
        '
        'txtFpNren
        '
        Me.txtFpNren.Location = New System.Drawing.Point(263, 39)
        Me.txtFpNren.Name = "txtFpNren"
        Me.txtFpNren.Size = New System.Drawing.Size(50, 20)
        Me.txtFpNren.TabIndex = 118
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(47, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 119
        Me.Label7.Text = "Rinnovabile"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(176, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 120
        Me.Label8.Text = "Non rinnovabile"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pnlProtocollo)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.rbnCertifEPno)
        Me.GroupBox2.Controls.Add(Me.rbnCertifEPsi)
        Me.GroupBox2.Controls.Add(Me.txtFpNren)
        Me.GroupBox2.Controls.Add(Me.txtFpRen)
        Me.GroupBox2.Controls.Add(Me.Label123)
        Me.GroupBox2.Location = New System.Drawing.Point(25, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(403, 141)
        Me.GroupBox2.TabIndex = 121
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fattore di conversione in energia primaria del vettore energia termica da telerisc" &
    "aldamento"
        '
        'pnlProtocollo
        '
        Me.pnlProtocollo.Controls.Add(Me.txbProtocollo)
        Me.pnlProtocollo.Controls.Add(Me.Label124)
        Me.pnlProtocollo.Location = New System.Drawing.Point(193, 103)
        Me.pnlProtocollo.Name = "pnlProtocollo"
        Me.pnlProtocollo.Size = New System.Drawing.Size(178, 30)
        Me.pnlProtocollo.TabIndex = 157
        Me.pnlProtocollo.Visible = False
        '
        'txbProtocollo
        '
        Me.txbProtocollo.Location = New System.Drawing.Point(70, 6)
        Me.txbProtocollo.Name = "txbProtocollo"
        Me.txbProtocollo.Size = New System.Drawing.Size(100, 20)
        Me.txbProtocollo.TabIndex = 156
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(9, 9)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(54, 13)
        Me.Label124.TabIndex = 155
        Me.Label124.Text = "Protocollo"
        '
        'rbnCertifEPno
        '
        Me.rbnCertifEPno.AutoSize = True
        Me.rbnCertifEPno.Location = New System.Drawing.Point(345, 87)
        Me.rbnCertifEPno.Name = "rbnCertifEPno"
        Me.rbnCertifEPno.Size = New System.Drawing.Size(37, 17)
        Me.rbnCertifEPno.TabIndex = 154
        Me.rbnCertifEPno.Tag = "0"
        Me.rbnCertifEPno.Text = "no"
        Me.rbnCertifEPno.UseVisualStyleBackColor = True
        '
        'rbnCertifEPsi
        '
        Me.rbnCertifEPsi.AutoSize = True
        Me.rbnCertifEPsi.Location = New System.Drawing.Point(307, 87)
        Me.rbnCertifEPsi.Name = "rbnCertifEPsi"
        Me.rbnCertifEPsi.Size = New System.Drawing.Size(32, 17)
        Me.rbnCertifEPsi.TabIndex = 153
        Me.rbnCertifEPsi.Tag = "1"
        Me.rbnCertifEPsi.Text = "si"
        Me.rbnCertifEPsi.UseVisualStyleBackColor = True
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(18, 74)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(353, 26)
        Me.Label123.TabIndex = 152
        Me.Label123.Text = "Certificazione atta a comprovare i fattori di conversione in energia primaria" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in energia termi" &
    "ca fornita al punto di consegna dell’edificio: "
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(76, 200)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(150, 13)
        Me.Label72.TabIndex = 123
        Me.Label72.Text = "Ubicazione della sottostazione"
        '
        'cboUbic
        '
        Me.cboUbic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUbic.FormattingEnabled = True
        Me.cboUbic.Items.AddRange(New Object() {"All'esterno", "In centrale termica", "In ambiente riscaldato"})
        Me.cboUbic.Location = New System.Drawing.Point(239, 197)
        Me.cboUbic.Name = "cboUbic"
        Me.cboUbic.Size = New System.Drawing.Size(170, 21)
        Me.cboUbic.TabIndex = 122
        '
        'txtCatasto
        '
        Me.txtCatasto.Location = New System.Drawing.Point(348, 72)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New System.Drawing.Size(80, 20)
        Me.txtCatasto.TabIndex = 151
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(218, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 26)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Codice catasto regionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianti termici"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(141, 72)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 149
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(32, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 13)
        Me.Label10.TabIndex = 148
        Me.Label10.Text = "Anno di installazione"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(197, 150)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 13)
        Me.Label34.TabIndex = 153
        Me.Label34.Text = "kW"
        '
        'TxtPhiPn
        '
        Me.TxtPhiPn.Location = New System.Drawing.Point(141, 147)
        Me.TxtPhiPn.Name = "TxtPhiPn"
        Me.TxtPhiPn.Size = New System.Drawing.Size(50, 20)
        Me.TxtPhiPn.TabIndex = 152
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(47, 150)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(89, 13)
        Me.Label35.TabIndex = 154
        Me.Label35.Text = "Potenza utilizzata"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmTeleRisc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 742)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.TxtPhiPn)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txtCatasto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.cboUbic)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkKss)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.lblEtaGn)
        Me.Controls.Add(Me.TxtPhiPnTot)
        Me.Controls.Add(Me.grdQgn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblPhiPn)
        Me.Controls.Add(Me.grpKss)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTeleRisc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teleriscaldamento"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdQgn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpKss.ResumeLayout(False)
        Me.grpKss.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlProtocollo.ResumeLayout(False)
        Me.pnlProtocollo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtPhiPnTot As TextBox
    Friend WithEvents grdQgn As DataGridView
    Friend WithEvents Label3 As Label
    Friend WithEvents lblPhiPn As Label
    Friend WithEvents txtKss As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents lblEtaGn As Label
    Friend WithEvents txtFpRen As TextBox
    Friend WithEvents btnAnn As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents txtDescr As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbtBsurr0 As RadioButton
    Friend WithEvents txtThetaW As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents rbtBsurr1 As RadioButton
    Friend WithEvents grpKss As GroupBox
    Friend WithEvents chkKss As CheckBox
    Friend WithEvents txtFpNren As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Label72 As Label
    Friend WithEvents cboUbic As ComboBox
    Friend WithEvents txtCatasto As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtAnno As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents pnlProtocollo As Panel
    Friend WithEvents txbProtocollo As TextBox
    Friend WithEvents Label124 As Label
    Friend WithEvents rbnCertifEPno As RadioButton
    Friend WithEvents rbnCertifEPsi As RadioButton
    Friend WithEvents Label123 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents TxtPhiPn As TextBox
    Friend WithEvents Label35 As Label
End Class
