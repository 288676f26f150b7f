<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDatiEdif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDatiEdif))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GrpTipoProg = New System.Windows.Forms.GroupBox()
        Me.RbtTipoProg4 = New System.Windows.Forms.RadioButton()
        Me.RbtTipoProg5 = New System.Windows.Forms.RadioButton()
        Me.ChkDetr = New System.Windows.Forms.CheckBox()
        Me.RbtTipoProg3 = New System.Windows.Forms.RadioButton()
        Me.RbtTipoProg2 = New System.Windows.Forms.RadioButton()
        Me.RbtTipoProg0 = New System.Windows.Forms.RadioButton()
        Me.RbtTipoProg1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GrpDestUso = New System.Windows.Forms.GroupBox()
        Me.CboDestUso = New System.Windows.Forms.ComboBox()
        Me.RbtDestPubb = New System.Windows.Forms.RadioButton()
        Me.RbtDestPriv = New System.Windows.Forms.RadioButton()
        Me.GrdUlim = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblZona = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GrpCalc = New System.Windows.Forms.GroupBox()
        Me.GrpAnnoRif = New System.Windows.Forms.GroupBox()
        Me.RbtRif2019 = New System.Windows.Forms.RadioButton()
        Me.RbtRif2015 = New System.Windows.Forms.RadioButton()
        Me.RbtRif2025 = New System.Windows.Forms.RadioButton()
        Me.GrpAnno = New System.Windows.Forms.GroupBox()
        Me.TxtAnno = New System.Windows.Forms.TextBox()
        Me.GrpValA = New System.Windows.Forms.GroupBox()
        Me.BtnInfoVal = New System.Windows.Forms.Button()
        Me.RbtA2 = New System.Windows.Forms.RadioButton()
        Me.RbtA1 = New System.Windows.Forms.RadioButton()
        Me.RbtA3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnInfoMis = New System.Windows.Forms.Button()
        Me.RbtMisEst = New System.Windows.Forms.RadioButton()
        Me.RbtMisInt = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkCalcCarichi = New System.Windows.Forms.CheckBox()
        Me.ChkCalc11300 = New System.Windows.Forms.CheckBox()
        Me.BtnInfo = New System.Windows.Forms.Button()
        Me.pnlNorma = New System.Windows.Forms.Panel()
        Me.pnlUlim = New System.Windows.Forms.Panel()
        Me.cboPeriodo = New System.Windows.Forms.ComboBox()
        Me.pnlUte = New System.Windows.Forms.Panel()
        Me.GrdUlimUte = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpTipoProg.SuspendLayout
        Me.GrpDestUso.SuspendLayout
        CType(Me.GrdUlim, System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel1.SuspendLayout
        Me.GrpCalc.SuspendLayout
        Me.GrpAnnoRif.SuspendLayout
        Me.GrpAnno.SuspendLayout
        Me.GrpValA.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.pnlNorma.SuspendLayout
        Me.pnlUlim.SuspendLayout
        Me.pnlUte.SuspendLayout
        CType(Me.GrdUlimUte, System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"),System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(20, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 51)
        Me.PictureBox1.TabIndex = 63
        Me.PictureBox1.TabStop = false
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.Location = New System.Drawing.Point(90, 47)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(180, 25)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Dati dell'edificio"
        '
        'GrpTipoProg
        '
        Me.GrpTipoProg.Controls.Add(Me.RbtTipoProg4)
        Me.GrpTipoProg.Controls.Add(Me.RbtTipoProg5)
        Me.GrpTipoProg.Controls.Add(Me.ChkDetr)
        Me.GrpTipoProg.Controls.Add(Me.RbtTipoProg3)
        Me.GrpTipoProg.Controls.Add(Me.RbtTipoProg2)
        Me.GrpTipoProg.Controls.Add(Me.RbtTipoProg0)
        Me.GrpTipoProg.Controls.Add(Me.RbtTipoProg1)
        Me.GrpTipoProg.Location = New System.Drawing.Point(16, 8)
        Me.GrpTipoProg.Name = "GrpTipoProg"
        Me.GrpTipoProg.Size = New System.Drawing.Size(1103, 111)
        Me.GrpTipoProg.TabIndex = 1
        Me.GrpTipoProg.TabStop = false
        Me.GrpTipoProg.Text = "Tipologia di intervento"
        '
        'RbtTipoProg4
        '
        Me.RbtTipoProg4.Location = New System.Drawing.Point(718, 23)
        Me.RbtTipoProg4.Name = "RbtTipoProg4"
        Me.RbtTipoProg4.Size = New System.Drawing.Size(102, 66)
        Me.RbtTipoProg4.TabIndex = 4
        Me.RbtTipoProg4.TabStop = true
        Me.RbtTipoProg4.Tag = "Um"
        Me.RbtTipoProg4.Text = "Riqualificazione energetica"
        Me.RbtTipoProg4.UseVisualStyleBackColor = true
        '
        'RbtTipoProg5
        '
        Me.RbtTipoProg5.Location = New System.Drawing.Point(845, 23)
        Me.RbtTipoProg5.Name = "RbtTipoProg5"
        Me.RbtTipoProg5.Size = New System.Drawing.Size(134, 66)
        Me.RbtTipoProg5.TabIndex = 5
        Me.RbtTipoProg5.TabStop = true
        Me.RbtTipoProg5.Tag = ""
        Me.RbtTipoProg5.Text = "Edificio esistente senza necessità di confronto con i limiti"
        Me.RbtTipoProg5.UseVisualStyleBackColor = true
        '
        'ChkDetr
        '
        Me.ChkDetr.AutoSize = true
        Me.ChkDetr.Location = New System.Drawing.Point(985, 49)
        Me.ChkDetr.Name = "ChkDetr"
        Me.ChkDetr.Size = New System.Drawing.Size(102, 17)
        Me.ChkDetr.TabIndex = 6
        Me.ChkDetr.Text = "Detrazioni fiscali"
        Me.ChkDetr.UseVisualStyleBackColor = true
        '
        'RbtTipoProg3
        '
        Me.RbtTipoProg3.Location = New System.Drawing.Point(546, 23)
        Me.RbtTipoProg3.Name = "RbtTipoProg3"
        Me.RbtTipoProg3.Size = New System.Drawing.Size(159, 66)
        Me.RbtTipoProg3.TabIndex = 3
        Me.RbtTipoProg3.TabStop = true
        Me.RbtTipoProg3.Tag = "Um"
        Me.RbtTipoProg3.Text = "Ristrutturazione importante"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"di 2° livello"
        Me.RbtTipoProg3.UseVisualStyleBackColor = true
        '
        'RbtTipoProg2
        '
        Me.RbtTipoProg2.Location = New System.Drawing.Point(372, 23)
        Me.RbtTipoProg2.Name = "RbtTipoProg2"
        Me.RbtTipoProg2.Size = New System.Drawing.Size(161, 66)
        Me.RbtTipoProg2.TabIndex = 2
        Me.RbtTipoProg2.TabStop = true
        Me.RbtTipoProg2.Tag = "Urif"
        Me.RbtTipoProg2.Text = "Ristrutturazione importante"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"di 1° livello"
        Me.RbtTipoProg2.UseVisualStyleBackColor = true
        '
        'RbtTipoProg0
        '
        Me.RbtTipoProg0.Location = New System.Drawing.Point(10, 23)
        Me.RbtTipoProg0.Name = "RbtTipoProg0"
        Me.RbtTipoProg0.Size = New System.Drawing.Size(182, 66)
        Me.RbtTipoProg0.TabIndex = 0
        Me.RbtTipoProg0.TabStop = true
        Me.RbtTipoProg0.Tag = "Urif"
        Me.RbtTipoProg0.Text = "Nuova costruzione"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Demolizione e ricostruzion"& _ 
    "e"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Ampliamento con nuovo impianto"
        Me.RbtTipoProg0.UseVisualStyleBackColor = true
        '
        'RbtTipoProg1
        '
        Me.RbtTipoProg1.Location = New System.Drawing.Point(205, 23)
        Me.RbtTipoProg1.Name = "RbtTipoProg1"
        Me.RbtTipoProg1.Size = New System.Drawing.Size(154, 66)
        Me.RbtTipoProg1.TabIndex = 1
        Me.RbtTipoProg1.TabStop = true
        Me.RbtTipoProg1.Tag = "Urif"
        Me.RbtTipoProg1.Text = "Ampliamento con estensione di impianto"
        Me.RbtTipoProg1.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(196, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Data di richiesta titolo abilitativo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = false
        '
        'GrpDestUso
        '
        Me.GrpDestUso.Controls.Add(Me.CboDestUso)
        Me.GrpDestUso.Controls.Add(Me.RbtDestPubb)
        Me.GrpDestUso.Controls.Add(Me.RbtDestPriv)
        Me.GrpDestUso.Location = New System.Drawing.Point(16, 123)
        Me.GrpDestUso.Margin = New System.Windows.Forms.Padding(2)
        Me.GrpDestUso.Name = "GrpDestUso"
        Me.GrpDestUso.Padding = New System.Windows.Forms.Padding(2)
        Me.GrpDestUso.Size = New System.Drawing.Size(685, 67)
        Me.GrpDestUso.TabIndex = 2
        Me.GrpDestUso.TabStop = false
        Me.GrpDestUso.Text = "Destinazione d'uso prevalente"
        '
        'CboDestUso
        '
        Me.CboDestUso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDestUso.FormattingEnabled = true
        Me.CboDestUso.Items.AddRange(New Object() {"E.1 (1)-(2) Edifici residenziali", "E.1 (1) Collegi, luoghi di ricovero, case di pena, caserme, conventi", "E.1 (3) Alberghi, pensioni", "E.2 Uffici e assimilabili", "E.3 Ospedali, cliniche, case di cura e assimilabili", "E.4 (1) Cinema e teatri, sale di riunione per congressi", "E.4 (2) Mostre, musei", "E.4 (2) Biblioteche", "E.4 (2) Luoghi di culto", "E.4 (3) Bar", "E.4 (3) Ristoranti", "E.4 (3) Sale da ballo", "E.5 Edifici adibiti ad attività commerciali e assimilabili", "E.6 (1) Piscine, saune e assimilabili", "E.6 (2) Palestre e assimilabili", "E.6 (3) Servizi di supporto alle attività sportive", "E.7 Edifici adibiti ad attività scolastiche a tutti i livelli e assimilabili", "E.8 Edifici adibiti ad attività industriali ed artigianali e assimilabili"})
        Me.CboDestUso.Location = New System.Drawing.Point(300, 25)
        Me.CboDestUso.Name = "CboDestUso"
        Me.CboDestUso.Size = New System.Drawing.Size(350, 21)
        Me.CboDestUso.TabIndex = 6
        '
        'RbtDestPubb
        '
        Me.RbtDestPubb.AutoSize = true
        Me.RbtDestPubb.Location = New System.Drawing.Point(171, 25)
        Me.RbtDestPubb.Name = "RbtDestPubb"
        Me.RbtDestPubb.Size = New System.Drawing.Size(66, 17)
        Me.RbtDestPubb.TabIndex = 1
        Me.RbtDestPubb.Tag = "0"
        Me.RbtDestPubb.Text = "Pubblico"
        Me.RbtDestPubb.UseVisualStyleBackColor = true
        '
        'RbtDestPriv
        '
        Me.RbtDestPriv.AutoSize = true
        Me.RbtDestPriv.Location = New System.Drawing.Point(25, 25)
        Me.RbtDestPriv.Name = "RbtDestPriv"
        Me.RbtDestPriv.Size = New System.Drawing.Size(58, 17)
        Me.RbtDestPriv.TabIndex = 0
        Me.RbtDestPriv.Tag = "1"
        Me.RbtDestPriv.Text = "Privato"
        Me.RbtDestPriv.UseVisualStyleBackColor = true
        '
        'GrdUlim
        '
        Me.GrdUlim.AllowUserToAddRows = false
        Me.GrdUlim.AllowUserToDeleteRows = false
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GrdUlim.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GrdUlim.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdUlim.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdUlim.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdUlim.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrdUlim.Location = New System.Drawing.Point(12, 53)
        Me.GrdUlim.Name = "GrdUlim"
        Me.GrdUlim.ReadOnly = true
        Me.GrdUlim.RowHeadersWidth = 375
        Me.GrdUlim.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdUlim.Size = New System.Drawing.Size(685, 105)
        Me.GrdUlim.TabIndex = 1
        Me.GrdUlim.TabStop = false
        '
        'Column1
        '
        Me.Column1.HeaderText = "Coperture"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = true
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.HeaderText = "Pareti"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = true
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.HeaderText = "Pavimenti"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = true
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblZona
        '
        Me.lblZona.BackColor = System.Drawing.SystemColors.Control
        Me.lblZona.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZona.Location = New System.Drawing.Point(103, 15)
        Me.lblZona.Name = "lblZona"
        Me.lblZona.Size = New System.Drawing.Size(50, 20)
        Me.lblZona.TabIndex = 3
        Me.lblZona.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(19, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 13)
        Me.Label17.TabIndex = 93
        Me.Label17.Text = "Zona climatica"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = true
        Me.Panel1.Controls.Add(Me.GrpCalc)
        Me.Panel1.Controls.Add(Me.BtnInfo)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.pnlNorma)
        Me.Panel1.Controls.Add(Me.pnlUte)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1244, 815)
        Me.Panel1.TabIndex = 95
        '
        'GrpCalc
        '
        Me.GrpCalc.Controls.Add(Me.GrpAnnoRif)
        Me.GrpCalc.Controls.Add(Me.GrpAnno)
        Me.GrpCalc.Controls.Add(Me.GrpValA)
        Me.GrpCalc.Controls.Add(Me.GroupBox3)
        Me.GrpCalc.Controls.Add(Me.GroupBox1)
        Me.GrpCalc.Location = New System.Drawing.Point(8, 496)
        Me.GrpCalc.Name = "GrpCalc"
        Me.GrpCalc.Size = New System.Drawing.Size(906, 158)
        Me.GrpCalc.TabIndex = 65
        Me.GrpCalc.TabStop = false
        Me.GrpCalc.Text = "Impostazioni di calcolo"
        '
        'GrpAnnoRif
        '
        Me.GrpAnnoRif.Controls.Add(Me.RbtRif2019)
        Me.GrpAnnoRif.Controls.Add(Me.RbtRif2015)
        Me.GrpAnnoRif.Controls.Add(Me.RbtRif2025)
        Me.GrpAnnoRif.Location = New System.Drawing.Point(776, 19)
        Me.GrpAnnoRif.Name = "GrpAnnoRif"
        Me.GrpAnnoRif.Size = New System.Drawing.Size(118, 126)
        Me.GrpAnnoRif.TabIndex = 13
        Me.GrpAnnoRif.TabStop = false
        Me.GrpAnnoRif.Text = "Valori di riferimento"
        Me.GrpAnnoRif.Visible = false
        '
        'RbtRif2019
        '
        Me.RbtRif2019.AutoSize = true
        Me.RbtRif2019.Location = New System.Drawing.Point(20, 59)
        Me.RbtRif2019.Name = "RbtRif2019"
        Me.RbtRif2019.Size = New System.Drawing.Size(78, 17)
        Me.RbtRif2019.TabIndex = 13
        Me.RbtRif2019.TabStop = true
        Me.RbtRif2019.Tag = "1"
        Me.RbtRif2019.Text = "2019/2021"
        Me.RbtRif2019.UseVisualStyleBackColor = true
        '
        'RbtRif2015
        '
        Me.RbtRif2015.AutoSize = true
        Me.RbtRif2015.Location = New System.Drawing.Point(20, 25)
        Me.RbtRif2015.Name = "RbtRif2015"
        Me.RbtRif2015.Size = New System.Drawing.Size(49, 17)
        Me.RbtRif2015.TabIndex = 12
        Me.RbtRif2015.TabStop = true
        Me.RbtRif2015.Tag = "0"
        Me.RbtRif2015.Text = "2015"
        Me.RbtRif2015.UseVisualStyleBackColor = true
        '
        'RbtRif2025
        '
        Me.RbtRif2025.AutoSize = true
        Me.RbtRif2025.Location = New System.Drawing.Point(20, 93)
        Me.RbtRif2025.Name = "RbtRif2025"
        Me.RbtRif2025.Size = New System.Drawing.Size(49, 17)
        Me.RbtRif2025.TabIndex = 14
        Me.RbtRif2025.TabStop = true
        Me.RbtRif2025.Tag = "2"
        Me.RbtRif2025.Text = "2026"
        Me.RbtRif2025.UseVisualStyleBackColor = true
        '
        'GrpAnno
        '
        Me.GrpAnno.Controls.Add(Me.TxtAnno)
        Me.GrpAnno.Location = New System.Drawing.Point(646, 85)
        Me.GrpAnno.Name = "GrpAnno"
        Me.GrpAnno.Size = New System.Drawing.Size(118, 60)
        Me.GrpAnno.TabIndex = 15
        Me.GrpAnno.TabStop = false
        Me.GrpAnno.Text = "Anno di costruzione"
        Me.GrpAnno.Visible = false
        '
        'TxtAnno
        '
        Me.TxtAnno.Location = New System.Drawing.Point(39, 25)
        Me.TxtAnno.MaxLength = 4
        Me.TxtAnno.Name = "TxtAnno"
        Me.TxtAnno.Size = New System.Drawing.Size(40, 20)
        Me.TxtAnno.TabIndex = 1
        '
        'GrpValA
        '
        Me.GrpValA.Controls.Add(Me.BtnInfoVal)
        Me.GrpValA.Controls.Add(Me.RbtA2)
        Me.GrpValA.Controls.Add(Me.RbtA1)
        Me.GrpValA.Controls.Add(Me.RbtA3)
        Me.GrpValA.Location = New System.Drawing.Point(15, 19)
        Me.GrpValA.Name = "GrpValA"
        Me.GrpValA.Size = New System.Drawing.Size(619, 60)
        Me.GrpValA.TabIndex = 2
        Me.GrpValA.TabStop = false
        Me.GrpValA.Text = "Tipo di valutazione"
        Me.GrpValA.Visible = false
        '
        'BtnInfoVal
        '
        Me.BtnInfoVal.BackColor = System.Drawing.Color.White
        Me.BtnInfoVal.BackgroundImage = CType(resources.GetObject("BtnInfoVal.BackgroundImage"),System.Drawing.Image)
        Me.BtnInfoVal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnInfoVal.FlatAppearance.BorderSize = 0
        Me.BtnInfoVal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoVal.Location = New System.Drawing.Point(550, 14)
        Me.BtnInfoVal.Name = "BtnInfoVal"
        Me.BtnInfoVal.Size = New System.Drawing.Size(32, 32)
        Me.BtnInfoVal.TabIndex = 82
        Me.BtnInfoVal.TabStop = false
        Me.BtnInfoVal.UseVisualStyleBackColor = true
        '
        'RbtA2
        '
        Me.RbtA2.AutoSize = true
        Me.RbtA2.Location = New System.Drawing.Point(190, 22)
        Me.RbtA2.Name = "RbtA2"
        Me.RbtA2.Size = New System.Drawing.Size(88, 17)
        Me.RbtA2.TabIndex = 1
        Me.RbtA2.Tag = "2"
        Me.RbtA2.Text = "A2 - standard"
        Me.RbtA2.UseVisualStyleBackColor = true
        '
        'RbtA1
        '
        Me.RbtA1.AutoSize = true
        Me.RbtA1.Location = New System.Drawing.Point(43, 22)
        Me.RbtA1.Name = "RbtA1"
        Me.RbtA1.Size = New System.Drawing.Size(97, 17)
        Me.RbtA1.TabIndex = 0
        Me.RbtA1.Tag = "1"
        Me.RbtA1.Text = "A1 - di progetto"
        Me.RbtA1.UseVisualStyleBackColor = true
        '
        'RbtA3
        '
        Me.RbtA3.AutoSize = true
        Me.RbtA3.Location = New System.Drawing.Point(328, 22)
        Me.RbtA3.Name = "RbtA3"
        Me.RbtA3.Size = New System.Drawing.Size(133, 17)
        Me.RbtA3.TabIndex = 3
        Me.RbtA3.Tag = "3"
        Me.RbtA3.Text = "A3 - adattata all'utenza"
        Me.RbtA3.UseVisualStyleBackColor = true
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnInfoMis)
        Me.GroupBox3.Controls.Add(Me.RbtMisEst)
        Me.GroupBox3.Controls.Add(Me.RbtMisInt)
        Me.GroupBox3.Location = New System.Drawing.Point(646, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(118, 60)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "Misure"
        '
        'BtnInfoMis
        '
        Me.BtnInfoMis.BackColor = System.Drawing.Color.White
        Me.BtnInfoMis.BackgroundImage = CType(resources.GetObject("BtnInfoMis.BackgroundImage"),System.Drawing.Image)
        Me.BtnInfoMis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnInfoMis.FlatAppearance.BorderSize = 0
        Me.BtnInfoMis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoMis.Location = New System.Drawing.Point(80, 22)
        Me.BtnInfoMis.Name = "BtnInfoMis"
        Me.BtnInfoMis.Size = New System.Drawing.Size(32, 32)
        Me.BtnInfoMis.TabIndex = 83
        Me.BtnInfoMis.TabStop = false
        Me.BtnInfoMis.UseVisualStyleBackColor = true
        '
        'RbtMisEst
        '
        Me.RbtMisEst.AutoSize = true
        Me.RbtMisEst.Location = New System.Drawing.Point(13, 17)
        Me.RbtMisEst.Name = "RbtMisEst"
        Me.RbtMisEst.Size = New System.Drawing.Size(61, 17)
        Me.RbtMisEst.TabIndex = 13
        Me.RbtMisEst.TabStop = true
        Me.RbtMisEst.Tag = "0"
        Me.RbtMisEst.Text = "Esterne"
        Me.RbtMisEst.UseVisualStyleBackColor = true
        '
        'RbtMisInt
        '
        Me.RbtMisInt.AutoSize = true
        Me.RbtMisInt.Location = New System.Drawing.Point(13, 37)
        Me.RbtMisInt.Name = "RbtMisInt"
        Me.RbtMisInt.Size = New System.Drawing.Size(58, 17)
        Me.RbtMisInt.TabIndex = 12
        Me.RbtMisInt.TabStop = true
        Me.RbtMisInt.Tag = "1"
        Me.RbtMisInt.Text = "Interne"
        Me.RbtMisInt.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkCalcCarichi)
        Me.GroupBox1.Controls.Add(Me.ChkCalc11300)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 85)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(619, 60)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Calcoli da eseguire"
        Me.GroupBox1.Visible = false
        '
        'ChkCalcCarichi
        '
        Me.ChkCalcCarichi.AutoSize = true
        Me.ChkCalcCarichi.Location = New System.Drawing.Point(328, 19)
        Me.ChkCalcCarichi.Name = "ChkCalcCarichi"
        Me.ChkCalcCarichi.Size = New System.Drawing.Size(231, 30)
        Me.ChkCalcCarichi.TabIndex = 1
        Me.ChkCalcCarichi.Text = "Carichi di progetto secondo UNI EN 12831."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Progettazione termotecnica."
        Me.ChkCalcCarichi.UseVisualStyleBackColor = true
        '
        'ChkCalc11300
        '
        Me.ChkCalc11300.AutoSize = true
        Me.ChkCalc11300.Location = New System.Drawing.Point(41, 19)
        Me.ChkCalc11300.Name = "ChkCalc11300"
        Me.ChkCalc11300.Size = New System.Drawing.Size(260, 30)
        Me.ChkCalc11300.TabIndex = 0
        Me.ChkCalc11300.Text = "Fabbisogno energetico secondo UNI TS 11300."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Requisiti L10 e attesta"& _ 
    "ti di prestazione energetica."
        Me.ChkCalc11300.UseVisualStyleBackColor = true
        '
        'BtnInfo
        '
        Me.BtnInfo.BackColor = System.Drawing.Color.White
        Me.BtnInfo.BackgroundImage = CType(resources.GetObject("BtnInfo.BackgroundImage"),System.Drawing.Image)
        Me.BtnInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnInfo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnInfo.FlatAppearance.BorderSize = 0
        Me.BtnInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfo.Location = New System.Drawing.Point(275, 40)
        Me.BtnInfo.Margin = New System.Windows.Forms.Padding(1, 2, 1, 2)
        Me.BtnInfo.Name = "BtnInfo"
        Me.BtnInfo.Size = New System.Drawing.Size(32, 32)
        Me.BtnInfo.TabIndex = 0
        Me.BtnInfo.UseVisualStyleBackColor = false
        '
        'pnlNorma
        '
        Me.pnlNorma.Controls.Add(Me.pnlUlim)
        Me.pnlNorma.Controls.Add(Me.GrpDestUso)
        Me.pnlNorma.Controls.Add(Me.GrpTipoProg)
        Me.pnlNorma.Location = New System.Drawing.Point(4, 96)
        Me.pnlNorma.Name = "pnlNorma"
        Me.pnlNorma.Size = New System.Drawing.Size(1145, 391)
        Me.pnlNorma.TabIndex = 0
        '
        'pnlUlim
        '
        Me.pnlUlim.Controls.Add(Me.cboPeriodo)
        Me.pnlUlim.Controls.Add(Me.lblZona)
        Me.pnlUlim.Controls.Add(Me.Label17)
        Me.pnlUlim.Controls.Add(Me.Label1)
        Me.pnlUlim.Controls.Add(Me.GrdUlim)
        Me.pnlUlim.Location = New System.Drawing.Point(4, 201)
        Me.pnlUlim.Name = "pnlUlim"
        Me.pnlUlim.Size = New System.Drawing.Size(716, 179)
        Me.pnlUlim.TabIndex = 4
        Me.pnlUlim.Tag = """"""
        '
        'cboPeriodo
        '
        Me.cboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodo.FormattingEnabled = true
        Me.cboPeriodo.Location = New System.Drawing.Point(356, 15)
        Me.cboPeriodo.Name = "cboPeriodo"
        Me.cboPeriodo.Size = New System.Drawing.Size(306, 21)
        Me.cboPeriodo.TabIndex = 0
        Me.cboPeriodo.Visible = false
        '
        'pnlUte
        '
        Me.pnlUte.Controls.Add(Me.GrdUlimUte)
        Me.pnlUte.Location = New System.Drawing.Point(4, 96)
        Me.pnlUte.Name = "pnlUte"
        Me.pnlUte.Size = New System.Drawing.Size(933, 391)
        Me.pnlUte.TabIndex = 64
        '
        'GrdUlimUte
        '
        Me.GrdUlimUte.AllowUserToAddRows = false
        Me.GrdUlimUte.AllowUserToDeleteRows = false
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GrdUlimUte.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.GrdUlimUte.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdUlimUte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdUlimUte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdUlimUte.DefaultCellStyle = DataGridViewCellStyle5
        Me.GrdUlimUte.Location = New System.Drawing.Point(16, 14)
        Me.GrdUlimUte.Name = "GrdUlimUte"
        Me.GrdUlimUte.RowHeadersWidth = 375
        Me.GrdUlimUte.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdUlimUte.Size = New System.Drawing.Size(685, 73)
        Me.GrdUlimUte.TabIndex = 2
        Me.GrdUlimUte.TabStop = false
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Coperture"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Pareti"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Pavimenti"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FrmDatiEdif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = true
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1244, 815)
        Me.ControlBox = false
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmDatiEdif"
        Me.ShowIcon = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati dell'edificio"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit
        Me.GrpTipoProg.ResumeLayout(false)
        Me.GrpTipoProg.PerformLayout
        Me.GrpDestUso.ResumeLayout(false)
        Me.GrpDestUso.PerformLayout
        CType(Me.GrdUlim, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.GrpCalc.ResumeLayout(false)
        Me.GrpAnnoRif.ResumeLayout(false)
        Me.GrpAnnoRif.PerformLayout
        Me.GrpAnno.ResumeLayout(false)
        Me.GrpAnno.PerformLayout
        Me.GrpValA.ResumeLayout(false)
        Me.GrpValA.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.pnlNorma.ResumeLayout(false)
        Me.pnlUlim.ResumeLayout(false)
        Me.pnlUlim.PerformLayout
        Me.pnlUte.ResumeLayout(false)
        CType(Me.GrdUlimUte, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents GrpTipoProg As GroupBox
    Friend WithEvents ChkDetr As CheckBox
    Friend WithEvents RbtTipoProg3 As RadioButton
    Friend WithEvents RbtTipoProg2 As RadioButton
    Friend WithEvents RbtTipoProg0 As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents GrpDestUso As GroupBox
    Friend WithEvents RbtDestPubb As RadioButton
    Friend WithEvents RbtDestPriv As RadioButton
    Friend WithEvents GrdUlim As DataGridView
    Friend WithEvents lblZona As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents RbtTipoProg5 As RadioButton
    Friend WithEvents cboPeriodo As ComboBox
    Friend WithEvents pnlUlim As Panel
    Public WithEvents BtnInfo As Button
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents pnlUte As Panel
    Friend WithEvents pnlNorma As Panel
    Friend WithEvents GrdUlimUte As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents GrpCalc As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ChkCalcCarichi As CheckBox
    Friend WithEvents ChkCalc11300 As CheckBox
    Friend WithEvents GrpValA As GroupBox
    Friend WithEvents BtnInfoVal As Button
    Friend WithEvents RbtA2 As RadioButton
    Friend WithEvents RbtA1 As RadioButton
    Friend WithEvents RbtA3 As RadioButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents BtnInfoMis As Button
    Friend WithEvents RbtMisEst As RadioButton
    Friend WithEvents RbtMisInt As RadioButton
    Friend WithEvents GrpAnno As GroupBox
    Friend WithEvents TxtAnno As TextBox
    Friend WithEvents GrpAnnoRif As GroupBox
    Friend WithEvents RbtRif2019 As RadioButton
    Friend WithEvents RbtRif2015 As RadioButton
    Friend WithEvents RbtRif2025 As RadioButton
    Friend WithEvents CboDestUso As ComboBox
    Friend WithEvents RbtTipoProg4 As RadioButton
    Friend WithEvents RbtTipoProg1 As RadioButton
End Class
