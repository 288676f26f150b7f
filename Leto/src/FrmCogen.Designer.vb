<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCogen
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtTipoCalc2 = New System.Windows.Forms.RadioButton()
        Me.rbtTipoCalc1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtNrUnit = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtWaux = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblEta = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblPhiPnom = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPhiTerNom = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEtaTer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEtaEl = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPhiElNom = New System.Windows.Forms.TextBox()
        Me.lblPhiEl = New System.Windows.Forms.Label()
        Me.grpCalc1 = New System.Windows.Forms.GroupBox()
        Me.grdQ1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkBaccInerz = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grdThetR = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTmax = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVol = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnAnn = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cboCombust = New System.Windows.Forms.ComboBox()
        Me.grpCalc2 = New System.Windows.Forms.GroupBox()
        Me.txtFCmin = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboTipo = New System.Windows.Forms.ComboBox()
        Me.grdQ2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpAcc = New System.Windows.Forms.GroupBox()
        Me.lblAccum = New System.Windows.Forms.Label()
        Me.txtCatasto = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblFpNrenExp = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblAlphaW = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblFpRenExp = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblAlphaQ = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpCalc1.SuspendLayout()
        CType(Me.grdQ1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdThetR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCalc2.SuspendLayout()
        CType(Me.grdQ2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAcc.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtTipoCalc2)
        Me.GroupBox1.Controls.Add(Me.rbtTipoCalc1)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(217, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Metodo di calcolo"
        '
        'rbtTipoCalc2
        '
        Me.rbtTipoCalc2.AutoSize = True
        Me.rbtTipoCalc2.Location = New System.Drawing.Point(16, 61)
        Me.rbtTipoCalc2.Name = "rbtTipoCalc2"
        Me.rbtTipoCalc2.Size = New System.Drawing.Size(190, 17)
        Me.rbtTipoCalc2.TabIndex = 101
        Me.rbtTipoCalc2.Tag = "2"
        Me.rbtTipoCalc2.Text = "Metodo del profilo di carico mensile"
        Me.rbtTipoCalc2.UseVisualStyleBackColor = True
        '
        'rbtTipoCalc1
        '
        Me.rbtTipoCalc1.AutoSize = True
        Me.rbtTipoCalc1.Location = New System.Drawing.Point(16, 29)
        Me.rbtTipoCalc1.Name = "rbtTipoCalc1"
        Me.rbtTipoCalc1.Size = New System.Drawing.Size(179, 17)
        Me.rbtTipoCalc1.TabIndex = 100
        Me.rbtTipoCalc1.Tag = "1"
        Me.rbtTipoCalc1.Text = "Metodo del contributo frazionario"
        Me.rbtTipoCalc1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtNrUnit)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtWaux)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.lblEta)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.lblPhiPnom)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblPhiTerNom)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtEtaTer)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtEtaEl)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtPhiElNom)
        Me.GroupBox2.Controls.Add(Me.lblPhiEl)
        Me.GroupBox2.Location = New System.Drawing.Point(254, 57)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(710, 96)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'txtNrUnit
        '
        Me.txtNrUnit.Location = New System.Drawing.Point(611, 68)
        Me.txtNrUnit.Name = "txtNrUnit"
        Me.txtNrUnit.Size = New System.Drawing.Size(50, 20)
        Me.txtNrUnit.TabIndex = 130
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(662, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 129
        Me.Label14.Text = "kW"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(527, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 108
        Me.Label10.Text = "Numero di unità"
        '
        'txtWaux
        '
        Me.txtWaux.Location = New System.Drawing.Point(611, 37)
        Me.txtWaux.Name = "txtWaux"
        Me.txtWaux.Size = New System.Drawing.Size(50, 20)
        Me.txtWaux.TabIndex = 128
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(542, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 13)
        Me.Label16.TabIndex = 127
        Me.Label16.Text = "Potenza degli ausiliari elettrici"
        '
        'lblEta
        '
        Me.lblEta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta.Location = New System.Drawing.Point(198, 67)
        Me.lblEta.Name = "lblEta"
        Me.lblEta.Size = New System.Drawing.Size(50, 20)
        Me.lblEta.TabIndex = 113
        Me.lblEta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(56, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(136, 13)
        Me.Label15.TabIndex = 112
        Me.Label15.Text = "Rendimento di generazione"
        '
        'lblPhiPnom
        '
        Me.lblPhiPnom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPhiPnom.Location = New System.Drawing.Point(434, 67)
        Me.lblPhiPnom.Name = "lblPhiPnom"
        Me.lblPhiPnom.Size = New System.Drawing.Size(50, 20)
        Me.lblPhiPnom.TabIndex = 111
        Me.lblPhiPnom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(490, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 110
        Me.Label7.Text = "kW"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(258, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 13)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Potenza di combustione nominale"
        '
        'lblPhiTerNom
        '
        Me.lblPhiTerNom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPhiTerNom.Location = New System.Drawing.Point(434, 40)
        Me.lblPhiTerNom.Name = "lblPhiTerNom"
        Me.lblPhiTerNom.Size = New System.Drawing.Size(50, 20)
        Me.lblPhiTerNom.TabIndex = 108
        Me.lblPhiTerNom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(490, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "kW"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(295, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 13)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "Potenza termica nominale"
        '
        'txtEtaTer
        '
        Me.txtEtaTer.Location = New System.Drawing.Point(198, 41)
        Me.txtEtaTer.Name = "txtEtaTer"
        Me.txtEtaTer.Size = New System.Drawing.Size(50, 20)
        Me.txtEtaTer.TabIndex = 104
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(187, 13)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "Rendimento termico a carico nominale"
        '
        'txtEtaEl
        '
        Me.txtEtaEl.Location = New System.Drawing.Point(198, 14)
        Me.txtEtaEl.Name = "txtEtaEl"
        Me.txtEtaEl.Size = New System.Drawing.Size(50, 20)
        Me.txtEtaEl.TabIndex = 102
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 13)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Rendimento elettrico a carico nominale"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(490, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "kW"
        '
        'txtPhiElNom
        '
        Me.txtPhiElNom.Location = New System.Drawing.Point(434, 14)
        Me.txtPhiElNom.Name = "txtPhiElNom"
        Me.txtPhiElNom.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiElNom.TabIndex = 99
        '
        'lblPhiEl
        '
        Me.lblPhiEl.AutoSize = True
        Me.lblPhiEl.Location = New System.Drawing.Point(297, 17)
        Me.lblPhiEl.Name = "lblPhiEl"
        Me.lblPhiEl.Size = New System.Drawing.Size(131, 13)
        Me.lblPhiEl.TabIndex = 98
        Me.lblPhiEl.Text = "Potenza elettrica nominale"
        '
        'grpCalc1
        '
        Me.grpCalc1.Controls.Add(Me.grdQ1)
        Me.grpCalc1.Location = New System.Drawing.Point(26, 225)
        Me.grpCalc1.Name = "grpCalc1"
        Me.grpCalc1.Size = New System.Drawing.Size(811, 447)
        Me.grpCalc1.TabIndex = 2
        Me.grpCalc1.TabStop = False
        Me.grpCalc1.Visible = False
        '
        'grdQ1
        '
        Me.grdQ1.AllowUserToAddRows = False
        Me.grdQ1.AllowUserToDeleteRows = False
        Me.grdQ1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdQ1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQ1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column8, Me.Column3, Me.Column4, Me.Column5, Me.Column11, Me.Column6, Me.Column7, Me.Column10, Me.Column15})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQ1.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdQ1.Location = New System.Drawing.Point(17, 69)
        Me.grdQ1.Name = "grdQ1"
        Me.grdQ1.ReadOnly = True
        Me.grdQ1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQ1.Size = New System.Drawing.Size(788, 362)
        Me.grdQ1.TabIndex = 104
        '
        'Column1
        '
        Me.Column1.HeaderText = "Qd,in [kWh]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "Fabbisogno di energia termica"
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "a"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.ToolTipText = "Indice di congruità"
        Me.Column2.Width = 60
        '
        'Column8
        '
        Me.Column8.HeaderText = "b"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.ToolTipText = "Dimensionamwento del cogeneratore"
        Me.Column8.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "X_CG"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.ToolTipText = "Frazione cogenerata"
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Q_CG,ter,out [kWh]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.ToolTipText = "Energia termica utile cogenerata"
        Me.Column4.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = "Q_CG,el,out [kWh]"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.ToolTipText = "Energia elettrica netta cogenerata"
        Me.Column5.Width = 60
        '
        'Column11
        '
        Me.Column11.HeaderText = "Qaux [kWh]"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "Q_CG,p,in [kWh]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.ToolTipText = "Fabbisogno di energia di combustione"
        Me.Column6.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "Qres [kWh]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.ToolTipText = "Energia residua"
        Me.Column7.Width = 60
        '
        'Column10
        '
        Me.Column10.HeaderText = "Energia per usi termici [kWh]"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 60
        '
        'Column15
        '
        Me.Column15.HeaderText = "Energia per usi elettrici [kWh]"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Width = 60
        '
        'chkBaccInerz
        '
        Me.chkBaccInerz.AutoSize = True
        Me.chkBaccInerz.Location = New System.Drawing.Point(850, 224)
        Me.chkBaccInerz.Name = "chkBaccInerz"
        Me.chkBaccInerz.Size = New System.Drawing.Size(171, 17)
        Me.chkBaccInerz.TabIndex = 106
        Me.chkBaccInerz.Text = "Presenza di accumulo inerziale"
        Me.chkBaccInerz.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(182, 77)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 111
        Me.Label11.Text = "°C"
        '
        'grdThetR
        '
        Me.grdThetR.AllowUserToAddRows = False
        Me.grdThetR.AllowUserToDeleteRows = False
        Me.grdThetR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThetR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetR.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdThetR.Location = New System.Drawing.Point(10, 105)
        Me.grdThetR.Name = "grdThetR"
        Me.grdThetR.ReadOnly = True
        Me.grdThetR.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetR.Size = New System.Drawing.Size(187, 325)
        Me.grdThetR.TabIndex = 112
        '
        'Column9
        '
        Me.Column9.HeaderText = "Temperatura di ritorno [°C]"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 80
        '
        'txtTmax
        '
        Me.txtTmax.Location = New System.Drawing.Point(126, 74)
        Me.txtTmax.Name = "txtTmax"
        Me.txtTmax.Size = New System.Drawing.Size(50, 20)
        Me.txtTmax.TabIndex = 110
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 26)
        Me.Label12.TabIndex = 109
        Me.Label12.Text = "Temperatura massima" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell'acqua in uscita"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(182, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(9, 13)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "l"
        '
        'txtVol
        '
        Me.txtVol.Location = New System.Drawing.Point(126, 45)
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Size = New System.Drawing.Size(50, 20)
        Me.txtVol.TabIndex = 102
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 13)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "Volume dell'accumulo"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(107, 25)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescr.Size = New System.Drawing.Size(400, 20)
        Me.txtDescr.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 103
        Me.Label13.Text = "Descrizione"
        '
        'btnAnn
        '
        Me.btnAnn.Location = New System.Drawing.Point(970, 63)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 105
        Me.btnAnn.Tag = "-1"
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(970, 14)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 104
        Me.btnOK.Tag = "1"
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(537, 9)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(66, 13)
        Me.Label75.TabIndex = 107
        Me.Label75.Text = "Combustibile"
        '
        'cboCombust
        '
        Me.cboCombust.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCombust.FormattingEnabled = True
        Me.cboCombust.Items.AddRange(New Object() {"Gas naturale", "Gpl", "Gasolio", "Olio combustibile", "Carbone", "Biomassa legnosa"})
        Me.cboCombust.Location = New System.Drawing.Point(536, 25)
        Me.cboCombust.Name = "cboCombust"
        Me.cboCombust.Size = New System.Drawing.Size(202, 21)
        Me.cboCombust.TabIndex = 106
        '
        'grpCalc2
        '
        Me.grpCalc2.Controls.Add(Me.txtFCmin)
        Me.grpCalc2.Controls.Add(Me.Label18)
        Me.grpCalc2.Controls.Add(Me.Label17)
        Me.grpCalc2.Controls.Add(Me.cboTipo)
        Me.grpCalc2.Controls.Add(Me.grdQ2)
        Me.grpCalc2.Location = New System.Drawing.Point(26, 224)
        Me.grpCalc2.Name = "grpCalc2"
        Me.grpCalc2.Size = New System.Drawing.Size(811, 447)
        Me.grpCalc2.TabIndex = 108
        Me.grpCalc2.TabStop = False
        '
        'txtFCmin
        '
        Me.txtFCmin.Location = New System.Drawing.Point(426, 34)
        Me.txtFCmin.Name = "txtFCmin"
        Me.txtFCmin.Size = New System.Drawing.Size(50, 20)
        Me.txtFCmin.TabIndex = 104
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(302, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(118, 13)
        Me.Label18.TabIndex = 103
        Me.Label18.Text = "Fattore di carico minimo"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Tipo di cogeneratore"
        '
        'cboTipo
        '
        Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipo.FormattingEnabled = True
        Me.cboTipo.Items.AddRange(New Object() {"Motore a combustione interna", "Turbina a gas con compressore centrifugo", "Motore stirling cogenerativo"})
        Me.cboTipo.Location = New System.Drawing.Point(16, 34)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.Size = New System.Drawing.Size(225, 21)
        Me.cboTipo.TabIndex = 0
        '
        'grdQ2
        '
        Me.grdQ2.AllowUserToAddRows = False
        Me.grdQ2.AllowUserToDeleteRows = False
        Me.grdQ2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdQ2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQ2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column12, Me.Column13, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.Column14})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQ2.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdQ2.Location = New System.Drawing.Point(17, 73)
        Me.grdQ2.Name = "grdQ2"
        Me.grdQ2.ReadOnly = True
        Me.grdQ2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQ2.Size = New System.Drawing.Size(788, 357)
        Me.grdQ2.TabIndex = 105
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Qd,in [kWh]"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.ToolTipText = "Fabbisogno di energia termica"
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'Column12
        '
        Me.Column12.HeaderText = "a"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 60
        '
        'Column13
        '
        Me.Column13.HeaderText = "Nr unità in_funzione"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "FC"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Frazione cogenerata"
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Q_CG,ter,out [kWh]"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.ToolTipText = "Energia termica utile cogenerata"
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Q_CG,el,out [kWh]"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.ToolTipText = "Energia elettrica netta cogenerata"
        Me.DataGridViewTextBoxColumn6.Width = 60
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Qaux [kWh]"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 60
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Q_CG,p,in [kWh]"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.ToolTipText = "Fabbisogno di energia di combustione"
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Qres [kWh]"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.ToolTipText = "Energia residua"
        Me.DataGridViewTextBoxColumn9.Width = 60
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Energia per usi termici [kWh]"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 60
        '
        'Column14
        '
        Me.Column14.HeaderText = "Energia per usi elettrici [kWh]"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 60
        '
        'grpAcc
        '
        Me.grpAcc.Controls.Add(Me.lblAccum)
        Me.grpAcc.Controls.Add(Me.Label11)
        Me.grpAcc.Controls.Add(Me.grdThetR)
        Me.grpAcc.Controls.Add(Me.Label9)
        Me.grpAcc.Controls.Add(Me.txtTmax)
        Me.grpAcc.Controls.Add(Me.txtVol)
        Me.grpAcc.Controls.Add(Me.Label12)
        Me.grpAcc.Controls.Add(Me.Label6)
        Me.grpAcc.Location = New System.Drawing.Point(843, 225)
        Me.grpAcc.Name = "grpAcc"
        Me.grpAcc.Size = New System.Drawing.Size(207, 447)
        Me.grpAcc.TabIndex = 109
        Me.grpAcc.TabStop = False
        Me.grpAcc.Visible = False
        '
        'lblAccum
        '
        Me.lblAccum.AutoSize = True
        Me.lblAccum.ForeColor = System.Drawing.Color.Red
        Me.lblAccum.Location = New System.Drawing.Point(25, 13)
        Me.lblAccum.Name = "lblAccum"
        Me.lblAccum.Size = New System.Drawing.Size(137, 26)
        Me.lblAccum.TabIndex = 113
        Me.lblAccum.Text = "Inserire l'accumulatore nella" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sezione 'Accumulo'"
        Me.lblAccum.Visible = False
        '
        'txtCatasto
        '
        Me.txtCatasto.Location = New System.Drawing.Point(865, 34)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New System.Drawing.Size(80, 20)
        Me.txtCatasto.TabIndex = 113
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(743, 30)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(124, 26)
        Me.Label27.TabIndex = 112
        Me.Label27.Text = "Codice catasto regionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianti termici"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(865, 8)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 111
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(756, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(103, 13)
        Me.Label26.TabIndex = 110
        Me.Label26.Text = "Anno di installazione"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblFpNrenExp)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.lblAlphaW)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.lblFpRenExp)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.lblAlphaQ)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Location = New System.Drawing.Point(26, 159)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(938, 56)
        Me.GroupBox3.TabIndex = 114
        Me.GroupBox3.TabStop = False
        '
        'lblFpNrenExp
        '
        Me.lblFpNrenExp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFpNrenExp.Location = New System.Drawing.Point(839, 23)
        Me.lblFpNrenExp.Name = "lblFpNrenExp"
        Me.lblFpNrenExp.Size = New System.Drawing.Size(50, 20)
        Me.lblFpNrenExp.TabIndex = 115
        Me.lblFpNrenExp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(710, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(126, 39)
        Me.Label20.TabIndex = 114
        Me.Label20.Text = "Fattore di coversione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di energia primaria" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "esportata non rinnovabile"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAlphaW
        '
        Me.lblAlphaW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlphaW.Location = New System.Drawing.Point(128, 26)
        Me.lblAlphaW.Name = "lblAlphaW"
        Me.lblAlphaW.Size = New System.Drawing.Size(50, 20)
        Me.lblAlphaW.TabIndex = 113
        Me.lblAlphaW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(15, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(107, 26)
        Me.Label23.TabIndex = 112
        Me.Label23.Text = "Fattore di allocazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell'energia elettrica"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFpRenExp
        '
        Me.lblFpRenExp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFpRenExp.Location = New System.Drawing.Point(602, 26)
        Me.lblFpRenExp.Name = "lblFpRenExp"
        Me.lblFpRenExp.Size = New System.Drawing.Size(50, 20)
        Me.lblFpRenExp.TabIndex = 111
        Me.lblFpRenExp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(490, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(106, 39)
        Me.Label28.TabIndex = 109
        Me.Label28.Text = "Fattore di coversione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di energia primaria " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "esportata rinnovabile"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAlphaQ
        '
        Me.lblAlphaQ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlphaQ.Location = New System.Drawing.Point(365, 26)
        Me.lblAlphaQ.Name = "lblAlphaQ"
        Me.lblAlphaQ.Size = New System.Drawing.Size(50, 20)
        Me.lblAlphaQ.TabIndex = 108
        Me.lblAlphaQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(252, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(107, 26)
        Me.Label31.TabIndex = 105
        Me.Label31.Text = "Fattore di allocazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell'energia termica"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmCogen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1106, 770)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtCatasto)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.cboCombust)
        Me.Controls.Add(Me.chkBaccInerz)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpAcc)
        Me.Controls.Add(Me.grpCalc2)
        Me.Controls.Add(Me.grpCalc1)
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmCogen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cogenerazione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpCalc1.ResumeLayout(False)
        CType(Me.grdQ1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdThetR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCalc2.ResumeLayout(False)
        Me.grpCalc2.PerformLayout()
        CType(Me.grdQ2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAcc.ResumeLayout(False)
        Me.grpAcc.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbtTipoCalc2 As RadioButton
    Friend WithEvents rbtTipoCalc1 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtPhiElNom As TextBox
    Friend WithEvents lblPhiEl As Label
    Friend WithEvents txtEtaTer As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtEtaEl As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblPhiPnom As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblPhiTerNom As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents grpCalc1 As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtVol As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents grdQ1 As DataGridView
    Friend WithEvents chkBaccInerz As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents grdThetR As DataGridView
    Friend WithEvents Label11 As Label
    Friend WithEvents txtTmax As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents txtDescr As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents btnAnn As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents lblEta As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label75 As Label
    Friend WithEvents cboCombust As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtWaux As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents grpCalc2 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents cboTipo As ComboBox
    Friend WithEvents txtFCmin As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents grdQ2 As DataGridView
    Friend WithEvents grpAcc As GroupBox
    Friend WithEvents txtNrUnit As TextBox
    Friend WithEvents lblAccum As Label
    Friend WithEvents txtCatasto As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtAnno As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents lblAlphaW As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents lblFpRenExp As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents lblAlphaQ As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents lblFpNrenExp As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
End Class
