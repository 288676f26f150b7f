<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmApe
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmApe))
        Me.GrdZone = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PicClassi = New System.Windows.Forms.PictureBox()
        Me.GrdClasseConv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpServ = New System.Windows.Forms.GroupBox()
        Me.ChkServT = New System.Windows.Forms.CheckBox()
        Me.ChkServL = New System.Windows.Forms.CheckBox()
        Me.ChkServV = New System.Windows.Forms.CheckBox()
        Me.ChkServW = New System.Windows.Forms.CheckBox()
        Me.ChkServC = New System.Windows.Forms.CheckBox()
        Me.ChkServH = New System.Windows.Forms.CheckBox()
        Me.BtnApeConv = New System.Windows.Forms.Button()
        Me.RbtTipoCertAnte = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbtTipoCertPost = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GrdClasse = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnApe = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblEpHnd = New System.Windows.Forms.Label()
        Me.LblEPHndClass = New System.Windows.Forms.Label()
        Me.PicFacciaH = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblPrest = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblLimAsol = New System.Windows.Forms.Label()
        Me.LblYie = New System.Windows.Forms.Label()
        Me.LblRappA = New System.Windows.Forms.Label()
        Me.PicFacciaC = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblLimYie = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CboUI = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ErrAnom = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.GrdZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicClassi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdClasseConv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpServ.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GrdClasse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PicFacciaH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PicFacciaC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.ErrAnom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrdZone
        '
        Me.GrdZone.AllowUserToAddRows = False
        Me.GrdZone.AllowUserToDeleteRows = False
        Me.GrdZone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrdZone.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdZone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdZone.DefaultCellStyle = DataGridViewCellStyle12
        Me.GrdZone.Location = New System.Drawing.Point(6, 6)
        Me.GrdZone.Name = "GrdZone"
        Me.GrdZone.Size = New System.Drawing.Size(778, 323)
        Me.GrdZone.TabIndex = 0
        '
        'Column9
        '
        Me.Column9.HeaderText = "UI da inserire nell'APE"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 60
        '
        'Column1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column1.HeaderText = "Descrizione"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 200
        '
        'Column2
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column2.HeaderText = "Qp,nren progetto [kWh]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 60
        '
        'Column3
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column3.HeaderText = "Qp,nren riferimento [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 60
        '
        'Column4
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column4.HeaderText = "Rapporto progetto/ riferimento"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 60
        '
        'Column5
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column5.HeaderText = "Superficie utile [m²]"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 60
        '
        'Column6
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column6.HeaderText = "EPnren progetto  [kWh/m²]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 60
        '
        'Column7
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column7.HeaderText = "EPnren riferimento  [kWh/m²]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 70
        '
        'Column8
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column8.HeaderText = "Classe"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 60
        '
        'PicClassi
        '
        Me.PicClassi.Image = Global.Leto.My.Resources.Resources.classi
        Me.PicClassi.Location = New System.Drawing.Point(834, 36)
        Me.PicClassi.Name = "PicClassi"
        Me.PicClassi.Size = New System.Drawing.Size(450, 329)
        Me.PicClassi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicClassi.TabIndex = 1
        Me.PicClassi.TabStop = False
        '
        'GrdClasseConv
        '
        Me.GrdClasseConv.AllowUserToAddRows = False
        Me.GrdClasseConv.AllowUserToDeleteRows = False
        Me.GrdClasseConv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrdClasseConv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdClasseConv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdClasseConv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.GrdClasseConv.Location = New System.Drawing.Point(224, 338)
        Me.GrdClasseConv.Name = "GrdClasseConv"
        Me.GrdClasseConv.ReadOnly = True
        Me.GrdClasseConv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdClasseConv.Size = New System.Drawing.Size(261, 329)
        Me.GrdClasseConv.TabIndex = 8
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn1.HeaderText = "Classi"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn2.HeaderText = "EPgl,nren [kWh/m²]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 60
        '
        'GrpServ
        '
        Me.GrpServ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrpServ.Controls.Add(Me.ChkServT)
        Me.GrpServ.Controls.Add(Me.ChkServL)
        Me.GrpServ.Controls.Add(Me.ChkServV)
        Me.GrpServ.Controls.Add(Me.ChkServW)
        Me.GrpServ.Controls.Add(Me.ChkServC)
        Me.GrpServ.Controls.Add(Me.ChkServH)
        Me.GrpServ.Location = New System.Drawing.Point(3, 413)
        Me.GrpServ.Name = "GrpServ"
        Me.GrpServ.Size = New System.Drawing.Size(192, 181)
        Me.GrpServ.TabIndex = 10
        Me.GrpServ.TabStop = False
        Me.GrpServ.Text = "Servizi presenti nell'APE ANTE-intervento"
        '
        'ChkServT
        '
        Me.ChkServT.AutoSize = True
        Me.ChkServT.Location = New System.Drawing.Point(21, 153)
        Me.ChkServT.Name = "ChkServT"
        Me.ChkServT.Size = New System.Drawing.Size(87, 17)
        Me.ChkServT.TabIndex = 5
        Me.ChkServT.Tag = "5"
        Me.ChkServT.Text = "T - Trasporto"
        Me.ChkServT.UseVisualStyleBackColor = True
        '
        'ChkServL
        '
        Me.ChkServL.AutoSize = True
        Me.ChkServL.Location = New System.Drawing.Point(21, 130)
        Me.ChkServL.Name = "ChkServL"
        Me.ChkServL.Size = New System.Drawing.Size(101, 17)
        Me.ChkServL.TabIndex = 4
        Me.ChkServL.Tag = "4"
        Me.ChkServL.Text = "L - Illuminazione"
        Me.ChkServL.UseVisualStyleBackColor = True
        '
        'ChkServV
        '
        Me.ChkServV.AutoSize = True
        Me.ChkServV.Location = New System.Drawing.Point(21, 107)
        Me.ChkServV.Name = "ChkServV"
        Me.ChkServV.Size = New System.Drawing.Size(99, 17)
        Me.ChkServV.TabIndex = 3
        Me.ChkServV.Tag = "3"
        Me.ChkServV.Text = "V - Ventilazione"
        Me.ChkServV.UseVisualStyleBackColor = True
        '
        'ChkServW
        '
        Me.ChkServW.AutoSize = True
        Me.ChkServW.Location = New System.Drawing.Point(21, 84)
        Me.ChkServW.Name = "ChkServW"
        Me.ChkServW.Size = New System.Drawing.Size(148, 17)
        Me.ChkServW.TabIndex = 2
        Me.ChkServW.Tag = "2"
        Me.ChkServW.Text = "W - Acqua calda sanitaria"
        Me.ChkServW.UseVisualStyleBackColor = True
        '
        'ChkServC
        '
        Me.ChkServC.AutoSize = True
        Me.ChkServC.Location = New System.Drawing.Point(21, 61)
        Me.ChkServC.Name = "ChkServC"
        Me.ChkServC.Size = New System.Drawing.Size(117, 17)
        Me.ChkServC.TabIndex = 1
        Me.ChkServC.Tag = "1"
        Me.ChkServC.Text = "C - Raffrescamento"
        Me.ChkServC.UseVisualStyleBackColor = True
        '
        'ChkServH
        '
        Me.ChkServH.AutoSize = True
        Me.ChkServH.Location = New System.Drawing.Point(21, 38)
        Me.ChkServH.Name = "ChkServH"
        Me.ChkServH.Size = New System.Drawing.Size(113, 17)
        Me.ChkServH.TabIndex = 0
        Me.ChkServH.Tag = "0"
        Me.ChkServH.Text = "H - Riscaldamento"
        Me.ChkServH.UseVisualStyleBackColor = True
        '
        'BtnApeConv
        '
        Me.BtnApeConv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnApeConv.Location = New System.Drawing.Point(507, 338)
        Me.BtnApeConv.Name = "BtnApeConv"
        Me.BtnApeConv.Size = New System.Drawing.Size(80, 40)
        Me.BtnApeConv.TabIndex = 11
        Me.BtnApeConv.Text = "Visualizza APE"
        Me.BtnApeConv.UseVisualStyleBackColor = True
        '
        'RbtTipoCertAnte
        '
        Me.RbtTipoCertAnte.AutoSize = True
        Me.RbtTipoCertAnte.Location = New System.Drawing.Point(18, 20)
        Me.RbtTipoCertAnte.Name = "RbtTipoCertAnte"
        Me.RbtTipoCertAnte.Size = New System.Drawing.Size(164, 17)
        Me.RbtTipoCertAnte.TabIndex = 12
        Me.RbtTipoCertAnte.TabStop = True
        Me.RbtTipoCertAnte.Tag = "10"
        Me.RbtTipoCertAnte.Text = "Superbonus ANTE-intervento"
        Me.RbtTipoCertAnte.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.RbtTipoCertPost)
        Me.GroupBox1.Controls.Add(Me.RbtTipoCertAnte)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 338)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(189, 66)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tipo di attestato"
        '
        'RbtTipoCertPost
        '
        Me.RbtTipoCertPost.AutoSize = True
        Me.RbtTipoCertPost.Location = New System.Drawing.Point(18, 43)
        Me.RbtTipoCertPost.Name = "RbtTipoCertPost"
        Me.RbtTipoCertPost.Size = New System.Drawing.Size(164, 17)
        Me.RbtTipoCertPost.TabIndex = 13
        Me.RbtTipoCertPost.TabStop = True
        Me.RbtTipoCertPost.Tag = "11"
        Me.RbtTipoCertPost.Text = "Superbonus POST-intervento"
        Me.RbtTipoCertPost.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(820, 699)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.BtnApe)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.CboUI)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(812, 673)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "APE standard"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GrdClasse)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 69)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 293)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        '
        'GrdClasse
        '
        Me.GrdClasse.AllowUserToAddRows = False
        Me.GrdClasse.AllowUserToDeleteRows = False
        Me.GrdClasse.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdClasse.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdClasse.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.GrdClasse.Location = New System.Drawing.Point(15, 16)
        Me.GrdClasse.Name = "GrdClasse"
        Me.GrdClasse.ReadOnly = True
        Me.GrdClasse.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdClasse.Size = New System.Drawing.Size(261, 260)
        Me.GrdClasse.TabIndex = 7
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn3.HeaderText = "Classi"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn4.HeaderText = "EPgl,nren [kWh/m²]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'BtnApe
        '
        Me.BtnApe.Location = New System.Drawing.Point(345, 322)
        Me.BtnApe.Name = "BtnApe"
        Me.BtnApe.Size = New System.Drawing.Size(125, 40)
        Me.BtnApe.TabIndex = 8
        Me.BtnApe.Text = "Visualizza APE e AQE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Esporta XML"
        Me.BtnApe.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.LblEpHnd)
        Me.GroupBox3.Controls.Add(Me.LblEPHndClass)
        Me.GroupBox3.Controls.Add(Me.PicFacciaH)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.LblPrest)
        Me.GroupBox3.Location = New System.Drawing.Point(345, 70)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(446, 115)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Prestazione invernale"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "kWh/m²"
        '
        'LblEpHnd
        '
        Me.LblEpHnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEpHnd.Location = New System.Drawing.Point(134, 15)
        Me.LblEpHnd.Name = "LblEpHnd"
        Me.LblEpHnd.Size = New System.Drawing.Size(50, 20)
        Me.LblEpHnd.TabIndex = 6
        Me.LblEpHnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblEPHndClass
        '
        Me.LblEPHndClass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEPHndClass.Location = New System.Drawing.Point(134, 42)
        Me.LblEPHndClass.Name = "LblEPHndClass"
        Me.LblEPHndClass.Size = New System.Drawing.Size(50, 20)
        Me.LblEPHndClass.TabIndex = 10
        Me.LblEPHndClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicFacciaH
        '
        Me.PicFacciaH.Image = CType(resources.GetObject("PicFacciaH.Image"), System.Drawing.Image)
        Me.PicFacciaH.Location = New System.Drawing.Point(144, 68)
        Me.PicFacciaH.Name = "PicFacciaH"
        Me.PicFacciaH.Size = New System.Drawing.Size(40, 40)
        Me.PicFacciaH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicFacciaH.TabIndex = 0
        Me.PicFacciaH.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "EP H,nd,rif"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "EP H,nd"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(190, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "kWh/m²"
        '
        'LblPrest
        '
        Me.LblPrest.AutoSize = True
        Me.LblPrest.Location = New System.Drawing.Point(190, 80)
        Me.LblPrest.Name = "LblPrest"
        Me.LblPrest.Size = New System.Drawing.Size(197, 13)
        Me.LblPrest.TabIndex = 7
        Me.LblPrest.Text = "EP H,nd,rif < EP H,nd <= 1.7 EP H,nd,rif" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.LblLimAsol)
        Me.GroupBox4.Controls.Add(Me.LblYie)
        Me.GroupBox4.Controls.Add(Me.LblRappA)
        Me.GroupBox4.Controls.Add(Me.PicFacciaC)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.LblLimYie)
        Me.GroupBox4.Location = New System.Drawing.Point(346, 191)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(445, 117)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(190, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "W/m²K"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Prestazione estiva"
        '
        'LblLimAsol
        '
        Me.LblLimAsol.AutoSize = True
        Me.LblLimAsol.Location = New System.Drawing.Point(257, 51)
        Me.LblLimAsol.Name = "LblLimAsol"
        Me.LblLimAsol.Size = New System.Drawing.Size(43, 13)
        Me.LblLimAsol.TabIndex = 21
        Me.LblLimAsol.Text = "<= 0.03"
        '
        'LblYie
        '
        Me.LblYie.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYie.Location = New System.Drawing.Point(134, 13)
        Me.LblYie.Name = "LblYie"
        Me.LblYie.Size = New System.Drawing.Size(50, 20)
        Me.LblYie.TabIndex = 2
        Me.LblYie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblRappA
        '
        Me.LblRappA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRappA.Location = New System.Drawing.Point(134, 47)
        Me.LblRappA.Name = "LblRappA"
        Me.LblRappA.Size = New System.Drawing.Size(50, 20)
        Me.LblRappA.TabIndex = 20
        Me.LblRappA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicFacciaC
        '
        Me.PicFacciaC.Image = CType(resources.GetObject("PicFacciaC.Image"), System.Drawing.Image)
        Me.PicFacciaC.Location = New System.Drawing.Point(144, 71)
        Me.PicFacciaC.Name = "PicFacciaC"
        Me.PicFacciaC.Size = New System.Drawing.Size(40, 40)
        Me.PicFacciaC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicFacciaC.TabIndex = 0
        Me.PicFacciaC.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Rapporto Asol,est/area"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Yie"
        '
        'LblLimYie
        '
        Me.LblLimYie.AutoSize = True
        Me.LblLimYie.Location = New System.Drawing.Point(258, 17)
        Me.LblLimYie.Name = "LblLimYie"
        Me.LblLimYie.Size = New System.Drawing.Size(43, 13)
        Me.LblLimYie.TabIndex = 4
        Me.LblLimYie.Text = "<= 0.14"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Certificato riguardante"
        '
        'CboUI
        '
        Me.CboUI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboUI.FormattingEnabled = True
        Me.CboUI.Items.AddRange(New Object() {"Intero edificio"})
        Me.CboUI.Location = New System.Drawing.Point(24, 35)
        Me.CboUI.Name = "CboUI"
        Me.CboUI.Size = New System.Drawing.Size(300, 21)
        Me.CboUI.TabIndex = 15
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.GrdClasseConv)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.BtnApeConv)
        Me.TabPage2.Controls.Add(Me.GrdZone)
        Me.TabPage2.Controls.Add(Me.GrpServ)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(812, 673)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "APE convenzionale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(734, 474)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(50, 50)
        Me.Panel1.TabIndex = 14
        '
        'ErrAnom
        '
        Me.ErrAnom.ContainerControl = Me
        Me.ErrAnom.Icon = CType(resources.GetObject("ErrAnom.Icon"), System.Drawing.Icon)
        '
        'FrmApe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1396, 716)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PicClassi)
        Me.Name = "FrmApe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quadro di controllo dei risultati complessivi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GrdZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicClassi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdClasseConv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpServ.ResumeLayout(False)
        Me.GrpServ.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.GrdClasse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PicFacciaH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PicFacciaC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.ErrAnom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrdZone As System.Windows.Forms.DataGridView
    Friend WithEvents PicClassi As System.Windows.Forms.PictureBox
    Friend WithEvents GrdClasseConv As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrpServ As System.Windows.Forms.GroupBox
    Friend WithEvents ChkServV As System.Windows.Forms.CheckBox
    Friend WithEvents ChkServW As System.Windows.Forms.CheckBox
    Friend WithEvents ChkServC As System.Windows.Forms.CheckBox
    Friend WithEvents ChkServH As System.Windows.Forms.CheckBox
    Friend WithEvents ChkServT As System.Windows.Forms.CheckBox
    Friend WithEvents ChkServL As System.Windows.Forms.CheckBox
    Friend WithEvents BtnApeConv As System.Windows.Forms.Button
    Friend WithEvents RbtTipoCertAnte As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtTipoCertPost As System.Windows.Forms.RadioButton
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GrdClasse As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnApe As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblEpHnd As System.Windows.Forms.Label
    Friend WithEvents LblEPHndClass As System.Windows.Forms.Label
    Friend WithEvents PicFacciaH As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblPrest As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblLimAsol As System.Windows.Forms.Label
    Friend WithEvents LblYie As System.Windows.Forms.Label
    Friend WithEvents LblRappA As System.Windows.Forms.Label
    Friend WithEvents PicFacciaC As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LblLimYie As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CboUI As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ErrAnom As System.Windows.Forms.ErrorProvider
End Class
