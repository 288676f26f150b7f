Partial Class FrmCald
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Me.chkModul = New System.Windows.Forms.CheckBox()
        Me.grpModul = New System.Windows.Forms.GroupBox()
        Me.rbtTipoMod3 = New System.Windows.Forms.RadioButton()
        Me.rbtTipoMod2 = New System.Windows.Forms.RadioButton()
        Me.rbtTipoMod1 = New System.Windows.Forms.RadioButton()
        Me.txtNt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPhiMaxMod = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtPhiMinMod = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtWaf = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtWbr = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.chkMult = New System.Windows.Forms.CheckBox()
        Me.grpMult = New System.Windows.Forms.GroupBox()
        Me.chkWbrMin = New System.Windows.Forms.CheckBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtWbrMin = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txtP1chOnMin = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtPhiCnMin = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.chkCirc = New System.Windows.Forms.CheckBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cboCombust = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cboIsol = New System.Windows.Forms.ComboBox()
        Me.cboMgn = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.cboUbic3 = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtP1gnEnv = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtP1chOff = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtP1chOn = New System.Windows.Forms.TextBox()
        Me.cboCamino = New System.Windows.Forms.ComboBox()
        Me.cboAria = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cboGener3 = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lblConv = New System.Windows.Forms.Label()
        Me.chkCond = New System.Windows.Forms.CheckBox()
        Me.grpCond = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtEtaPn1 = New System.Windows.Forms.RadioButton()
        Me.rbtEtaPn0 = New System.Windows.Forms.RadioButton()
        Me.pnlMultCond = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtEtaPmin1 = New System.Windows.Forms.RadioButton()
        Me.rbtEtaPmin0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rbtModGas = New System.Windows.Forms.RadioButton()
        Me.rbtModAria = New System.Windows.Forms.RadioButton()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.txtO2flDryMin = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtDeltaWflMin = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.txtO2flDry = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtDeltaWfl = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txtHUMfl = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtHUMair = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.ttpDim = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtPhiPnTot = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lblEtaGn = New System.Windows.Forms.Label()
        Me.lblKgnEnv = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdThetaGn3 = New System.Windows.Forms.DataGridView()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAnn = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPhiPn = New System.Windows.Forms.TextBox()
        Me.grpTipoCalc = New System.Windows.Forms.GroupBox()
        Me.rbtCalc3 = New System.Windows.Forms.RadioButton()
        Me.rbtCalc2 = New System.Windows.Forms.RadioButton()
        Me.rbtCalc1 = New System.Windows.Forms.RadioButton()
        Me.grpCalc1 = New System.Windows.Forms.GroupBox()
        Me.pnlThetaSempl = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.grdThetaGn1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdQgn1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQren = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboGener1 = New System.Windows.Forms.ComboBox()
        Me.cboGener1bm = New System.Windows.Forms.ComboBox()
        Me.pnlComb = New System.Windows.Forms.Panel()
        Me.chkCalcPhiProg = New System.Windows.Forms.CheckBox()
        Me.txtPhiProg = New System.Windows.Forms.TextBox()
        Me.pnlDt = New System.Windows.Forms.Panel()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.cboDT = New System.Windows.Forms.ComboBox()
        Me.pnlF7 = New System.Windows.Forms.Panel()
        Me.cboF7 = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.lblF1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chkBpo = New System.Windows.Forms.CheckBox()
        Me.lblFC = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblPhiGnAvg = New System.Windows.Forms.Label()
        Me.chkF4 = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.chkF2 = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkF5 = New System.Windows.Forms.CheckBox()
        Me.chkF3 = New System.Windows.Forms.CheckBox()
        Me.chkF6 = New System.Windows.Forms.CheckBox()
        Me.pnlElettr = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtP1g_el = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboUbic1 = New System.Windows.Forms.ComboBox()
        Me.pnlBm = New System.Windows.Forms.Panel()
        Me.lblAccum = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPhiPintBm = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtWauxP0Bm = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtWauxPintBm = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtWauxPnBm = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkSerbInerz = New System.Windows.Forms.CheckBox()
        Me.txtEtaBase = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpCalc3 = New System.Windows.Forms.GroupBox()
        Me.GrpThetaAcs3 = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtThetaAcs3 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grdQgn3 = New System.Windows.Forms.DataGridView()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPhiAvg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRavg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpCalc2 = New System.Windows.Forms.GroupBox()
        Me.GrpThetaAcs = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.PnlPriorAcs = New System.Windows.Forms.Panel()
        Me.RbtPriorAcs0 = New System.Windows.Forms.RadioButton()
        Me.RbtPriorAcs1 = New System.Windows.Forms.RadioButton()
        Me.txtThetaAcs = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.pnlThetaA = New System.Windows.Forms.Panel()
        Me.txtThetaA = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkBthetaAcost = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grdQgn2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtWauxP0 = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.txtWauxPint = New System.Windows.Forms.TextBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.txtWauxPn = New System.Windows.Forms.TextBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.grdThetaGn2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.txtPhiGnLP0 = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.txtEtaGnPint = New System.Windows.Forms.TextBox()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.txtEtaGnPn = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.txtPhiPint = New System.Windows.Forms.TextBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.cboUbic2 = New System.Windows.Forms.ComboBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.cboGener2 = New System.Windows.Forms.ComboBox()
        Me.pnlCombust = New System.Windows.Forms.Panel()
        Me.pnlCombustBio = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboCombustBio = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.txtCatasto = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblPhiPn = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.grpModul.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpMult.SuspendLayout()
        Me.grpCond.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlMultCond.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.grdThetaGn3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTipoCalc.SuspendLayout()
        Me.grpCalc1.SuspendLayout()
        Me.pnlThetaSempl.SuspendLayout()
        CType(Me.grdThetaGn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdQgn1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlComb.SuspendLayout()
        Me.pnlDt.SuspendLayout()
        Me.pnlF7.SuspendLayout()
        Me.pnlElettr.SuspendLayout()
        Me.pnlBm.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpCalc3.SuspendLayout()
        Me.GrpThetaAcs3.SuspendLayout()
        CType(Me.grdQgn3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCalc2.SuspendLayout()
        Me.GrpThetaAcs.SuspendLayout()
        Me.PnlPriorAcs.SuspendLayout()
        Me.pnlThetaA.SuspendLayout()
        CType(Me.grdQgn2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.grdThetaGn2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCombust.SuspendLayout()
        Me.pnlCombustBio.SuspendLayout()
        Me.SuspendLayout()
        'chkModul
        Me.chkModul.AutoSize = True
        Me.chkModul.Location = New System.Drawing.Point(870, 31)
        Me.chkModul.Name = "chkModul"
        Me.chkModul.Size = New System.Drawing.Size(109, 17)
        Me.chkModul.TabIndex = 79
        Me.chkModul.Text = "Sistema modulare"
        Me.chkModul.UseVisualStyleBackColor = True
        'grpModul
        Me.grpModul.Controls.Add(Me.rbtTipoMod3)
        Me.grpModul.Controls.Add(Me.rbtTipoMod2)
        Me.grpModul.Controls.Add(Me.rbtTipoMod1)
        Me.grpModul.Controls.Add(Me.txtNt)
        Me.grpModul.Controls.Add(Me.Label15)
        Me.grpModul.Controls.Add(Me.Label16)
        Me.grpModul.Controls.Add(Me.txtPhiMaxMod)
        Me.grpModul.Controls.Add(Me.Label18)
        Me.grpModul.Controls.Add(Me.Label28)
        Me.grpModul.Controls.Add(Me.txtPhiMinMod)
        Me.grpModul.Controls.Add(Me.Label29)
        Me.grpModul.Location = New System.Drawing.Point(856, 33)
        Me.grpModul.Name = "grpModul"
        Me.grpModul.Size = New System.Drawing.Size(229, 280)
        Me.grpModul.TabIndex = 78
        Me.grpModul.TabStop = False
        Me.grpModul.Visible = False
        'rbtTipoMod3
        Me.rbtTipoMod3.AutoSize = True
        Me.rbtTipoMod3.Location = New System.Drawing.Point(14, 232)
        Me.rbtTipoMod3.Name = "rbtTipoMod3"
        Me.rbtTipoMod3.Size = New System.Drawing.Size(197, 43)
        Me.rbtTipoMod3.TabIndex = 57
        Me.rbtTipoMod3.Tag = "3"
        Me.rbtTipoMod3.Text = "Sistema con intercettazione idraulica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei moduli e inserimento del massimo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nu" & _
    "mero possibile di moduli"
        Me.rbtTipoMod3.UseVisualStyleBackColor = True
        'rbtTipoMod2
        Me.rbtTipoMod2.AutoSize = True
        Me.rbtTipoMod2.Location = New System.Drawing.Point(14, 175)
        Me.rbtTipoMod2.Name = "rbtTipoMod2"
        Me.rbtTipoMod2.Size = New System.Drawing.Size(197, 43)
        Me.rbtTipoMod2.TabIndex = 56
        Me.rbtTipoMod2.Tag = "2"
        Me.rbtTipoMod2.Text = "Sistema con intercettazione idraulica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei moduli e inserimento del minimo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nu" & _
    "mero possibile di moduli"
        Me.rbtTipoMod2.UseVisualStyleBackColor = True
        'rbtTipoMod1
        Me.rbtTipoMod1.AutoSize = True
        Me.rbtTipoMod1.Checked = True
        Me.rbtTipoMod1.Location = New System.Drawing.Point(14, 133)
        Me.rbtTipoMod1.Name = "rbtTipoMod1"
        Me.rbtTipoMod1.Size = New System.Drawing.Size(207, 30)
        Me.rbtTipoMod1.TabIndex = 55
        Me.rbtTipoMod1.TabStop = True
        Me.rbtTipoMod1.Tag = "1"
        Me.rbtTipoMod1.Text = "Sistema senza intercettazione idraulica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei moduli "
        Me.rbtTipoMod1.UseVisualStyleBackColor = True
        'txtNt
        Me.txtNt.Location = New System.Drawing.Point(114, 25)
        Me.txtNt.Name = "txtNt"
        Me.txtNt.Size = New System.Drawing.Size(50, 20)
        Me.txtNt.TabIndex = 54
        'Label15
        Me.Label15.Location = New System.Drawing.Point(31, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "Numero moduli"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(170, 66)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 52
        Me.Label16.Text = "kW"
        'txtPhiMaxMod
        Me.txtPhiMaxMod.Location = New System.Drawing.Point(114, 62)
        Me.txtPhiMaxMod.Name = "txtPhiMaxMod"
        Me.txtPhiMaxMod.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiMaxMod.TabIndex = 51
        'Label18
        Me.Label18.Location = New System.Drawing.Point(16, 59)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 26)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "Potenza massima " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al focolare"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(170, 103)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 13)
        Me.Label28.TabIndex = 49
        Me.Label28.Text = "kW"
        'txtPhiMinMod
        Me.txtPhiMinMod.Location = New System.Drawing.Point(114, 99)
        Me.txtPhiMinMod.Name = "txtPhiMinMod"
        Me.txtPhiMinMod.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiMinMod.TabIndex = 48
        'Label29
        Me.Label29.Location = New System.Drawing.Point(26, 96)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(82, 27)
        Me.Label29.TabIndex = 47
        Me.Label29.Text = "Potenza minima al focolare"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox5
        Me.GroupBox5.Controls.Add(Me.Label79)
        Me.GroupBox5.Controls.Add(Me.txtWaf)
        Me.GroupBox5.Controls.Add(Me.Label80)
        Me.GroupBox5.Controls.Add(Me.Label81)
        Me.GroupBox5.Controls.Add(Me.Label77)
        Me.GroupBox5.Controls.Add(Me.txtWbr)
        Me.GroupBox5.Controls.Add(Me.Label78)
        Me.GroupBox5.Controls.Add(Me.Label76)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(16, 197)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(236, 145)
        Me.GroupBox5.TabIndex = 72
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ausiliari elettrici"
        'Label79
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(168, 115)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(24, 13)
        Me.Label79.TabIndex = 19
        Me.Label79.Text = "kW"
        'txtWaf
        Me.txtWaf.Location = New System.Drawing.Point(112, 112)
        Me.txtWaf.Name = "txtWaf"
        Me.txtWaf.Size = New System.Drawing.Size(50, 20)
        Me.txtWaf.TabIndex = 18
        'Label80
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(79, 115)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(27, 13)
        Me.Label80.TabIndex = 17
        Me.Label80.Text = "Waf"
        'Label81
        Me.Label81.Location = New System.Drawing.Point(13, 82)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(174, 29)
        Me.Label81.TabIndex = 16
        Me.Label81.Text = "Potenza elettrica degli ausiliari del generatore posti dopo il focolare"
        'Label77
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(168, 54)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(24, 13)
        Me.Label77.TabIndex = 15
        Me.Label77.Text = "kW"
        'txtWbr
        Me.txtWbr.Location = New System.Drawing.Point(112, 51)
        Me.txtWbr.Name = "txtWbr"
        Me.txtWbr.Size = New System.Drawing.Size(50, 20)
        Me.txtWbr.TabIndex = 14
        'Label78
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(79, 54)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(27, 13)
        Me.Label78.TabIndex = 13
        Me.Label78.Text = "Wbr"
        'Label76
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(13, 22)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(169, 26)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Potenza elettrica degli ausiliari del " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "generatore posti prima del focolare"
        'chkMult
        Me.chkMult.AutoSize = True
        Me.chkMult.Location = New System.Drawing.Point(285, 194)
        Me.chkMult.Name = "chkMult"
        Me.chkMult.Size = New System.Drawing.Size(188, 17)
        Me.chkMult.TabIndex = 77
        Me.chkMult.Text = "Generatore  multistadio/modulante"
        Me.chkMult.UseVisualStyleBackColor = True
        'grpMult
        Me.grpMult.Controls.Add(Me.chkWbrMin)
        Me.grpMult.Controls.Add(Me.Label102)
        Me.grpMult.Controls.Add(Me.txtWbrMin)
        Me.grpMult.Controls.Add(Me.Label103)
        Me.grpMult.Controls.Add(Me.Label100)
        Me.grpMult.Controls.Add(Me.txtP1chOnMin)
        Me.grpMult.Controls.Add(Me.Label101)
        Me.grpMult.Controls.Add(Me.Label98)
        Me.grpMult.Controls.Add(Me.txtPhiCnMin)
        Me.grpMult.Controls.Add(Me.Label99)
        Me.grpMult.Location = New System.Drawing.Point(276, 197)
        Me.grpMult.Name = "grpMult"
        Me.grpMult.Size = New System.Drawing.Size(276, 167)
        Me.grpMult.TabIndex = 76
        Me.grpMult.TabStop = False
        Me.grpMult.Visible = False
        'chkWbrMin
        Me.chkWbrMin.Location = New System.Drawing.Point(35, 128)
        Me.chkWbrMin.Name = "chkWbrMin"
        Me.chkWbrMin.Size = New System.Drawing.Size(189, 31)
        Me.chkWbrMin.TabIndex = 47
        Me.chkWbrMin.Text = "Ventilatore aria comburente e ausiliari bruciatore con riscaldatore"
        Me.chkWbrMin.UseVisualStyleBackColor = True
        'Label102
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(227, 99)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(24, 13)
        Me.Label102.TabIndex = 46
        Me.Label102.Text = "kW"
        'txtWbrMin
        Me.txtWbrMin.Location = New System.Drawing.Point(171, 95)
        Me.txtWbrMin.Name = "txtWbrMin"
        Me.txtWbrMin.Size = New System.Drawing.Size(50, 20)
        Me.txtWbrMin.TabIndex = 45
        'Label103
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(119, 99)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(46, 13)
        Me.Label103.TabIndex = 44
        Me.Label103.Text = "Wbr,min"
        'Label100
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(227, 64)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(15, 13)
        Me.Label100.TabIndex = 43
        Me.Label100.Text = "%"
        'txtP1chOnMin
        Me.txtP1chOnMin.Location = New System.Drawing.Point(171, 60)
        Me.txtP1chOnMin.Name = "txtP1chOnMin"
        Me.txtP1chOnMin.Size = New System.Drawing.Size(50, 20)
        Me.txtP1chOnMin.TabIndex = 42
        'Label101
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(103, 64)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(62, 13)
        Me.Label101.TabIndex = 41
        Me.Label101.Text = "P'ch,on,min"
        'Label98
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(227, 29)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(24, 13)
        Me.Label98.TabIndex = 40
        Me.Label98.Text = "kW"
        'txtPhiCnMin
        Me.txtPhiCnMin.Location = New System.Drawing.Point(171, 25)
        Me.txtPhiCnMin.Name = "txtPhiCnMin"
        Me.txtPhiCnMin.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiCnMin.TabIndex = 39
        'Label99
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(32, 29)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(133, 13)
        Me.Label99.TabIndex = 38
        Me.Label99.Text = "Potenza minima al focolare"
        'chkCirc
        Me.chkCirc.AutoSize = True
        Me.chkCirc.Location = New System.Drawing.Point(280, 122)
        Me.chkCirc.Name = "chkCirc"
        Me.chkCirc.Size = New System.Drawing.Size(241, 17)
        Me.chkCirc.TabIndex = 73
        Me.chkCirc.Text = "Circolazione permanente dell'acqua in caldaia"
        Me.chkCirc.UseVisualStyleBackColor = True
        'Label75
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(6, 4)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(66, 13)
        Me.Label75.TabIndex = 71
        Me.Label75.Text = "Combustibile"
        'cboCombust
        Me.cboCombust.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCombust.FormattingEnabled = True
        Me.cboCombust.Items.AddRange(New Object() {"Gas naturale", "Gpl", "Gasolio", "Olio combustibile", "Carbone"})
        Me.cboCombust.Location = New System.Drawing.Point(5, 20)
        Me.cboCombust.Name = "cboCombust"
        Me.cboCombust.Size = New System.Drawing.Size(202, 21)
        Me.cboCombust.TabIndex = 70
        'Label74
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(277, 147)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(151, 13)
        Me.Label74.TabIndex = 69
        Me.Label74.Text = "Tipo di isolamento del mantello"
        'cboIsol
        Me.cboIsol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIsol.FormattingEnabled = True
        Me.cboIsol.Items.AddRange(New Object() {"Generatore ad alto rendimento, ben isolato (nuova installazione)", "Generatore ben isolato e mantenuto (fino a 5 anni)", "Generatore vecchio, isolamento medio (da 6 a 11 anni)", "Generatore vecc" & _
        "hio, isolamento scadente (da 6 a 11 anni)", "Generatore non isolato (superiore a 12 anni)"})
        Me.cboIsol.Location = New System.Drawing.Point(276, 163)
        Me.cboIsol.Name = "cboIsol"
        Me.cboIsol.Size = New System.Drawing.Size(276, 21)
        Me.cboIsol.TabIndex = 67
        'cboMgn
        Me.cboMgn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMgn.FormattingEnabled = True
        Me.cboMgn.Items.AddRange(New Object() {"Generatore a parete, in alluminio. Mgn < 1 kg/kW ", "Generatore in acciaio. Mgn 1-2 kg/kW  ", "Generatore in ghisa. Mgn 2-3 kg/kW", "Generatore in ghisa. Mgn > 3 kg/kW"})
        Me.cboMgn.Location = New System.Drawing.Point(276, 99)
        Me.cboMgn.Name = "cboMgn"
        Me.cboMgn.Size = New System.Drawing.Size(276, 21)
        Me.cboMgn.TabIndex = 64
        'Label72
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(277, 22)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(131, 13)
        Me.Label72.TabIndex = 62
        Me.Label72.Text = "Ubicazione del generatore"
        'cboUbic3
        Me.cboUbic3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUbic3.FormattingEnabled = True
        Me.cboUbic3.Items.AddRange(New Object() {"All'aperto", "In centrale termica", "Entro lo spazio riscaldato"})
        Me.cboUbic3.Location = New System.Drawing.Point(276, 39)
        Me.cboUbic3.Name = "cboUbic3"
        Me.cboUbic3.Size = New System.Drawing.Size(276, 21)
        Me.cboUbic3.TabIndex = 61
        'Label71
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(139, 167)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(49, 13)
        Me.Label71.TabIndex = 59
        Me.Label71.Text = "k gn,env"
        'Label68
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(250, 136)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(15, 13)
        Me.Label68.TabIndex = 58
        Me.Label68.Text = "%"
        'txtP1gnEnv
        Me.txtP1gnEnv.Location = New System.Drawing.Point(194, 132)
        Me.txtP1gnEnv.Name = "txtP1gnEnv"
        Me.txtP1gnEnv.Size = New System.Drawing.Size(50, 20)
        Me.txtP1gnEnv.TabIndex = 57
        'Label69
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(139, 136)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(49, 13)
        Me.Label69.TabIndex = 56
        Me.Label69.Text = "P'gn,env"
        'Label66
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(113, 168)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(15, 13)
        Me.Label66.TabIndex = 55
        Me.Label66.Text = "%"
        'txtP1chOff
        Me.txtP1chOff.Location = New System.Drawing.Point(57, 164)
        Me.txtP1chOff.Name = "txtP1chOff"
        Me.txtP1chOff.Size = New System.Drawing.Size(50, 20)
        Me.txtP1chOff.TabIndex = 54
        'Label64
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(113, 136)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(15, 13)
        Me.Label64.TabIndex = 52
        Me.Label64.Text = "%"
        'txtP1chOn
        Me.txtP1chOn.Location = New System.Drawing.Point(57, 132)
        Me.txtP1chOn.Name = "txtP1chOn"
        Me.txtP1chOn.Size = New System.Drawing.Size(50, 20)
        Me.txtP1chOn.TabIndex = 51
        'cboCamino
        Me.cboCamino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCamino.FormattingEnabled = True
        Me.cboCamino.Items.AddRange(New Object() {"altezza camino < 10 m", "altezza camino > 10 m"})
        Me.cboCamino.Location = New System.Drawing.Point(12, 99)
        Me.cboCamino.Name = "cboCamino"
        Me.cboCamino.Size = New System.Drawing.Size(240, 21)
        Me.cboCamino.TabIndex = 46
        Me.cboCamino.Visible = False
        'cboAria
        Me.cboAria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAria.FormattingEnabled = True
        Me.cboAria.Items.AddRange(New Object() {"con chiusura dell'aria comburente all'arresto", "senza chiusura dell'aria comburente all'arresto"})
        Me.cboAria.Location = New System.Drawing.Point(12, 68)
        Me.cboAria.Name = "cboAria"
        Me.cboAria.Size = New System.Drawing.Size(240, 21)
        Me.cboAria.TabIndex = 45
        Me.cboAria.Visible = False
        'Label55
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(13, 22)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(93, 13)
        Me.Label55.TabIndex = 44
        Me.Label55.Text = "Tipo di generatore"
        'cboGener3
        Me.cboGener3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGener3.FormattingEnabled = True
        Me.cboGener3.Items.AddRange(New Object() {"Generatore atmosferico tipo B", "Generatore di tipo C (tiraggio forzato)", "Caldaia con bruciatore ad aria soffiata"})
        Me.cboGener3.Location = New System.Drawing.Point(12, 38)
        Me.cboGener3.Name = "cboGener3"
        Me.cboGener3.Size = New System.Drawing.Size(240, 21)
        Me.cboGener3.TabIndex = 43
        'Label73
        Me.Label73.Location = New System.Drawing.Point(277, 71)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(246, 29)
        Me.Label73.TabIndex = 66
        Me.Label73.Text = "Mgn [kg/kW] (rapporto tra la massa del generatore e la sua potenza nominale al fo" & _
    "colare)"
        'lblConv
        Me.lblConv.AutoSize = True
        Me.lblConv.ForeColor = System.Drawing.Color.Red
        Me.lblConv.Location = New System.Drawing.Point(20, 345)
        Me.lblConv.Name = "lblConv"
        Me.lblConv.Size = New System.Drawing.Size(49, 13)
        Me.lblConv.TabIndex = 75
        Me.lblConv.Text = "Iterazioni"
        'chkCond
        Me.chkCond.AutoSize = True
        Me.chkCond.Location = New System.Drawing.Point(571, 32)
        Me.chkCond.Name = "chkCond"
        Me.chkCond.Size = New System.Drawing.Size(163, 17)
        Me.chkCond.TabIndex = 84
        Me.chkCond.Text = "Generatore a condensazione"
        Me.chkCond.UseVisualStyleBackColor = True
        'grpCond
        Me.grpCond.Controls.Add(Me.GroupBox1)
        Me.grpCond.Controls.Add(Me.pnlMultCond)
        Me.grpCond.Controls.Add(Me.Label94)
        Me.grpCond.Controls.Add(Me.txtO2flDry)
        Me.grpCond.Controls.Add(Me.Label95)
        Me.grpCond.Controls.Add(Me.Label91)
        Me.grpCond.Controls.Add(Me.txtDeltaWfl)
        Me.grpCond.Controls.Add(Me.Label92)
        Me.grpCond.Controls.Add(Me.Label88)
        Me.grpCond.Controls.Add(Me.txtHUMfl)
        Me.grpCond.Controls.Add(Me.Label89)
        Me.grpCond.Controls.Add(Me.Label87)
        Me.grpCond.Controls.Add(Me.txtHUMair)
        Me.grpCond.Controls.Add(Me.Label86)
        Me.grpCond.Location = New System.Drawing.Point(560, 33)
        Me.grpCond.Name = "grpCond"
        Me.grpCond.Size = New System.Drawing.Size(279, 331)
        Me.grpCond.TabIndex = 83
        Me.grpCond.TabStop = False
        Me.grpCond.Visible = False
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.rbtEtaPn1)
        Me.GroupBox1.Controls.Add(Me.rbtEtaPn0)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(16, 143)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(120, 63)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        'rbtEtaPn1
        Me.rbtEtaPn1.AutoSize = True
        Me.rbtEtaPn1.Location = New System.Drawing.Point(9, 38)
        Me.rbtEtaPn1.Name = "rbtEtaPn1"
        Me.rbtEtaPn1.Size = New System.Drawing.Size(101, 17)
        Me.rbtEtaPn1.TabIndex = 1
        Me.rbtEtaPn1.TabStop = True
        Me.rbtEtaPn1.Tag = "1"
        Me.rbtEtaPn1.Text = "eta gn,Pn < 102"
        Me.rbtEtaPn1.UseVisualStyleBackColor = True
        'rbtEtaPn0
        Me.rbtEtaPn0.AutoSize = True
        Me.rbtEtaPn0.Location = New System.Drawing.Point(9, 15)
        Me.rbtEtaPn0.Name = "rbtEtaPn0"
        Me.rbtEtaPn0.Size = New System.Drawing.Size(101, 17)
        Me.rbtEtaPn0.TabIndex = 0
        Me.rbtEtaPn0.TabStop = True
        Me.rbtEtaPn0.Tag = "0"
        Me.rbtEtaPn0.Text = "eta gn,Pn > 102"
        Me.rbtEtaPn0.UseVisualStyleBackColor = True
        'pnlMultCond
        Me.pnlMultCond.Controls.Add(Me.GroupBox2)
        Me.pnlMultCond.Controls.Add(Me.GroupBox8)
        Me.pnlMultCond.Controls.Add(Me.Label90)
        Me.pnlMultCond.Controls.Add(Me.Label93)
        Me.pnlMultCond.Controls.Add(Me.txtO2flDryMin)
        Me.pnlMultCond.Controls.Add(Me.Label97)
        Me.pnlMultCond.Controls.Add(Me.Label96)
        Me.pnlMultCond.Controls.Add(Me.txtDeltaWflMin)
        Me.pnlMultCond.Location = New System.Drawing.Point(148, 70)
        Me.pnlMultCond.Name = "pnlMultCond"
        Me.pnlMultCond.Size = New System.Drawing.Size(127, 256)
        Me.pnlMultCond.TabIndex = 20
        Me.pnlMultCond.Visible = False
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.rbtEtaPmin1)
        Me.GroupBox2.Controls.Add(Me.rbtEtaPmin0)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(4, 73)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 63)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        'rbtEtaPmin1
        Me.rbtEtaPmin1.AutoSize = True
        Me.rbtEtaPmin1.Location = New System.Drawing.Point(7, 38)
        Me.rbtEtaPmin1.Name = "rbtEtaPmin1"
        Me.rbtEtaPmin1.Size = New System.Drawing.Size(111, 17)
        Me.rbtEtaPmin1.TabIndex = 1
        Me.rbtEtaPmin1.TabStop = True
        Me.rbtEtaPmin1.Tag = "11"
        Me.rbtEtaPmin1.Text = "eta gn,Pmin < 106"
        Me.rbtEtaPmin1.UseVisualStyleBackColor = True
        'rbtEtaPmin0
        Me.rbtEtaPmin0.AutoSize = True
        Me.rbtEtaPmin0.Location = New System.Drawing.Point(7, 15)
        Me.rbtEtaPmin0.Name = "rbtEtaPmin0"
        Me.rbtEtaPmin0.Size = New System.Drawing.Size(111, 17)
        Me.rbtEtaPmin0.TabIndex = 0
        Me.rbtEtaPmin0.TabStop = True
        Me.rbtEtaPmin0.Tag = "10"
        Me.rbtEtaPmin0.Text = "eta gn,Pmin > 106"
        Me.rbtEtaPmin0.UseVisualStyleBackColor = True
        'GroupBox8
        Me.GroupBox8.Controls.Add(Me.rbtModGas)
        Me.GroupBox8.Controls.Add(Me.rbtModAria)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(4, 190)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(120, 63)
        Me.GroupBox8.TabIndex = 20
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Modulazione"
        'rbtModGas
        Me.rbtModGas.AutoSize = True
        Me.rbtModGas.Location = New System.Drawing.Point(16, 42)
        Me.rbtModGas.Name = "rbtModGas"
        Me.rbtModGas.Size = New System.Drawing.Size(75, 17)
        Me.rbtModGas.TabIndex = 1
        Me.rbtModGas.TabStop = True
        Me.rbtModGas.Tag = "1"
        Me.rbtModGas.Text = "solo di gas"
        Me.rbtModGas.UseVisualStyleBackColor = True
        'rbtModAria
        Me.rbtModAria.AutoSize = True
        Me.rbtModAria.Location = New System.Drawing.Point(17, 19)
        Me.rbtModAria.Name = "rbtModAria"
        Me.rbtModAria.Size = New System.Drawing.Size(82, 17)
        Me.rbtModAria.TabIndex = 0
        Me.rbtModAria.TabStop = True
        Me.rbtModAria.Tag = "0"
        Me.rbtModAria.Text = "di aria e gas"
        Me.rbtModAria.UseVisualStyleBackColor = True
        'Label90
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(93, 173)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(15, 13)
        Me.Label90.TabIndex = 19
        Me.Label90.Text = "%"
        'Label93
        Me.Label93.Location = New System.Drawing.Point(3, 139)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(122, 27)
        Me.Label93.TabIndex = 17
        Me.Label93.Text = "Contenuto di ossigeno alla potenza minima"
        'txtO2flDryMin
        Me.txtO2flDryMin.Location = New System.Drawing.Point(36, 169)
        Me.txtO2flDryMin.Name = "txtO2flDryMin"
        Me.txtO2flDryMin.Size = New System.Drawing.Size(50, 20)
        Me.txtO2flDryMin.TabIndex = 18
        Me.txtO2flDryMin.Text = "6"
        'Label97
        Me.Label97.Location = New System.Drawing.Point(3, 7)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(126, 40)
        Me.Label97.TabIndex = 14
        Me.Label97.Text = "Differenza di temperatura tra fumi e acqua di ritorno alla potenza minima"
        'Label96
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(93, 54)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(18, 13)
        Me.Label96.TabIndex = 16
        Me.Label96.Text = "°C"
        'txtDeltaWflMin
        Me.txtDeltaWflMin.Location = New System.Drawing.Point(36, 50)
        Me.txtDeltaWflMin.Name = "txtDeltaWflMin"
        Me.txtDeltaWflMin.Size = New System.Drawing.Size(50, 20)
        Me.txtDeltaWflMin.TabIndex = 15
        Me.txtDeltaWflMin.Text = "5"
        'Label94
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(105, 243)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(15, 13)
        Me.Label94.TabIndex = 13
        Me.Label94.Text = "%"
        'txtO2flDry
        Me.txtO2flDry.Location = New System.Drawing.Point(46, 239)
        Me.txtO2flDry.Name = "txtO2flDry"
        Me.txtO2flDry.Size = New System.Drawing.Size(50, 20)
        Me.txtO2flDry.TabIndex = 12
        Me.txtO2flDry.Text = "6"
        'Label95
        Me.Label95.Location = New System.Drawing.Point(16, 209)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(122, 27)
        Me.Label95.TabIndex = 11
        Me.Label95.Text = "Contenuto di ossigeno alla potenza nominale "
        'Label91
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(105, 123)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(18, 13)
        Me.Label91.TabIndex = 8
        Me.Label91.Text = "°C"
        'txtDeltaWfl
        Me.txtDeltaWfl.Location = New System.Drawing.Point(45, 120)
        Me.txtDeltaWfl.Name = "txtDeltaWfl"
        Me.txtDeltaWfl.Size = New System.Drawing.Size(50, 20)
        Me.txtDeltaWfl.TabIndex = 7
        Me.txtDeltaWfl.Text = "20"
        'Label92
        Me.Label92.Location = New System.Drawing.Point(14, 77)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(126, 40)
        Me.Label92.TabIndex = 6
        Me.Label92.Text = "Differenza di temperatura tra fumi e acqua di ritorno alla potenza nominale"
        'Label88
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(240, 48)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(15, 13)
        Me.Label88.TabIndex = 5
        Me.Label88.Text = "%"
        'txtHUMfl
        Me.txtHUMfl.Location = New System.Drawing.Point(184, 44)
        Me.txtHUMfl.Name = "txtHUMfl"
        Me.txtHUMfl.Size = New System.Drawing.Size(50, 20)
        Me.txtHUMfl.TabIndex = 4
        Me.txtHUMfl.Text = "100"
        'Label89
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(154, 28)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(118, 13)
        Me.Label89.TabIndex = 3
        Me.Label89.Text = "Umidità relativa dei fumi"
        'Label87
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(105, 48)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(15, 13)
        Me.Label87.TabIndex = 2
        Me.Label87.Text = "%"
        'txtHUMair
        Me.txtHUMair.Location = New System.Drawing.Point(45, 44)
        Me.txtHUMair.Name = "txtHUMair"
        Me.txtHUMair.Size = New System.Drawing.Size(50, 20)
        Me.txtHUMair.TabIndex = 1
        Me.txtHUMair.Text = "50"
        'Label86
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(14, 28)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(117, 13)
        Me.Label86.TabIndex = 0
        Me.Label86.Text = "Umidità relativa dell'aria"
        'ttpDim
        Me.ttpDim.Active = False
        Me.ttpDim.AutomaticDelay = 200
        Me.ttpDim.AutoPopDelay = 10000
        Me.ttpDim.InitialDelay = 200
        Me.ttpDim.ReshowDelay = 40
        Me.ttpDim.ShowAlways = True
        Me.ttpDim.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Warning
        Me.ttpDim.ToolTipTitle = "Potenza del generatore"
        'TxtPhiPnTot
        Me.TxtPhiPnTot.Location = New System.Drawing.Point(644, 65)
        Me.TxtPhiPnTot.Name = "TxtPhiPnTot"
        Me.TxtPhiPnTot.Size = New System.Drawing.Size(50, 20)
        Me.TxtPhiPnTot.TabIndex = 114
        Me.ttpDim.SetToolTip(Me.TxtPhiPnTot, "Potenza totale del generatore")
        'Label70
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(745, 20)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(136, 13)
        Me.Label70.TabIndex = 87
        Me.Label70.Text = "Rendimento di generazione"
        'lblEtaGn
        Me.lblEtaGn.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaGn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaGn.Location = New System.Drawing.Point(887, 17)
        Me.lblEtaGn.Name = "lblEtaGn"
        Me.lblEtaGn.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaGn.TabIndex = 86
        Me.lblEtaGn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblKgnEnv
        Me.lblKgnEnv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKgnEnv.Location = New System.Drawing.Point(194, 164)
        Me.lblKgnEnv.Name = "lblKgnEnv"
        Me.lblKgnEnv.Size = New System.Drawing.Size(50, 20)
        Me.lblKgnEnv.TabIndex = 85
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(852, 382)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 13)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Temperatura dell'acqua in caldaia"
        'grdThetaGn3
        Me.grdThetaGn3.AllowUserToAddRows = False
        Me.grdThetaGn3.AllowUserToDeleteRows = False
        Me.grdThetaGn3.BackgroundColor = System.Drawing.Color.White
        Me.grdThetaGn3.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaGn3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdThetaGn3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaGn3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column30, Me.Column31})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaGn3.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdThetaGn3.Location = New System.Drawing.Point(857, 398)
        Me.grdThetaGn3.Name = "grdThetaGn3"
        Me.grdThetaGn3.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaGn3.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdThetaGn3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaGn3.Size = New System.Drawing.Size(228, 319)
        Me.grdThetaGn3.TabIndex = 89
        'Column30
        Me.Column30.HeaderText = "T.media [°]"
        Me.Column30.Name = "Column30"
        Me.Column30.ReadOnly = True
        Me.Column30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column30.Width = 60
        'Column31
        Me.Column31.HeaderText = "T.ritorno [°C]"
        Me.Column31.Name = "Column31"
        Me.Column31.ReadOnly = True
        Me.Column31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column31.Width = 60
        'btnOK
        Me.btnOK.Location = New System.Drawing.Point(959, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 92
        Me.btnOK.Tag = "1"
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        'btnAnn
        Me.btnAnn.Location = New System.Drawing.Point(959, 56)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 93
        Me.btnAnn.Tag = "-1"
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Descrizione"
        'txtDescr
        Me.txtDescr.Location = New System.Drawing.Point(84, 12)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescr.Size = New System.Drawing.Size(400, 20)
        Me.txtDescr.TabIndex = 0
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(700, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "kW"
        'txtPhiPn
        Me.txtPhiPn.Location = New System.Drawing.Point(644, 93)
        Me.txtPhiPn.Name = "txtPhiPn"
        Me.txtPhiPn.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiPn.TabIndex = 96
        'grpTipoCalc
        Me.grpTipoCalc.Controls.Add(Me.rbtCalc3)
        Me.grpTipoCalc.Controls.Add(Me.rbtCalc2)
        Me.grpTipoCalc.Controls.Add(Me.rbtCalc1)
        Me.grpTipoCalc.Location = New System.Drawing.Point(10, 48)
        Me.grpTipoCalc.Name = "grpTipoCalc"
        Me.grpTipoCalc.Size = New System.Drawing.Size(506, 51)
        Me.grpTipoCalc.TabIndex = 98
        Me.grpTipoCalc.TabStop = False
        Me.grpTipoCalc.Text = "Tipo di calcolo"
        'rbtCalc3
        Me.rbtCalc3.AutoSize = True
        Me.rbtCalc3.Location = New System.Drawing.Point(333, 21)
        Me.rbtCalc3.Name = "rbtCalc3"
        Me.rbtCalc3.Size = New System.Drawing.Size(162, 17)
        Me.rbtCalc3.TabIndex = 2
        Me.rbtCalc3.TabStop = True
        Me.rbtCalc3.Tag = "3"
        Me.rbtCalc3.Text = "Calcolo analitico delle perdite"
        Me.rbtCalc3.UseVisualStyleBackColor = True
        'rbtCalc2
        Me.rbtCalc2.AutoSize = True
        Me.rbtCalc2.Location = New System.Drawing.Point(164, 15)
        Me.rbtCalc2.Name = "rbtCalc2"
        Me.rbtCalc2.Size = New System.Drawing.Size(155, 30)
        Me.rbtCalc2.TabIndex = 1
        Me.rbtCalc2.TabStop = True
        Me.rbtCalc2.Tag = "2"
        Me.rbtCalc2.Text = "Calcolo delle perdite basato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sulla Direttiva 92/42/CEE "
        Me.rbtCalc2.UseVisualStyleBackColor = True
        'rbtCalc1
        Me.rbtCalc1.AutoSize = True
        Me.rbtCalc1.Location = New System.Drawing.Point(14, 22)
        Me.rbtCalc1.Name = "rbtCalc1"
        Me.rbtCalc1.Size = New System.Drawing.Size(135, 17)
        Me.rbtCalc1.TabIndex = 0
        Me.rbtCalc1.TabStop = True
        Me.rbtCalc1.Tag = "1"
        Me.rbtCalc1.Text = "Rendimenti precalcolati"
        Me.rbtCalc1.UseVisualStyleBackColor = True
        'grpCalc1
        Me.grpCalc1.Controls.Add(Me.pnlThetaSempl)
        Me.grpCalc1.Controls.Add(Me.grdQgn1)
        Me.grpCalc1.Controls.Add(Me.cboGener1)
        Me.grpCalc1.Controls.Add(Me.cboGener1bm)
        Me.grpCalc1.Controls.Add(Me.pnlComb)
        Me.grpCalc1.Controls.Add(Me.pnlElettr)
        Me.grpCalc1.Controls.Add(Me.pnlBm)
        Me.grpCalc1.Location = New System.Drawing.Point(10, 110)
        Me.grpCalc1.Name = "grpCalc1"
        Me.grpCalc1.Size = New System.Drawing.Size(958, 713)
        Me.grpCalc1.TabIndex = 101
        Me.grpCalc1.TabStop = False
        Me.grpCalc1.Text = "Rendimenti precalcolati"
        Me.grpCalc1.Visible = False
        'pnlThetaSempl
        Me.pnlThetaSempl.Controls.Add(Me.Label20)
        Me.pnlThetaSempl.Controls.Add(Me.grdThetaGn1)
        Me.pnlThetaSempl.Location = New System.Drawing.Point(690, 329)
        Me.pnlThetaSempl.Name = "pnlThetaSempl"
        Me.pnlThetaSempl.Size = New System.Drawing.Size(257, 358)
        Me.pnlThetaSempl.TabIndex = 101
        Me.pnlThetaSempl.Visible = False
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(166, 13)
        Me.Label20.TabIndex = 100
        Me.Label20.Text = "Temperatura dell'acqua in caldaia"
        'grdThetaGn1
        Me.grdThetaGn1.AllowUserToAddRows = False
        Me.grdThetaGn1.AllowUserToDeleteRows = False
        Me.grdThetaGn1.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdThetaGn1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaGn1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdThetaGn1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaGn1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaGn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdThetaGn1.Location = New System.Drawing.Point(21, 16)
        Me.grdThetaGn1.Name = "grdThetaGn1"
        Me.grdThetaGn1.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaGn1.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdThetaGn1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaGn1.Size = New System.Drawing.Size(228, 310)
        Me.grdThetaGn1.TabIndex = 99
        'DataGridViewTextBoxColumn5
        Me.DataGridViewTextBoxColumn5.HeaderText = "T.media [°]"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 60
        'DataGridViewTextBoxColumn9
        Me.DataGridViewTextBoxColumn9.HeaderText = "T.ritorno [°C]"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 60
        'grdQgn1
        Me.grdQgn1.AllowUserToAddRows = False
        Me.grdQgn1.AllowUserToDeleteRows = False
        Me.grdQgn1.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQgn1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdQgn1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQgn1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn11, Me.Column1, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.Column5, _
        Me.colQren, Me.Column4})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQgn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdQgn1.Location = New System.Drawing.Point(12, 345)
        Me.grdQgn1.Name = "grdQgn1"
        Me.grdQgn1.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn1.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdQgn1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQgn1.Size = New System.Drawing.Size(641, 343)
        Me.grdQgn1.TabIndex = 75
        'DataGridViewTextBoxColumn4
        Me.DataGridViewTextBoxColumn4.HeaderText = "Qgn,out [kWh]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Fabbisogno di energia termica in uscita dal generatore"
        Me.DataGridViewTextBoxColumn4.Width = 60
        'DataGridViewTextBoxColumn11
        Me.DataGridViewTextBoxColumn11.HeaderText = "FC"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.ToolTipText = "Fattore di carico"
        Me.DataGridViewTextBoxColumn11.Width = 60
        'Column1
        Me.Column1.HeaderText = "Qgn,aux [kWh]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        'DataGridViewTextBoxColumn21
        Me.DataGridViewTextBoxColumn21.HeaderText = "Qls,gn [kWh]"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.ToolTipText = "Perdite del sottosistema di generazione"
        Me.DataGridViewTextBoxColumn21.Width = 60
        'DataGridViewTextBoxColumn22
        Me.DataGridViewTextBoxColumn22.HeaderText = "Qgn,in [kWh]"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.ToolTipText = "Fabbisogno di energia termica fornita per riscaldamento e produzione di acs"
        Me.DataGridViewTextBoxColumn22.Width = 60
        'DataGridViewTextBoxColumn23
        Me.DataGridViewTextBoxColumn23.HeaderText = "QH,gn,in [kWh]"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn23.ToolTipText = "Fabbisogno di energia termica fornita per riscaldamento"
        Me.DataGridViewTextBoxColumn23.Width = 60
        'Column5
        Me.Column5.HeaderText = "Qp,nren [kWh]"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 60
        'colQren
        Me.colQren.HeaderText = "Qp,ren [kWh]"
        Me.colQren.Name = "colQren"
        Me.colQren.ReadOnly = True
        Me.colQren.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colQren.Width = 60
        'Column4
        Me.Column4.HeaderText = "Qres [kWh]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        'cboGener1
        Me.cboGener1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGener1.FormattingEnabled = True
        Me.cboGener1.Items.AddRange(New Object() {"atmosferico tipo B antecedente al 1996", "atmosferico tipo B classificato ** (1 stella)", "atmosferico tipo B classificato ** (2 stelle)", "a camera stagna tipo C per impianti autonomi classificato *** (3 stelle)", "a gas o gasolio, bruciatore ad aria soffiata o premiscelato, modulante " & _
        "antecedente al 1996", "a gas o gasolio, bruciatore ad aria soffiata o premiscelato, modulante, classificato * (1 stella)", "a gas o gasolio, bruciatore ad aria soffiata o premiscelato, modulante, classificato ** (2 stelle)", "a gas a condensazione **** (4 stelle)", "generatori ad aria calda a gas o gasolio,bruciatore ad aria soffiata o premiscelato, funzionamento on-off", "generatori ad aria calda a gas o gasolio,bruciatore ad aria soffiata o premiscelato, funzionamento bistadio o modulante", "generatori ad aria calda a gas a condensazione, regolazione modulante aria gas", "generatori di acqua calda alimentati ad energia elettrica"})
        Me.cboGener1.Location = New System.Drawing.Point(14, 29)
        Me.cboGener1.Name = "cboGener1"
        Me.cboGener1.Size = New System.Drawing.Size(572, 21)
        Me.cboGener1.TabIndex = 47
        Me.cboGener1.Visible = False
        'cboGener1bm
        Me.cboGener1bm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGener1bm.FormattingEnabled = True
        Me.cboGener1bm.Items.AddRange(New Object() {"Termocamini, termostufe e termocucine a biomassa a caricamento manuale - Fluido termovettore acqua", "Generatori di calore a biomassa a caricamento manuale aspirati e con ventilatore - Fluido termovettore acqua", "Generatori di calore a biomassa a caricamento automatico con " & _
        "ventilatore - Fluido termovettore acqua", "Generatori di calore a biomassa a condensazione a caricamento automatico con ventilatore - Fluido termovettore acqua", "Caminetti, inserti a focolare chiuso, stufe e cucine a caricamento manuale - Fluido t" & _
        "ermovettore aria", "Generatori di calore a biomassa a caricamento automatico con ventilatore - Fluido termovettore aria"})
        Me.cboGener1bm.Location = New System.Drawing.Point(14, 29)
        Me.cboGener1bm.Name = "cboGener1bm"
        Me.cboGener1bm.Size = New System.Drawing.Size(572, 21)
        Me.cboGener1bm.TabIndex = 79
        Me.cboGener1bm.Visible = False
        'pnlComb
        Me.pnlComb.Controls.Add(Me.chkCalcPhiProg)
        Me.pnlComb.Controls.Add(Me.txtPhiProg)
        Me.pnlComb.Controls.Add(Me.pnlDt)
        Me.pnlComb.Controls.Add(Me.pnlF7)
        Me.pnlComb.Controls.Add(Me.lblF1)
        Me.pnlComb.Controls.Add(Me.Label6)
        Me.pnlComb.Controls.Add(Me.Label38)
        Me.pnlComb.Controls.Add(Me.Label39)
        Me.pnlComb.Controls.Add(Me.chkBpo)
        Me.pnlComb.Controls.Add(Me.lblFC)
        Me.pnlComb.Controls.Add(Me.Label40)
        Me.pnlComb.Controls.Add(Me.lblPhiGnAvg)
        Me.pnlComb.Controls.Add(Me.chkF4)
        Me.pnlComb.Controls.Add(Me.Label41)
        Me.pnlComb.Controls.Add(Me.chkF2)
        Me.pnlComb.Controls.Add(Me.Label42)
        Me.pnlComb.Controls.Add(Me.chkF5)
        Me.pnlComb.Controls.Add(Me.chkF3)
        Me.pnlComb.Controls.Add(Me.chkF6)
        Me.pnlComb.Location = New System.Drawing.Point(14, 68)
        Me.pnlComb.Name = "pnlComb"
        Me.pnlComb.Size = New System.Drawing.Size(600, 261)
        Me.pnlComb.TabIndex = 102
        'chkCalcPhiProg
        Me.chkCalcPhiProg.AutoSize = True
        Me.chkCalcPhiProg.Location = New System.Drawing.Point(185, 111)
        Me.chkCalcPhiProg.Name = "chkCalcPhiProg"
        Me.chkCalcPhiProg.Size = New System.Drawing.Size(61, 17)
        Me.chkCalcPhiProg.TabIndex = 98
        Me.chkCalcPhiProg.Text = "Calcola"
        Me.chkCalcPhiProg.UseVisualStyleBackColor = True
        'txtPhiProg
        Me.txtPhiProg.Location = New System.Drawing.Point(100, 109)
        Me.txtPhiProg.Name = "txtPhiProg"
        Me.txtPhiProg.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiProg.TabIndex = 97
        'pnlDt
        Me.pnlDt.Controls.Add(Me.Label82)
        Me.pnlDt.Controls.Add(Me.cboDT)
        Me.pnlDt.Location = New System.Drawing.Point(257, 184)
        Me.pnlDt.Name = "pnlDt"
        Me.pnlDt.Size = New System.Drawing.Size(293, 40)
        Me.pnlDt.TabIndex = 78
        Me.pnlDt.Visible = False
        'Label82
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(23, 7)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(175, 26)
        Me.Label82.TabIndex = 0
        Me.Label82.Text = "Differenza di temperatura tra fumi e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "acqua di ritorno a potenza nominale"
        'cboDT
        Me.cboDT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDT.FormattingEnabled = True
        Me.cboDT.Items.AddRange(New Object() {"< 12°C", "12-24°C", "> 24°C"})
        Me.cboDT.Location = New System.Drawing.Point(204, 10)
        Me.cboDT.Name = "cboDT"
        Me.cboDT.Size = New System.Drawing.Size(65, 21)
        Me.cboDT.TabIndex = 1
        'pnlF7
        Me.pnlF7.Controls.Add(Me.cboF7)
        Me.pnlF7.Controls.Add(Me.Label63)
        Me.pnlF7.Location = New System.Drawing.Point(258, 145)
        Me.pnlF7.Name = "pnlF7"
        Me.pnlF7.Size = New System.Drawing.Size(275, 35)
        Me.pnlF7.TabIndex = 54
        Me.pnlF7.Visible = False
        'cboF7
        Me.cboF7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboF7.FormattingEnabled = True
        Me.cboF7.Items.AddRange(New Object() {"40°C", "50°C", "60°C", ">60°C"})
        Me.cboF7.Location = New System.Drawing.Point(203, 10)
        Me.cboF7.Name = "cboF7"
        Me.cboF7.Size = New System.Drawing.Size(65, 21)
        Me.cboF7.TabIndex = 3
        'Label63
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(22, 7)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(173, 26)
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "F7 Temperatura di ritorno in caldaia" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nel mese più freddo"
        'lblF1
        Me.lblF1.BackColor = System.Drawing.SystemColors.Control
        Me.lblF1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblF1.Location = New System.Drawing.Point(100, 145)
        Me.lblF1.Name = "lblF1"
        Me.lblF1.Size = New System.Drawing.Size(50, 20)
        Me.lblF1.TabIndex = 77
        Me.lblF1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label6
        Me.Label6.Location = New System.Drawing.Point(75, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 13)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "F1"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(156, 112)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(24, 13)
        Me.Label38.TabIndex = 65
        Me.Label38.Text = "kW"
        'Label39
        Me.Label39.Location = New System.Drawing.Point(37, 109)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(57, 26)
        Me.Label39.TabIndex = 64
        Me.Label39.Text = "Potenza di progetto"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkBpo
        Me.chkBpo.AutoSize = True
        Me.chkBpo.Location = New System.Drawing.Point(24, 196)
        Me.chkBpo.Name = "chkBpo"
        Me.chkBpo.Size = New System.Drawing.Size(155, 17)
        Me.chkBpo.TabIndex = 70
        Me.chkBpo.Text = "Presenza di pompa primaria"
        Me.chkBpo.UseVisualStyleBackColor = True
        'lblFC
        Me.lblFC.BackColor = System.Drawing.SystemColors.Control
        Me.lblFC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFC.Location = New System.Drawing.Point(100, 76)
        Me.lblFC.Name = "lblFC"
        Me.lblFC.Size = New System.Drawing.Size(50, 20)
        Me.lblFC.TabIndex = 63
        Me.lblFC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label40
        Me.Label40.Location = New System.Drawing.Point(8, 72)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(86, 26)
        Me.Label40.TabIndex = 62
        Me.Label40.Text = "Fattore di carico medio stagionale"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblPhiGnAvg
        Me.lblPhiGnAvg.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhiGnAvg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPhiGnAvg.Location = New System.Drawing.Point(100, 40)
        Me.lblPhiGnAvg.Name = "lblPhiGnAvg"
        Me.lblPhiGnAvg.Size = New System.Drawing.Size(50, 20)
        Me.lblPhiGnAvg.TabIndex = 61
        Me.lblPhiGnAvg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'chkF4
        Me.chkF4.AutoSize = True
        Me.chkF4.Location = New System.Drawing.Point(266, 59)
        Me.chkF4.Name = "chkF4"
        Me.chkF4.Size = New System.Drawing.Size(213, 30)
        Me.chkF4.TabIndex = 51
        Me.chkF4.Text = "F4 Temperatura media in caldaia" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "maggiore di 65° in condizioni di progetto"
        Me.chkF4.UseVisualStyleBackColor = True
        Me.chkF4.Visible = False
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(156, 42)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(24, 13)
        Me.Label41.TabIndex = 60
        Me.Label41.Text = "kW"
        'chkF2
        Me.chkF2.AutoSize = True
        Me.chkF2.Location = New System.Drawing.Point(266, 19)
        Me.chkF2.Name = "chkF2"
        Me.chkF2.Size = New System.Drawing.Size(149, 17)
        Me.chkF2.TabIndex = 49
        Me.chkF2.Text = "F2 Installazione all'esterno"
        Me.chkF2.UseVisualStyleBackColor = True
        Me.chkF2.Visible = False
        'Label42
        Me.Label42.Location = New System.Drawing.Point(17, 36)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(77, 26)
        Me.Label42.TabIndex = 59
        Me.Label42.Text = "Potenza media stagionale"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkF5
        Me.chkF5.AutoSize = True
        Me.chkF5.Location = New System.Drawing.Point(266, 92)
        Me.chkF5.Name = "chkF5"
        Me.chkF5.Size = New System.Drawing.Size(151, 17)
        Me.chkF5.TabIndex = 52
        Me.chkF5.Text = "F5 Generatore monostadio"
        Me.chkF5.UseVisualStyleBackColor = True
        Me.chkF5.Visible = False
        'chkF3
        Me.chkF3.AutoSize = True
        Me.chkF3.Location = New System.Drawing.Point(266, 39)
        Me.chkF3.Name = "chkF3"
        Me.chkF3.Size = New System.Drawing.Size(206, 17)
        Me.chkF3.TabIndex = 50
        Me.chkF3.Text = "F3 Camino di altezza maggiore di 10 m"
        Me.chkF3.UseVisualStyleBackColor = True
        Me.chkF3.Visible = False
        'chkF6
        Me.chkF6.AutoSize = True
        Me.chkF6.Location = New System.Drawing.Point(266, 112)
        Me.chkF6.Name = "chkF6"
        Me.chkF6.Size = New System.Drawing.Size(316, 30)
        Me.chkF6.TabIndex = 53
        Me.chkF6.Text = "F6 Camino di altezza maggiore di 10 m in assenza di chiusura " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell'aria comburente all'arresto (non applica" & _
    "bile ai premiscelati)"
        Me.chkF6.UseVisualStyleBackColor = True
        Me.chkF6.Visible = False
        'pnlElettr
        Me.pnlElettr.Controls.Add(Me.Label21)
        Me.pnlElettr.Controls.Add(Me.txtP1g_el)
        Me.pnlElettr.Controls.Add(Me.Label22)
        Me.pnlElettr.Controls.Add(Me.Label23)
        Me.pnlElettr.Controls.Add(Me.cboUbic1)
        Me.pnlElettr.Location = New System.Drawing.Point(14, 68)
        Me.pnlElettr.Name = "pnlElettr"
        Me.pnlElettr.Size = New System.Drawing.Size(600, 261)
        Me.pnlElettr.TabIndex = 103
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(38, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 13)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "P'g_el,env"
        'txtP1g_el
        Me.txtP1g_el.Location = New System.Drawing.Point(100, 45)
        Me.txtP1g_el.Name = "txtP1g_el"
        Me.txtP1g_el.Size = New System.Drawing.Size(50, 20)
        Me.txtP1g_el.TabIndex = 64
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(232, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(131, 13)
        Me.Label22.TabIndex = 67
        Me.Label22.Text = "Ubicazione del generatore"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(152, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 13)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "%"
        'cboUbic1
        Me.cboUbic1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUbic1.FormattingEnabled = True
        Me.cboUbic1.Items.AddRange(New Object() {"All'aperto", "In centrale termica", "Entro lo spazio riscaldato"})
        Me.cboUbic1.Location = New System.Drawing.Point(231, 45)
        Me.cboUbic1.Name = "cboUbic1"
        Me.cboUbic1.Size = New System.Drawing.Size(276, 21)
        Me.cboUbic1.TabIndex = 66
        'pnlBm
        Me.pnlBm.Controls.Add(Me.lblAccum)
        Me.pnlBm.Controls.Add(Me.GroupBox3)
        Me.pnlBm.Controls.Add(Me.chkSerbInerz)
        Me.pnlBm.Controls.Add(Me.txtEtaBase)
        Me.pnlBm.Controls.Add(Me.Label8)
        Me.pnlBm.Location = New System.Drawing.Point(625, 22)
        Me.pnlBm.Name = "pnlBm"
        Me.pnlBm.Size = New System.Drawing.Size(323, 306)
        Me.pnlBm.TabIndex = 80
        Me.pnlBm.Visible = False
        'lblAccum
        Me.lblAccum.AutoSize = True
        Me.lblAccum.ForeColor = System.Drawing.Color.Red
        Me.lblAccum.Location = New System.Drawing.Point(63, 87)
        Me.lblAccum.Name = "lblAccum"
        Me.lblAccum.Size = New System.Drawing.Size(253, 13)
        Me.lblAccum.TabIndex = 101
        Me.lblAccum.Text = "Inserire il serbatoio inerziale nella sezione 'Accumulo'"
        Me.lblAccum.Visible = False
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtPhiPintBm)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtWauxP0Bm)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txtWauxPintBm)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtWauxPnBm)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Location = New System.Drawing.Point(42, 109)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(274, 190)
        Me.GroupBox3.TabIndex = 100
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ausiliari elettrici"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(240, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 103
        Me.Label17.Text = "kW"
        'Label9
        Me.Label9.Location = New System.Drawing.Point(30, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(148, 26)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Potenza elettrica degli ausiliari del generatore a carico nullo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtPhiPintBm
        Me.txtPhiPintBm.Location = New System.Drawing.Point(184, 25)
        Me.txtPhiPintBm.Name = "txtPhiPintBm"
        Me.txtPhiPintBm.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiPintBm.TabIndex = 102
        'Label19
        Me.Label19.Location = New System.Drawing.Point(81, 29)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 13)
        Me.Label19.TabIndex = 101
        Me.Label19.Text = "Potenza intermedia"
        'Label10
        Me.Label10.Location = New System.Drawing.Point(11, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(167, 26)
        Me.Label10.TabIndex = 67
        Me.Label10.Text = "Potenza elettrica degli ausiliari del generatore a carico intermedio"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(240, 146)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "W"
        'txtWauxP0Bm
        Me.txtWauxP0Bm.Location = New System.Drawing.Point(184, 142)
        Me.txtWauxP0Bm.Name = "txtWauxP0Bm"
        Me.txtWauxP0Bm.Size = New System.Drawing.Size(50, 20)
        Me.txtWauxP0Bm.TabIndex = 65
        Me.txtWauxP0Bm.Tag = "0"
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(240, 107)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "W"
        'txtWauxPintBm
        Me.txtWauxPintBm.Location = New System.Drawing.Point(184, 103)
        Me.txtWauxPintBm.Name = "txtWauxPintBm"
        Me.txtWauxPintBm.Size = New System.Drawing.Size(50, 20)
        Me.txtWauxPintBm.TabIndex = 62
        Me.txtWauxPintBm.Tag = "50"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(240, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "W"
        'txtWauxPnBm
        Me.txtWauxPnBm.Location = New System.Drawing.Point(184, 64)
        Me.txtWauxPnBm.Name = "txtWauxPnBm"
        Me.txtWauxPnBm.Size = New System.Drawing.Size(50, 20)
        Me.txtWauxPnBm.TabIndex = 59
        Me.txtWauxPnBm.Tag = "100"
        'Label14
        Me.Label14.Location = New System.Drawing.Point(30, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(148, 26)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "Potenza elettrica degli ausiliari del generatore a pieno carico"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkSerbInerz
        Me.chkSerbInerz.AutoSize = True
        Me.chkSerbInerz.Location = New System.Drawing.Point(42, 54)
        Me.chkSerbInerz.Name = "chkSerbInerz"
        Me.chkSerbInerz.Size = New System.Drawing.Size(249, 30)
        Me.chkSerbInerz.TabIndex = 99
        Me.chkSerbInerz.Text = "Generatore che opera su un serbatoio inerziale " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dimensionato secondo la UNI EN 303-5  "
        Me.chkSerbInerz.UseVisualStyleBackColor = True
        'txtEtaBase
        Me.txtEtaBase.Location = New System.Drawing.Point(135, 14)
        Me.txtEtaBase.Name = "txtEtaBase"
        Me.txtEtaBase.Size = New System.Drawing.Size(50, 20)
        Me.txtEtaBase.TabIndex = 98
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(39, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 97
        Me.Label8.Text = "Rendimento base"
        'grpCalc3
        Me.grpCalc3.Controls.Add(Me.GrpThetaAcs3)
        Me.grpCalc3.Controls.Add(Me.Label1)
        Me.grpCalc3.Controls.Add(Me.Label5)
        Me.grpCalc3.Controls.Add(Me.grdThetaGn3)
        Me.grpCalc3.Controls.Add(Me.Label4)
        Me.grpCalc3.Controls.Add(Me.chkModul)
        Me.grpCalc3.Controls.Add(Me.grpModul)
        Me.grpCalc3.Controls.Add(Me.lblKgnEnv)
        Me.grpCalc3.Controls.Add(Me.cboCamino)
        Me.grpCalc3.Controls.Add(Me.chkCond)
        Me.grpCalc3.Controls.Add(Me.lblConv)
        Me.grpCalc3.Controls.Add(Me.grpCond)
        Me.grpCalc3.Controls.Add(Me.cboGener3)
        Me.grpCalc3.Controls.Add(Me.Label55)
        Me.grpCalc3.Controls.Add(Me.GroupBox5)
        Me.grpCalc3.Controls.Add(Me.cboAria)
        Me.grpCalc3.Controls.Add(Me.chkMult)
        Me.grpCalc3.Controls.Add(Me.txtP1chOn)
        Me.grpCalc3.Controls.Add(Me.grpMult)
        Me.grpCalc3.Controls.Add(Me.Label64)
        Me.grpCalc3.Controls.Add(Me.chkCirc)
        Me.grpCalc3.Controls.Add(Me.txtP1chOff)
        Me.grpCalc3.Controls.Add(Me.Label74)
        Me.grpCalc3.Controls.Add(Me.Label66)
        Me.grpCalc3.Controls.Add(Me.cboIsol)
        Me.grpCalc3.Controls.Add(Me.Label69)
        Me.grpCalc3.Controls.Add(Me.cboMgn)
        Me.grpCalc3.Controls.Add(Me.txtP1gnEnv)
        Me.grpCalc3.Controls.Add(Me.Label72)
        Me.grpCalc3.Controls.Add(Me.Label68)
        Me.grpCalc3.Controls.Add(Me.cboUbic3)
        Me.grpCalc3.Controls.Add(Me.Label71)
        Me.grpCalc3.Controls.Add(Me.Label73)
        Me.grpCalc3.Controls.Add(Me.grdQgn3)
        Me.grpCalc3.Location = New System.Drawing.Point(10, 110)
        Me.grpCalc3.Name = "grpCalc3"
        Me.grpCalc3.Size = New System.Drawing.Size(1109, 735)
        Me.grpCalc3.TabIndex = 102
        Me.grpCalc3.TabStop = False
        Me.grpCalc3.Text = "Calcolo analitico delle perdite"
        Me.grpCalc3.Visible = False
        'GrpThetaAcs3
        Me.GrpThetaAcs3.Controls.Add(Me.Label32)
        Me.GrpThetaAcs3.Controls.Add(Me.TxtThetaAcs3)
        Me.GrpThetaAcs3.Controls.Add(Me.Label33)
        Me.GrpThetaAcs3.Location = New System.Drawing.Point(855, 318)
        Me.GrpThetaAcs3.Name = "GrpThetaAcs3"
        Me.GrpThetaAcs3.Size = New System.Drawing.Size(230, 58)
        Me.GrpThetaAcs3.TabIndex = 99
        Me.GrpThetaAcs3.TabStop = False
        Me.GrpThetaAcs3.Text = "Servizio di produzione di acs"
        'Label32
        Me.Label32.Location = New System.Drawing.Point(9, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(130, 26)
        Me.Label32.TabIndex = 113
        Me.Label32.Text = "Temperatura dell'acqua nel circuito di generazione"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtThetaAcs3
        Me.TxtThetaAcs3.Location = New System.Drawing.Point(145, 24)
        Me.TxtThetaAcs3.Name = "TxtThetaAcs3"
        Me.TxtThetaAcs3.Size = New System.Drawing.Size(50, 20)
        Me.TxtThetaAcs3.TabIndex = 111
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(201, 27)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(18, 13)
        Me.Label33.TabIndex = 112
        Me.Label33.Text = "°C"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "P'ch,off"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "P'ch,on"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grdQgn3
        Me.grdQgn3.AllowUserToAddRows = False
        Me.grdQgn3.AllowUserToDeleteRows = False
        Me.grdQgn3.BackgroundColor = System.Drawing.Color.White
        Me.grdQgn3.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdQgn3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQgn3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column19, Me.Column20, Me.Column21, Me.Column22, Me.Column23, Me.colN, Me.colPhiAvg, Me.colR, Me.colRavg, Me.Column25, Me.Column26, Me.Column27, _
        Me.Column28, Me.Column29, Me.Column6, Me.Column2})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQgn3.DefaultCellStyle = DataGridViewCellStyle11
        Me.grdQgn3.Location = New System.Drawing.Point(16, 374)
        Me.grdQgn3.Name = "grdQgn3"
        Me.grdQgn3.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQgn3.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdQgn3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQgn3.Size = New System.Drawing.Size(826, 343)
        Me.grdQgn3.TabIndex = 86
        'Column19
        Me.Column19.HeaderText = "Qgn,out [kWh]"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column19.ToolTipText = "Fabbisogno di energia termica in uscita dal generatore"
        Me.Column19.Width = 60
        'Column20
        Me.Column20.HeaderText = "Pch,on [%]"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column20.ToolTipText = "Perdite corrette al camino a bruciatore acceso"
        Me.Column20.Width = 60
        'Column21
        Me.Column21.HeaderText = "Pch,off [%]"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column21.ToolTipText = "Perdite corrette al camino a bruciatore spento"
        Me.Column21.Width = 60
        'Column22
        Me.Column22.HeaderText = "Pgn,env [%]"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column22.ToolTipText = "Perdite corrette al camino"
        Me.Column22.Width = 60
        'Column23
        Me.Column23.HeaderText = "FC"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column23.ToolTipText = "Fattore di carico"
        Me.Column23.Width = 60
        'colN
        Me.colN.HeaderText = "Moduli attivi"
        Me.colN.Name = "colN"
        Me.colN.ReadOnly = True
        Me.colN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colN.Visible = False
        Me.colN.Width = 60
        'colPhiAvg
        Me.colPhiAvg.HeaderText = "Phi cn,m [kW]"
        Me.colPhiAvg.Name = "colPhiAvg"
        Me.colPhiAvg.ReadOnly = True
        Me.colPhiAvg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPhiAvg.ToolTipText = "Potenza termica media al focolare"
        Me.colPhiAvg.Visible = False
        Me.colPhiAvg.Width = 60
        'colR
        Me.colR.HeaderText = "R [%]"
        Me.colR.Name = "colR"
        Me.colR.ReadOnly = True
        Me.colR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colR.ToolTipText = "Fattore di recupero di condensazione"
        Me.colR.Visible = False
        Me.colR.Width = 60
        'colRavg
        Me.colRavg.HeaderText = "Rm [%]"
        Me.colRavg.Name = "colRavg"
        Me.colRavg.ReadOnly = True
        Me.colRavg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRavg.ToolTipText = "Fattore di recupero di condensazione alla potenza media"
        Me.colRavg.Visible = False
        Me.colRavg.Width = 60
        'Column25
        Me.Column25.HeaderText = "Qaux,br,lrh [kWh]"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column25.ToolTipText = "Energia elettrica recuperata prima della camera di combustione"
        Me.Column25.Width = 60
        'Column26
        Me.Column26.HeaderText = "Qaux,af,lrh [kWh]"
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        Me.Column26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column26.ToolTipText = "Energia elettrica recuperata dopo la camera di combustione"
        Me.Column26.Width = 60
        'Column27
        Me.Column27.HeaderText = "Qls,gn [kWh]"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        Me.Column27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column27.ToolTipText = "Perdite del sottosistema di generazione"
        Me.Column27.Width = 60
        'Column28
        Me.Column28.HeaderText = "Qgn,in [kWh]"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column28.ToolTipText = "Fabbisogno di energia termica fornita per riscaldamento e produzione di acs"
        Me.Column28.Width = 60
        'Column29
        Me.Column29.HeaderText = "QH,gn,in [kWh]"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        Me.Column29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column29.ToolTipText = "Fabbisogno di energia termica fornita per riscaldamento"
        Me.Column29.Width = 60
        'Column6
        Me.Column6.HeaderText = "Qp,nren [kWh]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 60
        'Column2
        Me.Column2.HeaderText = "Qres [kWh]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        'grpCalc2
        Me.grpCalc2.Controls.Add(Me.GrpThetaAcs)
        Me.grpCalc2.Controls.Add(Me.pnlThetaA)
        Me.grpCalc2.Controls.Add(Me.chkBthetaAcost)
        Me.grpCalc2.Controls.Add(Me.Label7)
        Me.grpCalc2.Controls.Add(Me.grdQgn2)
        Me.grpCalc2.Controls.Add(Me.GroupBox10)
        Me.grpCalc2.Controls.Add(Me.grdThetaGn2)
        Me.grpCalc2.Controls.Add(Me.Label136)
        Me.grpCalc2.Controls.Add(Me.txtPhiGnLP0)
        Me.grpCalc2.Controls.Add(Me.Label137)
        Me.grpCalc2.Controls.Add(Me.Label134)
        Me.grpCalc2.Controls.Add(Me.txtEtaGnPint)
        Me.grpCalc2.Controls.Add(Me.Label135)
        Me.grpCalc2.Controls.Add(Me.Label130)
        Me.grpCalc2.Controls.Add(Me.txtEtaGnPn)
        Me.grpCalc2.Controls.Add(Me.Label133)
        Me.grpCalc2.Controls.Add(Me.Label131)
        Me.grpCalc2.Controls.Add(Me.txtPhiPint)
        Me.grpCalc2.Controls.Add(Me.Label132)
        Me.grpCalc2.Controls.Add(Me.Label125)
        Me.grpCalc2.Controls.Add(Me.cboUbic2)
        Me.grpCalc2.Controls.Add(Me.Label128)
        Me.grpCalc2.Controls.Add(Me.cboGener2)
        Me.grpCalc2.Location = New System.Drawing.Point(10, 110)
        Me.grpCalc2.Name = "grpCalc2"
        Me.grpCalc2.Size = New System.Drawing.Size(1067, 735)
        Me.grpCalc2.TabIndex = 103
        Me.grpCalc2.TabStop = False
        Me.grpCalc2.Text = "Calcolo delle perdite basato sulla Direttiva 92/42/CEE"
        Me.grpCalc2.Visible = False
        'GrpThetaAcs
        Me.GrpThetaAcs.Controls.Add(Me.Label30)
        Me.GrpThetaAcs.Controls.Add(Me.PnlPriorAcs)
        Me.GrpThetaAcs.Controls.Add(Me.txtThetaAcs)
        Me.GrpThetaAcs.Controls.Add(Me.Label31)
        Me.GrpThetaAcs.Location = New System.Drawing.Point(804, 160)
        Me.GrpThetaAcs.Name = "GrpThetaAcs"
        Me.GrpThetaAcs.Size = New System.Drawing.Size(240, 159)
        Me.GrpThetaAcs.TabIndex = 98
        Me.GrpThetaAcs.TabStop = False
        Me.GrpThetaAcs.Text = "Servizio di produzione di acs"
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(13, 37)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(130, 26)
        Me.Label30.TabIndex = 113
        Me.Label30.Text = "Temperatura dell'acqua" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nel circuito di generazione"
        'PnlPriorAcs
        Me.PnlPriorAcs.Controls.Add(Me.RbtPriorAcs0)
        Me.PnlPriorAcs.Controls.Add(Me.RbtPriorAcs1)
        Me.PnlPriorAcs.Location = New System.Drawing.Point(11, 77)
        Me.PnlPriorAcs.Name = "PnlPriorAcs"
        Me.PnlPriorAcs.Size = New System.Drawing.Size(223, 73)
        Me.PnlPriorAcs.TabIndex = 116
        'RbtPriorAcs0
        Me.RbtPriorAcs0.AutoSize = True
        Me.RbtPriorAcs0.Location = New System.Drawing.Point(4, 36)
        Me.RbtPriorAcs0.Name = "RbtPriorAcs0"
        Me.RbtPriorAcs0.Size = New System.Drawing.Size(216, 30)
        Me.RbtPriorAcs0.TabIndex = 115
        Me.RbtPriorAcs0.TabStop = True
        Me.RbtPriorAcs0.Tag = "0"
        Me.RbtPriorAcs0.Text = "Funzionamento senza controllo di priorità" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sull'acqua calda sanitaria"
        Me.RbtPriorAcs0.UseVisualStyleBackColor = True
        'RbtPriorAcs1
        Me.RbtPriorAcs1.AutoSize = True
        Me.RbtPriorAcs1.Location = New System.Drawing.Point(5, 3)
        Me.RbtPriorAcs1.Name = "RbtPriorAcs1"
        Me.RbtPriorAcs1.Size = New System.Drawing.Size(206, 30)
        Me.RbtPriorAcs1.TabIndex = 114
        Me.RbtPriorAcs1.TabStop = True
        Me.RbtPriorAcs1.Tag = "1"
        Me.RbtPriorAcs1.Text = "Funzionamento con controllo di priorità" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sull'acqua calda sanitaria"
        Me.RbtPriorAcs1.UseVisualStyleBackColor = True
        'txtThetaAcs
        Me.txtThetaAcs.Location = New System.Drawing.Point(143, 41)
        Me.txtThetaAcs.Name = "txtThetaAcs"
        Me.txtThetaAcs.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaAcs.TabIndex = 111
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(198, 44)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(18, 13)
        Me.Label31.TabIndex = 112
        Me.Label31.Text = "°C"
        'pnlThetaA
        Me.pnlThetaA.Controls.Add(Me.txtThetaA)
        Me.pnlThetaA.Controls.Add(Me.Label24)
        Me.pnlThetaA.Location = New System.Drawing.Point(87, 259)
        Me.pnlThetaA.Name = "pnlThetaA"
        Me.pnlThetaA.Size = New System.Drawing.Size(91, 35)
        Me.pnlThetaA.TabIndex = 96
        Me.pnlThetaA.Visible = False
        'txtThetaA
        Me.txtThetaA.Location = New System.Drawing.Point(3, 4)
        Me.txtThetaA.Name = "txtThetaA"
        Me.txtThetaA.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaA.TabIndex = 93
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(59, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(18, 13)
        Me.Label24.TabIndex = 94
        Me.Label24.Text = "°C"
        'chkBthetaAcost
        Me.chkBthetaAcost.AutoSize = True
        Me.chkBthetaAcost.Location = New System.Drawing.Point(25, 243)
        Me.chkBthetaAcost.Name = "chkBthetaAcost"
        Me.chkBthetaAcost.Size = New System.Drawing.Size(176, 17)
        Me.chkBthetaAcost.TabIndex = 95
        Me.chkBthetaAcost.Text = "Temperatura ambiente costante"
        Me.chkBthetaAcost.UseVisualStyleBackColor = True
        Me.chkBthetaAcost.Visible = False
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(809, 374)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(166, 13)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "Temperatura dell'acqua in caldaia"
        'grdQgn2
        Me.grdQgn2.AllowUserToAddRows = False
        Me.grdQgn2.AllowUserToDeleteRows = False
        Me.grdQgn2.BackgroundColor = System.Drawing.Color.White
        Me.grdQgn2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdQgn2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQgn2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn13, Me.Column46, Me.Column47, Me.Column48, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, _
        Me.Column7, Me.Column3})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQgn2.DefaultCellStyle = DataGridViewCellStyle13
        Me.grdQgn2.Location = New System.Drawing.Point(9, 374)
        Me.grdQgn2.Name = "grdQgn2"
        Me.grdQgn2.ReadOnly = True
        Me.grdQgn2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQgn2.Size = New System.Drawing.Size(789, 336)
        Me.grdQgn2.TabIndex = 42
        'DataGridViewTextBoxColumn3
        Me.DataGridViewTextBoxColumn3.HeaderText = "Qgn,out [kWh]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 60
        'DataGridViewTextBoxColumn8
        Me.DataGridViewTextBoxColumn8.HeaderText = "Phi gn,Px [kW]"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 60
        'DataGridViewTextBoxColumn7
        Me.DataGridViewTextBoxColumn7.HeaderText = "FC ux"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 60
        'DataGridViewTextBoxColumn6
        Me.DataGridViewTextBoxColumn6.HeaderText = "Phi gn,l [W]"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 60
        'DataGridViewTextBoxColumn13
        Me.DataGridViewTextBoxColumn13.HeaderText = "Qgn,l [kWh]"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 60
        'Column46
        Me.Column46.HeaderText = "W aux,gn [W]"
        Me.Column46.Name = "Column46"
        Me.Column46.ReadOnly = True
        Me.Column46.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column46.Width = 60
        'Column47
        Me.Column47.HeaderText = "Q aux,gn [kWh]"
        Me.Column47.Name = "Column47"
        Me.Column47.ReadOnly = True
        Me.Column47.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column47.Width = 60
        'Column48
        Me.Column48.HeaderText = "Qgn,l,rh [kWh]"
        Me.Column48.Name = "Column48"
        Me.Column48.ReadOnly = True
        Me.Column48.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column48.Width = 60
        'DataGridViewTextBoxColumn14
        Me.DataGridViewTextBoxColumn14.HeaderText = "Qgn,in [kWh]"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 60
        'DataGridViewTextBoxColumn15
        Me.DataGridViewTextBoxColumn15.HeaderText = "Qgn,in,H [kWh]"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Visible = False
        Me.DataGridViewTextBoxColumn15.Width = 60
        'Column7
        Me.Column7.HeaderText = "Qp,nren [kWh]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        'Column3
        Me.Column3.HeaderText = "Qres [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        'GroupBox10
        Me.GroupBox10.Controls.Add(Me.Label141)
        Me.GroupBox10.Controls.Add(Me.Label139)
        Me.GroupBox10.Controls.Add(Me.Label138)
        Me.GroupBox10.Controls.Add(Me.txtWauxP0)
        Me.GroupBox10.Controls.Add(Me.Label140)
        Me.GroupBox10.Controls.Add(Me.txtWauxPint)
        Me.GroupBox10.Controls.Add(Me.Label142)
        Me.GroupBox10.Controls.Add(Me.txtWauxPn)
        Me.GroupBox10.Controls.Add(Me.Label143)
        Me.GroupBox10.Location = New System.Drawing.Point(389, 160)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(274, 159)
        Me.GroupBox10.TabIndex = 58
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Ausiliari elettrici"
        'Label141
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(27, 110)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(148, 26)
        Me.Label141.TabIndex = 68
        Me.Label141.Text = "Potenza elettrica degli ausiliari" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del generatore a carico nullo"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label139
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(6, 74)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(167, 26)
        Me.Label139.TabIndex = 67
        Me.Label139.Text = "Potenza elettrica degli ausiliari" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del generatore a carico intermedio"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label138
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(244, 117)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(18, 13)
        Me.Label138.TabIndex = 66
        Me.Label138.Text = "W"
        'txtWauxP0
        Me.txtWauxP0.Location = New System.Drawing.Point(188, 114)
        Me.txtWauxP0.Name = "txtWauxP0"
        Me.txtWauxP0.Size = New System.Drawing.Size(50, 20)
        Me.txtWauxP0.TabIndex = 65
        Me.txtWauxP0.Tag = "0"
        'Label140
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(244, 82)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(18, 13)
        Me.Label140.TabIndex = 63
        Me.Label140.Text = "W"
        'txtWauxPint
        Me.txtWauxPint.Location = New System.Drawing.Point(188, 79)
        Me.txtWauxPint.Name = "txtWauxPint"
        Me.txtWauxPint.Size = New System.Drawing.Size(50, 20)
        Me.txtWauxPint.TabIndex = 62
        Me.txtWauxPint.Tag = "50"
        'Label142
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(244, 44)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(18, 13)
        Me.Label142.TabIndex = 60
        Me.Label142.Text = "W"
        'txtWauxPn
        Me.txtWauxPn.Location = New System.Drawing.Point(188, 41)
        Me.txtWauxPn.Name = "txtWauxPn"
        Me.txtWauxPn.Size = New System.Drawing.Size(50, 20)
        Me.txtWauxPn.TabIndex = 59
        Me.txtWauxPn.Tag = "100"
        'Label143
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(27, 35)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(148, 26)
        Me.Label143.TabIndex = 58
        Me.Label143.Text = "Potenza elettrica degli ausiliari" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del generatore a pieno carico"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grdThetaGn2
        Me.grdThetaGn2.AllowUserToAddRows = False
        Me.grdThetaGn2.AllowUserToDeleteRows = False
        Me.grdThetaGn2.BackgroundColor = System.Drawing.Color.White
        Me.grdThetaGn2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThetaGn2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaGn2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaGn2.DefaultCellStyle = DataGridViewCellStyle14
        Me.grdThetaGn2.Location = New System.Drawing.Point(804, 398)
        Me.grdThetaGn2.Name = "grdThetaGn2"
        Me.grdThetaGn2.ReadOnly = True
        Me.grdThetaGn2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaGn2.Size = New System.Drawing.Size(225, 312)
        Me.grdThetaGn2.TabIndex = 0
        'DataGridViewTextBoxColumn1
        Me.DataGridViewTextBoxColumn1.HeaderText = "T.media [°]"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        'DataGridViewTextBoxColumn2
        Me.DataGridViewTextBoxColumn2.HeaderText = "T.ritorno [°C]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 60
        'Label136
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(633, 120)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(18, 13)
        Me.Label136.TabIndex = 57
        Me.Label136.Text = "W"
        'txtPhiGnLP0
        Me.txtPhiGnLP0.Location = New System.Drawing.Point(577, 117)
        Me.txtPhiGnLP0.Name = "txtPhiGnLP0"
        Me.txtPhiGnLP0.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiGnLP0.TabIndex = 56
        Me.txtPhiGnLP0.Tag = "0"
        'Label137
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(465, 120)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(106, 13)
        Me.Label137.TabIndex = 55
        Me.Label137.Text = "Perdite a carico nullo"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label134
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(633, 85)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(15, 13)
        Me.Label134.TabIndex = 54
        Me.Label134.Text = "%"
        'txtEtaGnPint
        Me.txtEtaGnPint.Location = New System.Drawing.Point(577, 82)
        Me.txtEtaGnPint.Name = "txtEtaGnPint"
        Me.txtEtaGnPint.Size = New System.Drawing.Size(50, 20)
        Me.txtEtaGnPint.TabIndex = 53
        Me.txtEtaGnPint.Tag = "50"
        'Label135
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(436, 76)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(135, 26)
        Me.Label135.TabIndex = 52
        Me.Label135.Text = "Rendimento del generatore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a potenza intermedia"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label130
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(633, 47)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(15, 13)
        Me.Label130.TabIndex = 51
        Me.Label130.Text = "%"
        'txtEtaGnPn
        Me.txtEtaGnPn.Location = New System.Drawing.Point(577, 44)
        Me.txtEtaGnPn.Name = "txtEtaGnPn"
        Me.txtEtaGnPn.Size = New System.Drawing.Size(50, 20)
        Me.txtEtaGnPn.TabIndex = 50
        Me.txtEtaGnPn.Tag = "100"
        'Label133
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(436, 38)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(135, 26)
        Me.Label133.TabIndex = 49
        Me.Label133.Text = "Rendimento del generatore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a potenza nominale"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label131
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(184, 47)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(24, 13)
        Me.Label131.TabIndex = 48
        Me.Label131.Text = "kW"
        'txtPhiPint
        Me.txtPhiPint.Location = New System.Drawing.Point(128, 44)
        Me.txtPhiPint.Name = "txtPhiPint"
        Me.txtPhiPint.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiPint.TabIndex = 47
        'Label132
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(25, 47)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(97, 13)
        Me.Label132.TabIndex = 46
        Me.Label132.Text = "Potenza intermedia"
        'Label125
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(15, 161)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(131, 13)
        Me.Label125.TabIndex = 39
        Me.Label125.Text = "Ubicazione del generatore"
        'cboUbic2
        Me.cboUbic2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUbic2.FormattingEnabled = True
        Me.cboUbic2.Items.AddRange(New Object() {"All'aperto", "In centrale termica", "Entro lo spazio riscaldato"})
        Me.cboUbic2.Location = New System.Drawing.Point(14, 180)
        Me.cboUbic2.Name = "cboUbic2"
        Me.cboUbic2.Size = New System.Drawing.Size(241, 21)
        Me.cboUbic2.TabIndex = 38
        'Label128
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(15, 104)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(93, 13)
        Me.Label128.TabIndex = 34
        Me.Label128.Text = "Tipo di generatore"
        'cboGener2
        Me.cboGener2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGener2.FormattingEnabled = True
        Me.cboGener2.Items.AddRange(New Object() {"Standard atmosferico", "Standard ad aria soffiata", "A bassa temperatura atmosferico", "A bassa temperatura ad aria soffiata", "A condensazione"})
        Me.cboGener2.Location = New System.Drawing.Point(14, 120)
        Me.cboGener2.Name = "cboGener2"
        Me.cboGener2.Size = New System.Drawing.Size(240, 21)
        Me.cboGener2.TabIndex = 33
        'pnlCombust
        Me.pnlCombust.Controls.Add(Me.Label75)
        Me.pnlCombust.Controls.Add(Me.cboCombust)
        Me.pnlCombust.Location = New System.Drawing.Point(743, 53)
        Me.pnlCombust.Name = "pnlCombust"
        Me.pnlCombust.Size = New System.Drawing.Size(216, 52)
        Me.pnlCombust.TabIndex = 104
        'pnlCombustBio
        Me.pnlCombustBio.Controls.Add(Me.Label25)
        Me.pnlCombustBio.Controls.Add(Me.cboCombustBio)
        Me.pnlCombustBio.Location = New System.Drawing.Point(743, 53)
        Me.pnlCombustBio.Name = "pnlCombustBio"
        Me.pnlCombustBio.Size = New System.Drawing.Size(216, 52)
        Me.pnlCombustBio.TabIndex = 105
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 13)
        Me.Label25.TabIndex = 71
        Me.Label25.Text = "Combustibile"
        'cboCombustBio
        Me.cboCombustBio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCombustBio.FormattingEnabled = True
        Me.cboCombustBio.Items.AddRange(New Object() {"Biomasse solide", "Biomasse liquide e gassose"})
        Me.cboCombustBio.Location = New System.Drawing.Point(5, 20)
        Me.cboCombustBio.Name = "cboCombustBio"
        Me.cboCombustBio.Size = New System.Drawing.Size(202, 21)
        Me.cboCombustBio.TabIndex = 70
        'Label26
        Me.Label26.Location = New System.Drawing.Point(535, 12)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(103, 13)
        Me.Label26.TabIndex = 106
        Me.Label26.Text = "Anno di installazione"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtAnno
        Me.txtAnno.Location = New System.Drawing.Point(644, 9)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 107
        'txtCatasto
        Me.txtCatasto.Location = New System.Drawing.Point(644, 37)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New System.Drawing.Size(80, 20)
        Me.txtCatasto.TabIndex = 109
        'Label27
        Me.Label27.Location = New System.Drawing.Point(514, 34)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(124, 26)
        Me.Label27.TabIndex = 108
        Me.Label27.Text = "Codice catasto regionale impianti termici"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblPhiPn
        Me.lblPhiPn.Location = New System.Drawing.Point(525, 69)
        Me.lblPhiPn.Name = "lblPhiPn"
        Me.lblPhiPn.Size = New System.Drawing.Size(113, 13)
        Me.lblPhiPn.TabIndex = 110
        Me.lblPhiPn.Text = "Potenza utile nominale"
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(700, 97)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 13)
        Me.Label34.TabIndex = 115
        Me.Label34.Text = "kW"
        'Label35
        Me.Label35.Location = New System.Drawing.Point(549, 97)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(89, 13)
        Me.Label35.TabIndex = 116
        Me.Label35.Text = "Potenza utilizzata"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'FrmCald
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1133, 857)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.TxtPhiPnTot)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txtCatasto)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPhiPn)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.lblEtaGn)
        Me.Controls.Add(Me.grpTipoCalc)
        Me.Controls.Add(Me.pnlCombustBio)
        Me.Controls.Add(Me.pnlCombust)
        Me.Controls.Add(Me.lblPhiPn)
        Me.Controls.Add(Me.grpCalc3)
        Me.Controls.Add(Me.grpCalc2)
        Me.Controls.Add(Me.grpCalc1)
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmCald"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caldaia a combustione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grpModul.ResumeLayout(False)
        Me.grpModul.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grpMult.ResumeLayout(False)
        Me.grpMult.PerformLayout()
        Me.grpCond.ResumeLayout(False)
        Me.grpCond.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlMultCond.ResumeLayout(False)
        Me.pnlMultCond.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.grdThetaGn3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTipoCalc.ResumeLayout(False)
        Me.grpTipoCalc.PerformLayout()
        Me.grpCalc1.ResumeLayout(False)
        Me.pnlThetaSempl.ResumeLayout(False)
        Me.pnlThetaSempl.PerformLayout()
        CType(Me.grdThetaGn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdQgn1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlComb.ResumeLayout(False)
        Me.pnlComb.PerformLayout()
        Me.pnlDt.ResumeLayout(False)
        Me.pnlDt.PerformLayout()
        Me.pnlF7.ResumeLayout(False)
        Me.pnlF7.PerformLayout()
        Me.pnlElettr.ResumeLayout(False)
        Me.pnlElettr.PerformLayout()
        Me.pnlBm.ResumeLayout(False)
        Me.pnlBm.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpCalc3.ResumeLayout(False)
        Me.grpCalc3.PerformLayout()
        Me.GrpThetaAcs3.ResumeLayout(False)
        Me.GrpThetaAcs3.PerformLayout()
        CType(Me.grdQgn3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCalc2.ResumeLayout(False)
        Me.grpCalc2.PerformLayout()
        Me.GrpThetaAcs.ResumeLayout(False)
        Me.GrpThetaAcs.PerformLayout()
        Me.PnlPriorAcs.ResumeLayout(False)
        Me.PnlPriorAcs.PerformLayout()
        Me.pnlThetaA.ResumeLayout(False)
        Me.pnlThetaA.PerformLayout()
        CType(Me.grdQgn2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.grdThetaGn2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCombust.ResumeLayout(False)
        Me.pnlCombust.PerformLayout()
        Me.pnlCombustBio.ResumeLayout(False)
        Me.pnlCombustBio.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
