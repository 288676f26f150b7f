Partial Class FrmUte
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpSempl = New System.Windows.Forms.GroupBox()
        Me.ChkSemplC = New System.Windows.Forms.CheckBox()
        Me.ChkSemplTerr = New System.Windows.Forms.CheckBox()
        Me.grpC = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtSupDivOrizz = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblC = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboPiani = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboPav = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboParEst = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboIso = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboInt = New System.Windows.Forms.ComboBox()
        Me.chkVolN = New System.Windows.Forms.CheckBox()
        Me.cboDestUso = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtVolL = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtVolN = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtAreaN = New System.Windows.Forms.TextBox()
        Me.chkAreaN = New System.Windows.Forms.CheckBox()
        Me.grpSupN = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtSpess = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtAreaL = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.grdQsens = New System.Windows.Forms.DataGridView()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpAcs = New System.Windows.Forms.GroupBox()
        Me.TxtVw = New System.Windows.Forms.TextBox()
        Me.ChkRecDocce = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GrpRecDocce = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtNv = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtNdNrec = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtNdRec = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtEps = New System.Windows.Forms.TextBox()
        Me.pnlResid = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtAreaTot = New System.Windows.Forms.TextBox()
        Me.pnlPalestre = New System.Windows.Forms.Panel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtNuPalestre = New System.Windows.Forms.TextBox()
        Me.pnlScuole = New System.Windows.Forms.Panel()
        Me.rbtScuole = New System.Windows.Forms.RadioButton()
        Me.rbtScuoleAsili = New System.Windows.Forms.RadioButton()
        Me.lblAllievi = New System.Windows.Forms.Label()
        Me.txtNuScuole = New System.Windows.Forms.TextBox()
        Me.pnlOsped = New System.Windows.Forms.Panel()
        Me.rbtOspedNotte = New System.Windows.Forms.RadioButton()
        Me.rbtOspedDay = New System.Windows.Forms.RadioButton()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtNuOsped = New System.Windows.Forms.TextBox()
        Me.pnlRistor = New System.Windows.Forms.Panel()
        Me.chkCalcNu = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtNuRistor = New System.Windows.Forms.TextBox()
        Me.pnlHotel = New System.Windows.Forms.Panel()
        Me.chkHotelLavand = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboStelle = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtNuHotel = New System.Windows.Forms.TextBox()
        Me.pnlComm = New System.Windows.Forms.Panel()
        Me.pnlCommBeness = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNuComm = New System.Windows.Forms.TextBox()
        Me.rbtCommBeness = New System.Windows.Forms.RadioButton()
        Me.rbtCommNoServ = New System.Windows.Forms.RadioButton()
        Me.rbtCommServ = New System.Windows.Forms.RadioButton()
        Me.errUte = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtAlt = New System.Windows.Forms.TextBox()
        Me.txtNrApp = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.pnlNrApp = New System.Windows.Forms.Panel()
        Me.pnlSupL = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtSupL = New System.Windows.Forms.TextBox()
        Me.TxtTintI = New System.Windows.Forms.TextBox()
        Me.TxtTintE = New System.Windows.Forms.TextBox()
        Me.TxtPhiInt = New System.Windows.Forms.TextBox()
        Me.TxtGwv = New System.Windows.Forms.TextBox()
        Me.ChkRiscAssente = New System.Windows.Forms.CheckBox()
        Me.ChkAcsAssente = New System.Windows.Forms.CheckBox()
        Me.BtnGraf = New System.Windows.Forms.Button()
        Me.TxtTintC = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Pnl11300_1 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RbtVisualRisc = New System.Windows.Forms.RadioButton()
        Me.RbtVisualMesi = New System.Windows.Forms.RadioButton()
        Me.GrpTempCarichi = New System.Windows.Forms.GroupBox()
        Me.ChkBagno = New System.Windows.Forms.CheckBox()
        Me.GrpTemp11300 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabCalc = New System.Windows.Forms.TabControl()
        Me.TabFabb = New System.Windows.Forms.TabPage()
        Me.TabCarico = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblPhiSpec = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.CboThu = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.CboNsb = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CboDTsb = New System.Windows.Forms.ComboBox()
        Me.RbtPhiHuDTsb = New System.Windows.Forms.RadioButton()
        Me.RbtPhiHuTdu = New System.Windows.Forms.RadioButton()
        Me.PnlDTsb = New System.Windows.Forms.Panel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.LblDTsb = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.CboTdu = New System.Windows.Forms.ComboBox()
        Me.GrpApport = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtApporti = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.grpSempl.SuspendLayout()
        Me.grpC.SuspendLayout()
        Me.grpSupN.SuspendLayout()
        CType(Me.grdQsens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAcs.SuspendLayout()
        Me.GrpRecDocce.SuspendLayout()
        Me.pnlResid.SuspendLayout()
        Me.pnlPalestre.SuspendLayout()
        Me.pnlScuole.SuspendLayout()
        Me.pnlOsped.SuspendLayout()
        Me.pnlRistor.SuspendLayout()
        Me.pnlHotel.SuspendLayout()
        Me.pnlComm.SuspendLayout()
        Me.pnlCommBeness.SuspendLayout()
        CType(Me.errUte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNrApp.SuspendLayout()
        Me.pnlSupL.SuspendLayout()
        Me.Pnl11300_1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GrpTempCarichi.SuspendLayout()
        Me.GrpTemp11300.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabCalc.SuspendLayout()
        Me.TabFabb.SuspendLayout()
        Me.TabCarico.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PnlDTsb.SuspendLayout()
        Me.GrpApport.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSempl
        '
        Me.grpSempl.Controls.Add(Me.ChkSemplC)
        Me.grpSempl.Controls.Add(Me.ChkSemplTerr)
        Me.grpSempl.ForeColor = System.Drawing.Color.Black
        Me.grpSempl.Location = New System.Drawing.Point(339, 83)
        Me.grpSempl.Name = "grpSempl"
        Me.grpSempl.Size = New System.Drawing.Size(182, 107)
        Me.grpSempl.TabIndex = 2
        Me.grpSempl.TabStop = False
        Me.grpSempl.Text = "Calcoli semplificati"
        '
        'ChkSemplC
        '
        Me.ChkSemplC.AutoSize = True
        Me.ChkSemplC.Location = New System.Drawing.Point(15, 67)
        Me.ChkSemplC.Name = "ChkSemplC"
        Me.ChkSemplC.Size = New System.Drawing.Size(105, 17)
        Me.ChkSemplC.TabIndex = 5
        Me.ChkSemplC.Text = "Capacità termica"
        Me.ChkSemplC.UseVisualStyleBackColor = True
        '
        'ChkSemplTerr
        '
        Me.ChkSemplTerr.AutoSize = True
        Me.ChkSemplTerr.Location = New System.Drawing.Point(15, 35)
        Me.ChkSemplTerr.Name = "ChkSemplTerr"
        Me.ChkSemplTerr.Size = New System.Drawing.Size(149, 17)
        Me.ChkSemplTerr.TabIndex = 4
        Me.ChkSemplTerr.Text = "Dispersioni verso il terreno"
        Me.ChkSemplTerr.UseVisualStyleBackColor = True
        '
        'grpC
        '
        Me.grpC.Controls.Add(Me.Label47)
        Me.grpC.Controls.Add(Me.Label48)
        Me.grpC.Controls.Add(Me.txtSupDivOrizz)
        Me.grpC.Controls.Add(Me.Label8)
        Me.grpC.Controls.Add(Me.lblC)
        Me.grpC.Controls.Add(Me.Label7)
        Me.grpC.Controls.Add(Me.Label6)
        Me.grpC.Controls.Add(Me.cboPiani)
        Me.grpC.Controls.Add(Me.Label5)
        Me.grpC.Controls.Add(Me.cboPav)
        Me.grpC.Controls.Add(Me.Label4)
        Me.grpC.Controls.Add(Me.cboParEst)
        Me.grpC.Controls.Add(Me.Label3)
        Me.grpC.Controls.Add(Me.cboIso)
        Me.grpC.Controls.Add(Me.Label2)
        Me.grpC.Controls.Add(Me.cboInt)
        Me.grpC.ForeColor = System.Drawing.Color.Black
        Me.grpC.Location = New System.Drawing.Point(539, 83)
        Me.grpC.Name = "grpC"
        Me.grpC.Size = New System.Drawing.Size(309, 277)
        Me.grpC.TabIndex = 3
        Me.grpC.TabStop = False
        Me.grpC.Text = "Capacità termica"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(210, 179)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(18, 13)
        Me.Label47.TabIndex = 25
        Me.Label47.Text = "m²"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(18, 179)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(130, 13)
        Me.Label48.TabIndex = 24
        Me.Label48.Text = "Area dei divisori orizzontali"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSupDivOrizz
        '
        Me.txtSupDivOrizz.Location = New System.Drawing.Point(154, 176)
        Me.txtSupDivOrizz.Name = "txtSupDivOrizz"
        Me.txtSupDivOrizz.Size = New System.Drawing.Size(50, 20)
        Me.txtSupDivOrizz.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(210, 245)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "kJ/m²K"
        '
        'lblC
        '
        Me.lblC.BackColor = System.Drawing.SystemColors.Control
        Me.lblC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblC.Location = New System.Drawing.Point(154, 242)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(50, 20)
        Me.lblC.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 226)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(246, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Capacità termica per unità di superficie di involucro"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(41, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Numero di piani"
        '
        'cboPiani
        '
        Me.cboPiani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPiani.FormattingEnabled = True
        Me.cboPiani.Items.AddRange(New Object() {"1", "2", "> 2"})
        Me.cboPiani.Location = New System.Drawing.Point(125, 135)
        Me.cboPiani.Name = "cboPiani"
        Me.cboPiani.Size = New System.Drawing.Size(109, 21)
        Me.cboPiani.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(68, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Pavimenti"
        '
        'cboPav
        '
        Me.cboPav.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPav.FormattingEnabled = True
        Me.cboPav.Items.AddRange(New Object() {"tessile", "legno", "piastrelle"})
        Me.cboPav.Location = New System.Drawing.Point(125, 106)
        Me.cboPav.Name = "cboPav"
        Me.cboPav.Size = New System.Drawing.Size(109, 21)
        Me.cboPav.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Pareti esterne"
        '
        'cboParEst
        '
        Me.cboParEst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParEst.FormattingEnabled = True
        Me.cboParEst.Items.AddRange(New Object() {"leggere/blocchi", "medie", "pesanti"})
        Me.cboParEst.Location = New System.Drawing.Point(125, 77)
        Me.cboParEst.Name = "cboParEst"
        Me.cboParEst.Size = New System.Drawing.Size(109, 21)
        Me.cboParEst.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(63, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Isolamento"
        '
        'cboIso
        '
        Me.cboIso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIso.FormattingEnabled = True
        Me.cboIso.Items.AddRange(New Object() {"interno", "assente/esterno"})
        Me.cboIso.Location = New System.Drawing.Point(125, 48)
        Me.cboIso.Name = "cboIso"
        Me.cboIso.Size = New System.Drawing.Size(109, 21)
        Me.cboIso.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(76, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Intonaci"
        '
        'cboInt
        '
        Me.cboInt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInt.FormattingEnabled = True
        Me.cboInt.Items.AddRange(New Object() {"gesso", "malta"})
        Me.cboInt.Location = New System.Drawing.Point(125, 19)
        Me.cboInt.Name = "cboInt"
        Me.cboInt.Size = New System.Drawing.Size(109, 21)
        Me.cboInt.TabIndex = 0
        '
        'chkVolN
        '
        Me.chkVolN.AutoSize = True
        Me.chkVolN.Location = New System.Drawing.Point(44, 95)
        Me.chkVolN.Name = "chkVolN"
        Me.chkVolN.Size = New System.Drawing.Size(116, 17)
        Me.chkVolN.TabIndex = 4
        Me.chkVolN.Text = "Stima volume netto"
        Me.chkVolN.UseVisualStyleBackColor = True
        '
        'cboDestUso
        '
        Me.cboDestUso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestUso.FormattingEnabled = True
        Me.cboDestUso.Items.AddRange(New Object() {"E.1 (1)-(2) Edifici residenziali", "E.1 (1) Collegi, luoghi di ricovero, case di pena, caserme, conventi", "E.1 (3) Alberghi, pensioni", "E.2 Uffici e assimilabili", "E.3 Ospedali, cliniche, case di cura e assimilabili", "E.4 (1) Cinema e teatri, sale di riunione per congressi", "E.4 (2) Mostre, musei", "E.4 (2) Biblioteche", "E.4 (2) Luoghi di culto", "E.4 (3) Bar", "E.4 (3) Ristoranti", "E.4 (3) Sale da ballo", "E.5 Edifici adibiti ad attività commerciali e assimilabili", "E.6 (1) Piscine, saune e assimilabili", "E.6 (2) Palestre e assimilabili", "E.6 (3) Servizi di supporto alle attività sportive", "E.7 Edifici adibiti ad attività scolastiche a tutti i livelli e assimilabili", "E.8 Edifici adibiti ad attività industriali ed artigianali e assimilabili"})
        Me.cboDestUso.Location = New System.Drawing.Point(12, 38)
        Me.cboDestUso.Name = "cboDestUso"
        Me.cboDestUso.Size = New System.Drawing.Size(350, 21)
        Me.cboDestUso.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Destinazione d'uso"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(204, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "°C"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(29, 34)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Temperatura invernale"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(44, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(98, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Temperatura estiva"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(204, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "°C"
        '
        'txtVolL
        '
        Me.txtVolL.Location = New System.Drawing.Point(163, 25)
        Me.txtVolL.Name = "txtVolL"
        Me.txtVolL.Size = New System.Drawing.Size(50, 20)
        Me.txtVolL.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(41, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Volume lordo riscaldato"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(219, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "m³"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(219, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(18, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "m³"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(41, 63)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Volume netto riscaldato"
        '
        'txtVolN
        '
        Me.txtVolN.Location = New System.Drawing.Point(163, 60)
        Me.txtVolN.Name = "txtVolN"
        Me.txtVolN.Size = New System.Drawing.Size(50, 20)
        Me.txtVolN.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(474, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(18, 13)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "m²"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(308, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Area netta riscaldata"
        '
        'txtAreaN
        '
        Me.txtAreaN.Location = New System.Drawing.Point(418, 25)
        Me.txtAreaN.Name = "txtAreaN"
        Me.txtAreaN.Size = New System.Drawing.Size(50, 20)
        Me.txtAreaN.TabIndex = 20
        '
        'chkAreaN
        '
        Me.chkAreaN.AutoSize = True
        Me.chkAreaN.Location = New System.Drawing.Point(306, 59)
        Me.chkAreaN.Name = "chkAreaN"
        Me.chkAreaN.Size = New System.Drawing.Size(103, 17)
        Me.chkAreaN.TabIndex = 23
        Me.chkAreaN.Text = "Stima area netta"
        Me.chkAreaN.UseVisualStyleBackColor = True
        '
        'grpSupN
        '
        Me.grpSupN.Controls.Add(Me.Label22)
        Me.grpSupN.Controls.Add(Me.Label23)
        Me.grpSupN.Controls.Add(Me.txtSpess)
        Me.grpSupN.Controls.Add(Me.Label20)
        Me.grpSupN.Controls.Add(Me.Label21)
        Me.grpSupN.Controls.Add(Me.txtAreaL)
        Me.grpSupN.Location = New System.Drawing.Point(296, 61)
        Me.grpSupN.Name = "grpSupN"
        Me.grpSupN.Size = New System.Drawing.Size(213, 98)
        Me.grpSupN.TabIndex = 24
        Me.grpSupN.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(178, 69)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(15, 13)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "m"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(12, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 27)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Spessore medio delle pareti esterne"
        '
        'txtSpess
        '
        Me.txtSpess.Location = New System.Drawing.Point(122, 66)
        Me.txtSpess.Name = "txtSpess"
        Me.txtSpess.Size = New System.Drawing.Size(50, 20)
        Me.txtSpess.TabIndex = 26
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(178, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(18, 13)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "m²"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 34)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(103, 13)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Area lorda riscaldata"
        '
        'txtAreaL
        '
        Me.txtAreaL.Location = New System.Drawing.Point(122, 31)
        Me.txtAreaL.Name = "txtAreaL"
        Me.txtAreaL.Size = New System.Drawing.Size(50, 20)
        Me.txtAreaL.TabIndex = 23
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(41, 130)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(116, 13)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "Altezza media dei locali"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(219, 130)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(15, 13)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "m"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(365, 17)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(71, 13)
        Me.Label37.TabIndex = 33
        Me.Label37.Text = "Apporti interni"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(496, 17)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(18, 13)
        Me.Label38.TabIndex = 32
        Me.Label38.Text = "W"
        '
        'grdQsens
        '
        Me.grdQsens.AllowUserToAddRows = False
        Me.grdQsens.AllowUserToDeleteRows = False
        Me.grdQsens.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQsens.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQsens.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdQsens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQsens.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column11, Me.Column1, Me.Column4})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQsens.DefaultCellStyle = DataGridViewCellStyle14
        Me.grdQsens.Location = New System.Drawing.Point(25, 50)
        Me.grdQsens.Name = "grdQsens"
        Me.grdQsens.ReadOnly = True
        Me.grdQsens.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdQsens.Size = New System.Drawing.Size(297, 343)
        Me.grdQsens.TabIndex = 34
        '
        'Column11
        '
        Me.Column11.HeaderText = "QH,int [kWh]"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "QC,int [kWh]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Qwv,int [kWh]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'grpAcs
        '
        Me.grpAcs.Controls.Add(Me.TxtVw)
        Me.grpAcs.Controls.Add(Me.ChkRecDocce)
        Me.grpAcs.Controls.Add(Me.Label1)
        Me.grpAcs.Controls.Add(Me.Label36)
        Me.grpAcs.Controls.Add(Me.GrpRecDocce)
        Me.grpAcs.Controls.Add(Me.pnlResid)
        Me.grpAcs.Controls.Add(Me.pnlPalestre)
        Me.grpAcs.Controls.Add(Me.pnlScuole)
        Me.grpAcs.Controls.Add(Me.pnlOsped)
        Me.grpAcs.Controls.Add(Me.pnlRistor)
        Me.grpAcs.Controls.Add(Me.pnlHotel)
        Me.grpAcs.Controls.Add(Me.pnlComm)
        Me.grpAcs.ForeColor = System.Drawing.Color.Black
        Me.grpAcs.Location = New System.Drawing.Point(868, 108)
        Me.grpAcs.Name = "grpAcs"
        Me.grpAcs.Size = New System.Drawing.Size(309, 298)
        Me.grpAcs.TabIndex = 35
        Me.grpAcs.TabStop = False
        Me.grpAcs.Text = "Fabbisogno di acqua calda sanitaria"
        '
        'TxtVw
        '
        Me.TxtVw.Location = New System.Drawing.Point(141, 22)
        Me.TxtVw.Name = "TxtVw"
        Me.TxtVw.Size = New System.Drawing.Size(50, 20)
        Me.TxtVw.TabIndex = 44
        '
        'ChkRecDocce
        '
        Me.ChkRecDocce.AutoSize = True
        Me.ChkRecDocce.Location = New System.Drawing.Point(15, 197)
        Me.ChkRecDocce.Name = "ChkRecDocce"
        Me.ChkRecDocce.Size = New System.Drawing.Size(257, 17)
        Me.ChkRecDocce.TabIndex = 47
        Me.ChkRecDocce.Text = "Docce con recupero di calore dai reflui di scarico"
        Me.ChkRecDocce.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(55, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Volume d'acqua"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(198, 25)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(43, 13)
        Me.Label36.TabIndex = 35
        Me.Label36.Text = "l/giorno"
        '
        'GrpRecDocce
        '
        Me.GrpRecDocce.Controls.Add(Me.Label39)
        Me.GrpRecDocce.Controls.Add(Me.TxtNv)
        Me.GrpRecDocce.Controls.Add(Me.Label32)
        Me.GrpRecDocce.Controls.Add(Me.TxtNdNrec)
        Me.GrpRecDocce.Controls.Add(Me.Label31)
        Me.GrpRecDocce.Controls.Add(Me.TxtNdRec)
        Me.GrpRecDocce.Controls.Add(Me.Label30)
        Me.GrpRecDocce.Controls.Add(Me.TxtEps)
        Me.GrpRecDocce.Location = New System.Drawing.Point(9, 199)
        Me.GrpRecDocce.Name = "GrpRecDocce"
        Me.GrpRecDocce.Size = New System.Drawing.Size(291, 92)
        Me.GrpRecDocce.TabIndex = 48
        Me.GrpRecDocce.TabStop = False
        Me.GrpRecDocce.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(123, 74)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(93, 13)
        Me.Label39.TabIndex = 28
        Me.Label39.Text = "Numero di vasche"
        '
        'TxtNv
        '
        Me.TxtNv.Location = New System.Drawing.Point(222, 67)
        Me.TxtNv.Name = "TxtNv"
        Me.TxtNv.Size = New System.Drawing.Size(50, 20)
        Me.TxtNv.TabIndex = 27
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(118, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(98, 26)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "Numero di docce" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "senza recuperatore"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNdNrec
        '
        Me.TxtNdNrec.Location = New System.Drawing.Point(222, 44)
        Me.TxtNdNrec.Name = "TxtNdNrec"
        Me.TxtNdNrec.Size = New System.Drawing.Size(50, 20)
        Me.TxtNdNrec.TabIndex = 25
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(128, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(88, 26)
        Me.Label31.TabIndex = 24
        Me.Label31.Text = "Numero di docce" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con recuperatore"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNdRec
        '
        Me.TxtNdRec.Location = New System.Drawing.Point(222, 21)
        Me.TxtNdRec.Name = "TxtNdRec"
        Me.TxtNdRec.Size = New System.Drawing.Size(50, 20)
        Me.TxtNdRec.TabIndex = 23
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 26)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(78, 26)
        Me.Label30.TabIndex = 22
        Me.Label30.Text = "Efficienza dello" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "scambiatore"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEps
        '
        Me.TxtEps.Location = New System.Drawing.Point(35, 55)
        Me.TxtEps.Name = "TxtEps"
        Me.TxtEps.Size = New System.Drawing.Size(50, 20)
        Me.TxtEps.TabIndex = 21
        '
        'pnlResid
        '
        Me.pnlResid.Controls.Add(Me.Label29)
        Me.pnlResid.Controls.Add(Me.Label28)
        Me.pnlResid.Controls.Add(Me.txtAreaTot)
        Me.pnlResid.Location = New System.Drawing.Point(10, 63)
        Me.pnlResid.Name = "pnlResid"
        Me.pnlResid.Size = New System.Drawing.Size(266, 49)
        Me.pnlResid.TabIndex = 46
        Me.pnlResid.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(188, 17)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(18, 13)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "m²"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(37, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(91, 26)
        Me.Label28.TabIndex = 20
        Me.Label28.Text = "Area netta totale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell'unità abitativa"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAreaTot
        '
        Me.txtAreaTot.Location = New System.Drawing.Point(131, 14)
        Me.txtAreaTot.Name = "txtAreaTot"
        Me.txtAreaTot.Size = New System.Drawing.Size(50, 20)
        Me.txtAreaTot.TabIndex = 19
        '
        'pnlPalestre
        '
        Me.pnlPalestre.Controls.Add(Me.Label45)
        Me.pnlPalestre.Controls.Add(Me.txtNuPalestre)
        Me.pnlPalestre.Location = New System.Drawing.Point(10, 63)
        Me.pnlPalestre.Name = "pnlPalestre"
        Me.pnlPalestre.Size = New System.Drawing.Size(266, 49)
        Me.pnlPalestre.TabIndex = 42
        Me.pnlPalestre.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(39, 17)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(88, 13)
        Me.Label45.TabIndex = 20
        Me.Label45.Text = "Numero di docce"
        '
        'txtNuPalestre
        '
        Me.txtNuPalestre.Location = New System.Drawing.Point(131, 14)
        Me.txtNuPalestre.Name = "txtNuPalestre"
        Me.txtNuPalestre.Size = New System.Drawing.Size(50, 20)
        Me.txtNuPalestre.TabIndex = 19
        '
        'pnlScuole
        '
        Me.pnlScuole.Controls.Add(Me.rbtScuole)
        Me.pnlScuole.Controls.Add(Me.rbtScuoleAsili)
        Me.pnlScuole.Controls.Add(Me.lblAllievi)
        Me.pnlScuole.Controls.Add(Me.txtNuScuole)
        Me.pnlScuole.Location = New System.Drawing.Point(10, 50)
        Me.pnlScuole.Name = "pnlScuole"
        Me.pnlScuole.Size = New System.Drawing.Size(263, 100)
        Me.pnlScuole.TabIndex = 43
        Me.pnlScuole.Visible = False
        '
        'rbtScuole
        '
        Me.rbtScuole.AutoSize = True
        Me.rbtScuole.Location = New System.Drawing.Point(14, 12)
        Me.rbtScuole.Name = "rbtScuole"
        Me.rbtScuole.Size = New System.Drawing.Size(114, 17)
        Me.rbtScuole.TabIndex = 25
        Me.rbtScuole.TabStop = True
        Me.rbtScuole.Tag = "1"
        Me.rbtScuole.Text = "Scuole e istruzione"
        Me.rbtScuole.UseVisualStyleBackColor = True
        '
        'rbtScuoleAsili
        '
        Me.rbtScuoleAsili.AutoSize = True
        Me.rbtScuoleAsili.Location = New System.Drawing.Point(14, 36)
        Me.rbtScuoleAsili.Name = "rbtScuoleAsili"
        Me.rbtScuoleAsili.Size = New System.Drawing.Size(151, 17)
        Me.rbtScuoleAsili.TabIndex = 24
        Me.rbtScuoleAsili.TabStop = True
        Me.rbtScuoleAsili.Tag = "2"
        Me.rbtScuoleAsili.Text = "Scuole materne e asili nido"
        Me.rbtScuoleAsili.UseVisualStyleBackColor = True
        '
        'lblAllievi
        '
        Me.lblAllievi.AutoSize = True
        Me.lblAllievi.Location = New System.Drawing.Point(31, 74)
        Me.lblAllievi.Name = "lblAllievi"
        Me.lblAllievi.Size = New System.Drawing.Size(94, 13)
        Me.lblAllievi.TabIndex = 20
        Me.lblAllievi.Text = "Numero di bambini"
        '
        'txtNuScuole
        '
        Me.txtNuScuole.Location = New System.Drawing.Point(131, 71)
        Me.txtNuScuole.Name = "txtNuScuole"
        Me.txtNuScuole.Size = New System.Drawing.Size(50, 20)
        Me.txtNuScuole.TabIndex = 19
        '
        'pnlOsped
        '
        Me.pnlOsped.Controls.Add(Me.rbtOspedNotte)
        Me.pnlOsped.Controls.Add(Me.rbtOspedDay)
        Me.pnlOsped.Controls.Add(Me.Label44)
        Me.pnlOsped.Controls.Add(Me.txtNuOsped)
        Me.pnlOsped.Location = New System.Drawing.Point(10, 50)
        Me.pnlOsped.Name = "pnlOsped"
        Me.pnlOsped.Size = New System.Drawing.Size(270, 100)
        Me.pnlOsped.TabIndex = 40
        Me.pnlOsped.Visible = False
        '
        'rbtOspedNotte
        '
        Me.rbtOspedNotte.AutoSize = True
        Me.rbtOspedNotte.Location = New System.Drawing.Point(14, 15)
        Me.rbtOspedNotte.Name = "rbtOspedNotte"
        Me.rbtOspedNotte.Size = New System.Drawing.Size(177, 17)
        Me.rbtOspedNotte.TabIndex = 25
        Me.rbtOspedNotte.TabStop = True
        Me.rbtOspedNotte.Tag = "1"
        Me.rbtOspedNotte.Text = "Attività ospedaliera con pernotto"
        Me.rbtOspedNotte.UseVisualStyleBackColor = True
        '
        'rbtOspedDay
        '
        Me.rbtOspedDay.AutoSize = True
        Me.rbtOspedDay.Location = New System.Drawing.Point(14, 38)
        Me.rbtOspedDay.Name = "rbtOspedDay"
        Me.rbtOspedDay.Size = New System.Drawing.Size(252, 17)
        Me.rbtOspedDay.TabIndex = 24
        Me.rbtOspedDay.TabStop = True
        Me.rbtOspedDay.Tag = "2"
        Me.rbtOspedDay.Text = "Attività ospedaliera day hospital (senza pernotto)"
        Me.rbtOspedDay.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(51, 70)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(74, 13)
        Me.Label44.TabIndex = 20
        Me.Label44.Text = "Numero di letti"
        '
        'txtNuOsped
        '
        Me.txtNuOsped.Location = New System.Drawing.Point(131, 67)
        Me.txtNuOsped.Name = "txtNuOsped"
        Me.txtNuOsped.Size = New System.Drawing.Size(50, 20)
        Me.txtNuOsped.TabIndex = 19
        '
        'pnlRistor
        '
        Me.pnlRistor.Controls.Add(Me.chkCalcNu)
        Me.pnlRistor.Controls.Add(Me.Label43)
        Me.pnlRistor.Controls.Add(Me.txtNuRistor)
        Me.pnlRistor.Location = New System.Drawing.Point(10, 50)
        Me.pnlRistor.Name = "pnlRistor"
        Me.pnlRistor.Size = New System.Drawing.Size(278, 100)
        Me.pnlRistor.TabIndex = 41
        Me.pnlRistor.Visible = False
        '
        'chkCalcNu
        '
        Me.chkCalcNu.AutoSize = True
        Me.chkCalcNu.Location = New System.Drawing.Point(111, 51)
        Me.chkCalcNu.Name = "chkCalcNu"
        Me.chkCalcNu.Size = New System.Drawing.Size(159, 30)
        Me.chkCalcNu.TabIndex = 21
        Me.chkCalcNu.Text = "Stima numero coperti da" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "occupazione convenzionale"
        Me.chkCalcNu.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(35, 18)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(90, 13)
        Me.Label43.TabIndex = 20
        Me.Label43.Text = "Numero di coperti"
        '
        'txtNuRistor
        '
        Me.txtNuRistor.Location = New System.Drawing.Point(131, 15)
        Me.txtNuRistor.Name = "txtNuRistor"
        Me.txtNuRistor.Size = New System.Drawing.Size(50, 20)
        Me.txtNuRistor.TabIndex = 19
        '
        'pnlHotel
        '
        Me.pnlHotel.Controls.Add(Me.chkHotelLavand)
        Me.pnlHotel.Controls.Add(Me.Label24)
        Me.pnlHotel.Controls.Add(Me.cboStelle)
        Me.pnlHotel.Controls.Add(Me.Label41)
        Me.pnlHotel.Controls.Add(Me.txtNuHotel)
        Me.pnlHotel.Location = New System.Drawing.Point(10, 50)
        Me.pnlHotel.Name = "pnlHotel"
        Me.pnlHotel.Size = New System.Drawing.Size(266, 100)
        Me.pnlHotel.TabIndex = 39
        Me.pnlHotel.Visible = False
        '
        'chkHotelLavand
        '
        Me.chkHotelLavand.AutoSize = True
        Me.chkHotelLavand.Location = New System.Drawing.Point(71, 39)
        Me.chkHotelLavand.Name = "chkHotelLavand"
        Me.chkHotelLavand.Size = New System.Drawing.Size(115, 17)
        Me.chkHotelLavand.TabIndex = 28
        Me.chkHotelLavand.Text = "Servizio lavanderia"
        Me.chkHotelLavand.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(11, 11)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 13)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "Categoria"
        '
        'cboStelle
        '
        Me.cboStelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStelle.FormattingEnabled = True
        Me.cboStelle.Items.AddRange(New Object() {"Dormitori, Residence e B&B", "Hotel fino a ***", "Hotel **** e oltre"})
        Me.cboStelle.Location = New System.Drawing.Point(71, 8)
        Me.cboStelle.Name = "cboStelle"
        Me.cboStelle.Size = New System.Drawing.Size(160, 21)
        Me.cboStelle.TabIndex = 26
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(51, 80)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(74, 13)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "Numero di letti"
        '
        'txtNuHotel
        '
        Me.txtNuHotel.Location = New System.Drawing.Point(131, 77)
        Me.txtNuHotel.Name = "txtNuHotel"
        Me.txtNuHotel.Size = New System.Drawing.Size(50, 20)
        Me.txtNuHotel.TabIndex = 19
        '
        'pnlComm
        '
        Me.pnlComm.Controls.Add(Me.pnlCommBeness)
        Me.pnlComm.Controls.Add(Me.rbtCommBeness)
        Me.pnlComm.Controls.Add(Me.rbtCommNoServ)
        Me.pnlComm.Controls.Add(Me.rbtCommServ)
        Me.pnlComm.Location = New System.Drawing.Point(10, 51)
        Me.pnlComm.Name = "pnlComm"
        Me.pnlComm.Size = New System.Drawing.Size(263, 136)
        Me.pnlComm.TabIndex = 45
        Me.pnlComm.Visible = False
        '
        'pnlCommBeness
        '
        Me.pnlCommBeness.Controls.Add(Me.Label25)
        Me.pnlCommBeness.Controls.Add(Me.txtNuComm)
        Me.pnlCommBeness.Location = New System.Drawing.Point(41, 96)
        Me.pnlCommBeness.Name = "pnlCommBeness"
        Me.pnlCommBeness.Size = New System.Drawing.Size(169, 35)
        Me.pnlCommBeness.TabIndex = 27
        Me.pnlCommBeness.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(4, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(82, 13)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "Numero di ospiti"
        '
        'txtNuComm
        '
        Me.txtNuComm.Location = New System.Drawing.Point(90, 7)
        Me.txtNuComm.Name = "txtNuComm"
        Me.txtNuComm.Size = New System.Drawing.Size(50, 20)
        Me.txtNuComm.TabIndex = 19
        '
        'rbtCommBeness
        '
        Me.rbtCommBeness.AutoSize = True
        Me.rbtCommBeness.Location = New System.Drawing.Point(14, 76)
        Me.rbtCommBeness.Name = "rbtCommBeness"
        Me.rbtCommBeness.Size = New System.Drawing.Size(104, 17)
        Me.rbtCommBeness.TabIndex = 26
        Me.rbtCommBeness.TabStop = True
        Me.rbtCommBeness.Tag = "3"
        Me.rbtCommBeness.Text = "Centri benessere"
        Me.rbtCommBeness.UseVisualStyleBackColor = True
        '
        'rbtCommNoServ
        '
        Me.rbtCommNoServ.AutoSize = True
        Me.rbtCommNoServ.Location = New System.Drawing.Point(14, 6)
        Me.rbtCommNoServ.Name = "rbtCommNoServ"
        Me.rbtCommNoServ.Size = New System.Drawing.Size(197, 30)
        Me.rbtCommNoServ.TabIndex = 25
        Me.rbtCommNoServ.TabStop = True
        Me.rbtCommNoServ.Tag = "1"
        Me.rbtCommNoServ.Text = "Esercizio commerciale senza obbligo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di servizi igienici per il pubblico"
        Me.rbtCommNoServ.UseVisualStyleBackColor = True
        '
        'rbtCommServ
        '
        Me.rbtCommServ.AutoSize = True
        Me.rbtCommServ.Location = New System.Drawing.Point(14, 41)
        Me.rbtCommServ.Name = "rbtCommServ"
        Me.rbtCommServ.Size = New System.Drawing.Size(187, 30)
        Me.rbtCommServ.TabIndex = 24
        Me.rbtCommServ.TabStop = True
        Me.rbtCommServ.Tag = "2"
        Me.rbtCommServ.Text = "Esercizio commerciale con obbligo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di servizi igienici per il pubblico"
        Me.rbtCommServ.UseVisualStyleBackColor = True
        '
        'errUte
        '
        Me.errUte.ContainerControl = Me
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(344, 46)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(90, 26)
        Me.Label49.TabIndex = 39
        Me.Label49.Text = "Portata massica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di vapore acqueo"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(496, 53)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(24, 13)
        Me.Label50.TabIndex = 38
        Me.Label50.Text = "g/h"
        '
        'txtAlt
        '
        Me.txtAlt.Location = New System.Drawing.Point(163, 127)
        Me.txtAlt.Name = "txtAlt"
        Me.txtAlt.ReadOnly = True
        Me.txtAlt.Size = New System.Drawing.Size(50, 20)
        Me.txtAlt.TabIndex = 40
        '
        'txtNrApp
        '
        Me.txtNrApp.Location = New System.Drawing.Point(86, 6)
        Me.txtNrApp.Name = "txtNrApp"
        Me.txtNrApp.Size = New System.Drawing.Size(50, 20)
        Me.txtNrApp.TabIndex = 15
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(2, 2)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(82, 27)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Numero di unità abitative"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlNrApp
        '
        Me.pnlNrApp.Controls.Add(Me.Label33)
        Me.pnlNrApp.Controls.Add(Me.txtNrApp)
        Me.pnlNrApp.Location = New System.Drawing.Point(539, 16)
        Me.pnlNrApp.Name = "pnlNrApp"
        Me.pnlNrApp.Size = New System.Drawing.Size(165, 34)
        Me.pnlNrApp.TabIndex = 27
        Me.pnlNrApp.Visible = False
        '
        'pnlSupL
        '
        Me.pnlSupL.Controls.Add(Me.Label27)
        Me.pnlSupL.Controls.Add(Me.Label26)
        Me.pnlSupL.Controls.Add(Me.txtSupL)
        Me.pnlSupL.Location = New System.Drawing.Point(11, 156)
        Me.pnlSupL.Name = "pnlSupL"
        Me.pnlSupL.Size = New System.Drawing.Size(243, 34)
        Me.pnlSupL.TabIndex = 41
        Me.pnlSupL.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(205, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(18, 13)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "m²"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(34, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(112, 26)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "Superficie disperdente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(misure esterne)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSupL
        '
        Me.txtSupL.Location = New System.Drawing.Point(152, 8)
        Me.txtSupL.Name = "txtSupL"
        Me.txtSupL.Size = New System.Drawing.Size(50, 20)
        Me.txtSupL.TabIndex = 15
        '
        'TxtTintI
        '
        Me.TxtTintI.Location = New System.Drawing.Point(148, 30)
        Me.TxtTintI.Name = "TxtTintI"
        Me.TxtTintI.Size = New System.Drawing.Size(50, 20)
        Me.TxtTintI.TabIndex = 42
        '
        'TxtTintE
        '
        Me.TxtTintE.Location = New System.Drawing.Point(148, 59)
        Me.TxtTintE.Name = "TxtTintE"
        Me.TxtTintE.Size = New System.Drawing.Size(50, 20)
        Me.TxtTintE.TabIndex = 43
        '
        'TxtPhiInt
        '
        Me.TxtPhiInt.Location = New System.Drawing.Point(440, 14)
        Me.TxtPhiInt.Name = "TxtPhiInt"
        Me.TxtPhiInt.Size = New System.Drawing.Size(50, 20)
        Me.TxtPhiInt.TabIndex = 44
        '
        'TxtGwv
        '
        Me.TxtGwv.Location = New System.Drawing.Point(440, 50)
        Me.TxtGwv.Name = "TxtGwv"
        Me.TxtGwv.Size = New System.Drawing.Size(50, 20)
        Me.TxtGwv.TabIndex = 45
        '
        'ChkRiscAssente
        '
        Me.ChkRiscAssente.AutoSize = True
        Me.ChkRiscAssente.Location = New System.Drawing.Point(347, 209)
        Me.ChkRiscAssente.Name = "ChkRiscAssente"
        Me.ChkRiscAssente.Size = New System.Drawing.Size(167, 30)
        Me.ChkRiscAssente.TabIndex = 46
        Me.ChkRiscAssente.Text = "Unità immobiliare sprovvista di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianto di riscaldamento"
        Me.ChkRiscAssente.UseVisualStyleBackColor = True
        '
        'ChkAcsAssente
        '
        Me.ChkAcsAssente.AutoSize = True
        Me.ChkAcsAssente.Location = New System.Drawing.Point(347, 249)
        Me.ChkAcsAssente.Name = "ChkAcsAssente"
        Me.ChkAcsAssente.Size = New System.Drawing.Size(184, 30)
        Me.ChkAcsAssente.TabIndex = 47
        Me.ChkAcsAssente.Text = "Unità immobiliare sprovvista di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianto per la produzione di ACS"
        Me.ChkAcsAssente.UseVisualStyleBackColor = True
        '
        'BtnGraf
        '
        Me.BtnGraf.Location = New System.Drawing.Point(463, 19)
        Me.BtnGraf.Name = "BtnGraf"
        Me.BtnGraf.Size = New System.Drawing.Size(80, 40)
        Me.BtnGraf.TabIndex = 48
        Me.BtnGraf.Text = "Inserimento grafico"
        Me.BtnGraf.UseVisualStyleBackColor = True
        Me.BtnGraf.Visible = False
        '
        'TxtTintC
        '
        Me.TxtTintC.Location = New System.Drawing.Point(55, 51)
        Me.TxtTintC.Name = "TxtTintC"
        Me.TxtTintC.Size = New System.Drawing.Size(50, 20)
        Me.TxtTintC.TabIndex = 45
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(111, 54)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(18, 13)
        Me.Label42.TabIndex = 43
        Me.Label42.Text = "°C"
        '
        'Pnl11300_1
        '
        Me.Pnl11300_1.Controls.Add(Me.GroupBox4)
        Me.Pnl11300_1.Controls.Add(Me.ChkRiscAssente)
        Me.Pnl11300_1.Controls.Add(Me.ChkAcsAssente)
        Me.Pnl11300_1.Controls.Add(Me.TxtGwv)
        Me.Pnl11300_1.Controls.Add(Me.TxtPhiInt)
        Me.Pnl11300_1.Controls.Add(Me.pnlNrApp)
        Me.Pnl11300_1.Controls.Add(Me.Label49)
        Me.Pnl11300_1.Controls.Add(Me.Label50)
        Me.Pnl11300_1.Controls.Add(Me.Label37)
        Me.Pnl11300_1.Controls.Add(Me.grdQsens)
        Me.Pnl11300_1.Controls.Add(Me.Label38)
        Me.Pnl11300_1.Controls.Add(Me.grpC)
        Me.Pnl11300_1.Controls.Add(Me.grpSempl)
        Me.Pnl11300_1.Location = New System.Drawing.Point(6, 6)
        Me.Pnl11300_1.Name = "Pnl11300_1"
        Me.Pnl11300_1.Size = New System.Drawing.Size(856, 399)
        Me.Pnl11300_1.TabIndex = 51
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RbtVisualRisc)
        Me.GroupBox4.Controls.Add(Me.RbtVisualMesi)
        Me.GroupBox4.Location = New System.Drawing.Point(25, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(290, 43)
        Me.GroupBox4.TabIndex = 48
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Visualizza"
        '
        'RbtVisualRisc
        '
        Me.RbtVisualRisc.AutoSize = True
        Me.RbtVisualRisc.Checked = True
        Me.RbtVisualRisc.Location = New System.Drawing.Point(119, 19)
        Me.RbtVisualRisc.Name = "RbtVisualRisc"
        Me.RbtVisualRisc.Size = New System.Drawing.Size(155, 17)
        Me.RbtVisualRisc.TabIndex = 1
        Me.RbtVisualRisc.TabStop = True
        Me.RbtVisualRisc.Tag = "0"
        Me.RbtVisualRisc.Text = "Giorni di attivazione impianti"
        Me.RbtVisualRisc.UseVisualStyleBackColor = True
        '
        'RbtVisualMesi
        '
        Me.RbtVisualMesi.AutoSize = True
        Me.RbtVisualMesi.Location = New System.Drawing.Point(25, 19)
        Me.RbtVisualMesi.Name = "RbtVisualMesi"
        Me.RbtVisualMesi.Size = New System.Drawing.Size(79, 17)
        Me.RbtVisualMesi.TabIndex = 0
        Me.RbtVisualMesi.Tag = "1"
        Me.RbtVisualMesi.Text = "Tutti i giorni"
        Me.RbtVisualMesi.UseVisualStyleBackColor = True
        '
        'GrpTempCarichi
        '
        Me.GrpTempCarichi.Controls.Add(Me.ChkBagno)
        Me.GrpTempCarichi.Controls.Add(Me.TxtTintC)
        Me.GrpTempCarichi.Controls.Add(Me.Label42)
        Me.GrpTempCarichi.Location = New System.Drawing.Point(23, 15)
        Me.GrpTempCarichi.Name = "GrpTempCarichi"
        Me.GrpTempCarichi.Size = New System.Drawing.Size(166, 120)
        Me.GrpTempCarichi.TabIndex = 52
        Me.GrpTempCarichi.TabStop = False
        Me.GrpTempCarichi.Text = "Temperatura interna per carichi di progetto"
        '
        'ChkBagno
        '
        Me.ChkBagno.AutoSize = True
        Me.ChkBagno.Location = New System.Drawing.Point(55, 89)
        Me.ChkBagno.Name = "ChkBagno"
        Me.ChkBagno.Size = New System.Drawing.Size(56, 17)
        Me.ChkBagno.TabIndex = 46
        Me.ChkBagno.Text = "bagno"
        Me.ChkBagno.UseVisualStyleBackColor = True
        '
        'GrpTemp11300
        '
        Me.GrpTemp11300.Controls.Add(Me.TxtTintE)
        Me.GrpTemp11300.Controls.Add(Me.TxtTintI)
        Me.GrpTemp11300.Controls.Add(Me.Label10)
        Me.GrpTemp11300.Controls.Add(Me.Label12)
        Me.GrpTemp11300.Controls.Add(Me.Label11)
        Me.GrpTemp11300.Controls.Add(Me.Label13)
        Me.GrpTemp11300.Location = New System.Drawing.Point(868, 6)
        Me.GrpTemp11300.Name = "GrpTemp11300"
        Me.GrpTemp11300.Size = New System.Drawing.Size(250, 96)
        Me.GrpTemp11300.TabIndex = 53
        Me.GrpTemp11300.TabStop = False
        Me.GrpTemp11300.Text = "Temperature interne per calcoli energetici mensili"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnlSupL)
        Me.GroupBox1.Controls.Add(Me.txtAlt)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.chkAreaN)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtAreaN)
        Me.GroupBox1.Controls.Add(Me.chkVolN)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtVolN)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtVolL)
        Me.GroupBox1.Controls.Add(Me.grpSupN)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(531, 194)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati geometrici"
        '
        'TabCalc
        '
        Me.TabCalc.Controls.Add(Me.TabFabb)
        Me.TabCalc.Controls.Add(Me.TabCarico)
        Me.TabCalc.Location = New System.Drawing.Point(12, 269)
        Me.TabCalc.Name = "TabCalc"
        Me.TabCalc.SelectedIndex = 0
        Me.TabCalc.Size = New System.Drawing.Size(1202, 439)
        Me.TabCalc.TabIndex = 55
        '
        'TabFabb
        '
        Me.TabFabb.Controls.Add(Me.Pnl11300_1)
        Me.TabFabb.Controls.Add(Me.grpAcs)
        Me.TabFabb.Controls.Add(Me.GrpTemp11300)
        Me.TabFabb.Location = New System.Drawing.Point(4, 22)
        Me.TabFabb.Name = "TabFabb"
        Me.TabFabb.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFabb.Size = New System.Drawing.Size(1194, 413)
        Me.TabFabb.TabIndex = 0
        Me.TabFabb.Text = "Fabbisogno energetico"
        Me.TabFabb.UseVisualStyleBackColor = True
        '
        'TabCarico
        '
        Me.TabCarico.Controls.Add(Me.GrpTempCarichi)
        Me.TabCarico.Controls.Add(Me.GroupBox3)
        Me.TabCarico.Controls.Add(Me.GrpApport)
        Me.TabCarico.Location = New System.Drawing.Point(4, 22)
        Me.TabCarico.Name = "TabCarico"
        Me.TabCarico.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCarico.Size = New System.Drawing.Size(1194, 413)
        Me.TabCarico.TabIndex = 1
        Me.TabCarico.Text = "Carico di progetto"
        Me.TabCarico.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LblPhiSpec)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.CboThu)
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.CboNsb)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(208, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(319, 245)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Riscaldamento intermittente"
        '
        'LblPhiSpec
        '
        Me.LblPhiSpec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPhiSpec.Location = New System.Drawing.Point(226, 208)
        Me.LblPhiSpec.Name = "LblPhiSpec"
        Me.LblPhiSpec.Size = New System.Drawing.Size(50, 20)
        Me.LblPhiSpec.TabIndex = 10
        Me.LblPhiSpec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(282, 212)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(34, 13)
        Me.Label46.TabIndex = 9
        Me.Label46.Text = "W/m²"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(138, 212)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(82, 13)
        Me.Label51.TabIndex = 7
        Me.Label51.Text = "Carico specifico"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(282, 178)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(13, 13)
        Me.Label52.TabIndex = 6
        Me.Label52.Text = "h"
        '
        'CboThu
        '
        Me.CboThu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboThu.FormattingEnabled = True
        Me.CboThu.Items.AddRange(New Object() {"0.5", "1", "2", "3", "4", "6", "12"})
        Me.CboThu.Location = New System.Drawing.Point(226, 174)
        Me.CboThu.Name = "CboThu"
        Me.CboThu.Size = New System.Drawing.Size(50, 21)
        Me.CboThu.TabIndex = 5
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(122, 178)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(98, 13)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "Durata riattivazione"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(282, 148)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 13)
        Me.Label54.TabIndex = 4
        Me.Label54.Text = "vol/h"
        '
        'CboNsb
        '
        Me.CboNsb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNsb.FormattingEnabled = True
        Me.CboNsb.Items.AddRange(New Object() {"0.1", "0.5"})
        Me.CboNsb.Location = New System.Drawing.Point(226, 144)
        Me.CboNsb.Name = "CboNsb"
        Me.CboNsb.Size = New System.Drawing.Size(50, 21)
        Me.CboNsb.TabIndex = 3
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(17, 148)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(203, 13)
        Me.Label55.TabIndex = 1
        Me.Label55.Text = "Ricambi d'aria nel periodo di attenuazione"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CboDTsb)
        Me.GroupBox2.Controls.Add(Me.RbtPhiHuDTsb)
        Me.GroupBox2.Controls.Add(Me.RbtPhiHuTdu)
        Me.GroupBox2.Controls.Add(Me.PnlDTsb)
        Me.GroupBox2.Controls.Add(Me.CboTdu)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(305, 110)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dato noto"
        '
        'CboDTsb
        '
        Me.CboDTsb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDTsb.FormattingEnabled = True
        Me.CboDTsb.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.CboDTsb.Location = New System.Drawing.Point(120, 62)
        Me.CboDTsb.Name = "CboDTsb"
        Me.CboDTsb.Size = New System.Drawing.Size(50, 21)
        Me.CboDTsb.TabIndex = 2
        '
        'RbtPhiHuDTsb
        '
        Me.RbtPhiHuDTsb.AutoSize = True
        Me.RbtPhiHuDTsb.Location = New System.Drawing.Point(10, 56)
        Me.RbtPhiHuDTsb.Name = "RbtPhiHuDTsb"
        Me.RbtPhiHuDTsb.Size = New System.Drawing.Size(92, 30)
        Me.RbtPhiHuDTsb.TabIndex = 1
        Me.RbtPhiHuDTsb.TabStop = True
        Me.RbtPhiHuDTsb.Tag = "2"
        Me.RbtPhiHuDTsb.Text = "Diminuzione " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di temperatura"
        Me.RbtPhiHuDTsb.UseVisualStyleBackColor = True
        '
        'RbtPhiHuTdu
        '
        Me.RbtPhiHuTdu.AutoSize = True
        Me.RbtPhiHuTdu.Location = New System.Drawing.Point(10, 21)
        Me.RbtPhiHuTdu.Name = "RbtPhiHuTdu"
        Me.RbtPhiHuTdu.Size = New System.Drawing.Size(104, 30)
        Me.RbtPhiHuTdu.TabIndex = 0
        Me.RbtPhiHuTdu.TabStop = True
        Me.RbtPhiHuTdu.Tag = "1"
        Me.RbtPhiHuTdu.Text = "Durata " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell'attenuazione"
        Me.RbtPhiHuTdu.UseVisualStyleBackColor = True
        '
        'PnlDTsb
        '
        Me.PnlDTsb.Controls.Add(Me.Label56)
        Me.PnlDTsb.Controls.Add(Me.LblDTsb)
        Me.PnlDTsb.Controls.Add(Me.Label58)
        Me.PnlDTsb.Location = New System.Drawing.Point(174, 54)
        Me.PnlDTsb.Name = "PnlDTsb"
        Me.PnlDTsb.Size = New System.Drawing.Size(122, 41)
        Me.PnlDTsb.TabIndex = 3
        Me.PnlDTsb.Visible = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(101, 11)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(18, 13)
        Me.Label56.TabIndex = 2
        Me.Label56.Text = "°C"
        '
        'LblDTsb
        '
        Me.LblDTsb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDTsb.Location = New System.Drawing.Point(46, 7)
        Me.LblDTsb.Name = "LblDTsb"
        Me.LblDTsb.Size = New System.Drawing.Size(50, 20)
        Me.LblDTsb.TabIndex = 1
        Me.LblDTsb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(3, 11)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(37, 13)
        Me.Label58.TabIndex = 0
        Me.Label58.Text = "Δθ_sb"
        '
        'CboTdu
        '
        Me.CboTdu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTdu.FormattingEnabled = True
        Me.CboTdu.Items.AddRange(New Object() {"8  (notte in edifici residenziali)", "14 (notte in uffici)", "62 (weekend)", "168 (periodo di vacanza)"})
        Me.CboTdu.Location = New System.Drawing.Point(120, 27)
        Me.CboTdu.Name = "CboTdu"
        Me.CboTdu.Size = New System.Drawing.Size(164, 21)
        Me.CboTdu.TabIndex = 1
        '
        'GrpApport
        '
        Me.GrpApport.Controls.Add(Me.Label40)
        Me.GrpApport.Controls.Add(Me.TxtApporti)
        Me.GrpApport.Controls.Add(Me.Label59)
        Me.GrpApport.Controls.Add(Me.Label60)
        Me.GrpApport.Location = New System.Drawing.Point(23, 140)
        Me.GrpApport.Name = "GrpApport"
        Me.GrpApport.Size = New System.Drawing.Size(166, 120)
        Me.GrpApport.TabIndex = 6
        Me.GrpApport.TabStop = False
        Me.GrpApport.Text = "Apporti"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(111, 71)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(18, 13)
        Me.Label40.TabIndex = 12
        Me.Label40.Text = "W"
        '
        'TxtApporti
        '
        Me.TxtApporti.Location = New System.Drawing.Point(55, 68)
        Me.TxtApporti.Name = "TxtApporti"
        Me.TxtApporti.Size = New System.Drawing.Size(50, 20)
        Me.TxtApporti.TabIndex = 11
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(282, 27)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(18, 13)
        Me.Label59.TabIndex = 10
        Me.Label59.Text = "W"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(29, 37)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(107, 26)
        Me.Label60.TabIndex = 9
        Me.Label60.Text = "Apporti di calore in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "condizioni di progetto"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmUte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1277, 880)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabCalc)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnGraf)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cboDestUso)
        Me.Name = "FrmUte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati generali e utenza"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grpSempl.ResumeLayout(False)
        Me.grpSempl.PerformLayout()
        Me.grpC.ResumeLayout(False)
        Me.grpC.PerformLayout()
        Me.grpSupN.ResumeLayout(False)
        Me.grpSupN.PerformLayout()
        CType(Me.grdQsens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAcs.ResumeLayout(False)
        Me.grpAcs.PerformLayout()
        Me.GrpRecDocce.ResumeLayout(False)
        Me.GrpRecDocce.PerformLayout()
        Me.pnlResid.ResumeLayout(False)
        Me.pnlResid.PerformLayout()
        Me.pnlPalestre.ResumeLayout(False)
        Me.pnlPalestre.PerformLayout()
        Me.pnlScuole.ResumeLayout(False)
        Me.pnlScuole.PerformLayout()
        Me.pnlOsped.ResumeLayout(False)
        Me.pnlOsped.PerformLayout()
        Me.pnlRistor.ResumeLayout(False)
        Me.pnlRistor.PerformLayout()
        Me.pnlHotel.ResumeLayout(False)
        Me.pnlHotel.PerformLayout()
        Me.pnlComm.ResumeLayout(False)
        Me.pnlComm.PerformLayout()
        Me.pnlCommBeness.ResumeLayout(False)
        Me.pnlCommBeness.PerformLayout()
        CType(Me.errUte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNrApp.ResumeLayout(False)
        Me.pnlNrApp.PerformLayout()
        Me.pnlSupL.ResumeLayout(False)
        Me.pnlSupL.PerformLayout()
        Me.Pnl11300_1.ResumeLayout(False)
        Me.Pnl11300_1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GrpTempCarichi.ResumeLayout(False)
        Me.GrpTempCarichi.PerformLayout()
        Me.GrpTemp11300.ResumeLayout(False)
        Me.GrpTemp11300.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabCalc.ResumeLayout(False)
        Me.TabFabb.ResumeLayout(False)
        Me.TabCarico.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PnlDTsb.ResumeLayout(False)
        Me.PnlDTsb.PerformLayout()
        Me.GrpApport.ResumeLayout(False)
        Me.GrpApport.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
