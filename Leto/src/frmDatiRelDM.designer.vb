Partial Class FrmDatiRelDM
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDatiRelDM))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txbSitoMappale = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txbSitoSezione = New System.Windows.Forms.TextBox()
        Me.txbSitoFoglio = New System.Windows.Forms.TextBox()
        Me.txbSitoParticella = New System.Windows.Forms.TextBox()
        Me.txbSitoSubalterni = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtUsoPubblNo = New System.Windows.Forms.RadioButton()
        Me.rbtUsoPubblSi = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtPubblNo = New System.Windows.Forms.RadioButton()
        Me.rbtPubblSi = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTecnicoAttestato = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtDirIllum = New System.Windows.Forms.TextBox()
        Me.txtProgIllum = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txbUnitaImmob = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtPermData3 = New System.Windows.Forms.TextBox()
        Me.txtPermN3 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtPermData2 = New System.Windows.Forms.TextBox()
        Me.txtPermN2 = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtPermN1 = New System.Windows.Forms.TextBox()
        Me.txtDir = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtProg = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtComm = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPermData1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTipoOpere = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpVerEstive = New System.Windows.Forms.GroupBox()
        Me.pnlC = New System.Windows.Forms.Panel()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.txbLetteraC = New System.Windows.Forms.TextBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.txbValutazioneVetrate = New System.Windows.Forms.TextBox()
        Me.grpRegol = New System.Windows.Forms.GroupBox()
        Me.pnlCompensNo = New System.Windows.Forms.Panel()
        Me.txbNoRegolazAutomatica = New System.Windows.Forms.TextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.rbnCompensazSi = New System.Windows.Forms.RadioButton()
        Me.rbnCompensazNo = New System.Windows.Forms.RadioButton()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.pnlValvole = New System.Windows.Forms.Panel()
        Me.rbtValvSi = New System.Windows.Forms.RadioButton()
        Me.rbtValvNo = New System.Windows.Forms.RadioButton()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.pnlValvSi = New System.Windows.Forms.Panel()
        Me.txtDescrValv = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pnlRegAutom = New System.Windows.Forms.Panel()
        Me.rbnRegAutomNo = New System.Windows.Forms.RadioButton()
        Me.rbnRegAutomSi = New System.Windows.Forms.RadioButton()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.grpFontiRinn = New System.Windows.Forms.GroupBox()
        Me.txbDescrImpiantiRinnovabili = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.grpContab = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbtContabFreddoInd = New System.Windows.Forms.RadioButton()
        Me.rbtContabFreddoNo = New System.Windows.Forms.RadioButton()
        Me.rbtContabFreddoDir = New System.Windows.Forms.RadioButton()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtContabCaloreInd = New System.Windows.Forms.RadioButton()
        Me.rbtContabCaloreDir = New System.Windows.Forms.RadioButton()
        Me.rbtContabCaloreNo = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rbtContabAcsDir = New System.Windows.Forms.RadioButton()
        Me.rbtContabAcsInd = New System.Windows.Forms.RadioButton()
        Me.rbtContabAcsNo = New System.Windows.Forms.RadioButton()
        Me.pnlContabNo = New System.Windows.Forms.Panel()
        Me.txbContabNO = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.grpBacs = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txbClasseBacs = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.grpMisEnergia = New System.Windows.Forms.GroupBox()
        Me.pnlMis = New System.Windows.Forms.Panel()
        Me.txbMisEnergia = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.rbnMisEnergiaNo = New System.Windows.Forms.RadioButton()
        Me.rbnMisEnergiaSi = New System.Windows.Forms.RadioButton()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.grpTelerisc = New System.Windows.Forms.GroupBox()
        Me.lblTeleriscNo = New System.Windows.Forms.Label()
        Me.rbnTeleriscaldamentoSi = New System.Windows.Forms.RadioButton()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.txbMotivTeleRisc = New System.Windows.Forms.TextBox()
        Me.lblTeleriscSi = New System.Windows.Forms.Label()
        Me.rbnTeleriscaldamentoNo = New System.Windows.Forms.RadioButton()
        Me.grpRifl = New System.Windows.Forms.GroupBox()
        Me.pnlRiflSi = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txbRiflSolareFalda = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.txbRiflSolarePiane = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txbRiflettenzaDescr = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.pnlRiflNo = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txbRiflSolareNODescr = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.rbnRiflSolareNo = New System.Windows.Forms.RadioButton()
        Me.rbnRiflSolareSi = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rbnClimPassivaNo = New System.Windows.Forms.RadioButton()
        Me.rbnClimPassivaSi = New System.Windows.Forms.RadioButton()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.pnlCliPassNo = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txbClimPassivaNO = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txbSpecificheIsolamento = New System.Windows.Forms.TextBox()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.txbDimCaratt = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.txbNumApparE = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.txbNappContab = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txbNumApparRg = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txbRegolClimat = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txbCentralinaClimatica = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.txbRegolazCentrale = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.txbGestioneTermico = New System.Windows.Forms.TextBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.txbConduzioneEstiva = New System.Windows.Forms.TextBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txbConduzInvernale = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.rbnContatoreVolumeNo = New System.Windows.Forms.RadioButton()
        Me.rbnContatoreVolumeSi = New System.Windows.Forms.RadioButton()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.rbnContatoreAcquaNo = New System.Windows.Forms.RadioButton()
        Me.rbnContatoreAcquaSi = New System.Windows.Forms.RadioButton()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pnlFiltro = New System.Windows.Forms.Panel()
        Me.rbnFiltroSicurezzaNo = New System.Windows.Forms.RadioButton()
        Me.rbnFiltroSicurezzaSi = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.rbnCondizChimicoNo = New System.Windows.Forms.RadioButton()
        Me.rbnCondizChimicoSi = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.txbDurezzaAcqua = New System.Windows.Forms.TextBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txbTrattamAcqua = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.txbTipoSupportoFV = New System.Windows.Forms.TextBox()
        Me.txbTipoInstallFV = New System.Windows.Forms.TextBox()
        Me.txbConnessFV = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txbImpiantoIntegrazione = New System.Windows.Forms.TextBox()
        Me.txbTipoSupportoST = New System.Windows.Forms.TextBox()
        Me.txbTipoInstalazST = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.txbFotovoltaici = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txbSolTermici = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txbIlluminaz = New System.Windows.Forms.TextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.txbAltriImp = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txbMinAscensori = New System.Windows.Forms.TextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.grpInvolRiqual = New System.Windows.Forms.GroupBox()
        Me.grdOpa = New System.Windows.Forms.DataGridView()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.txbObblighiNorma = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.pnlAll12 = New System.Windows.Forms.Panel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.nrSchede = New System.Windows.Forms.NumericUpDown()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.lblNrTabFin = New System.Windows.Forms.Label()
        Me.nrTabFin = New System.Windows.Forms.NumericUpDown()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.lblNrTabOpa = New System.Windows.Forms.Label()
        Me.nrTabOpa = New System.Windows.Forms.NumericUpDown()
        Me.pnlAll13 = New System.Windows.Forms.Panel()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.lblNrSchemi = New System.Windows.Forms.Label()
        Me.nrSchemi = New System.Windows.Forms.NumericUpDown()
        Me.pnlAll1 = New System.Windows.Forms.Panel()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.lblNrGraf = New System.Windows.Forms.Label()
        Me.nrGraf = New System.Windows.Forms.NumericUpDown()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lblNrProsp = New System.Windows.Forms.Label()
        Me.nrProsp = New System.Windows.Forms.NumericUpDown()
        Me.txtAltriAll = New System.Windows.Forms.TextBox()
        Me.lblAltri = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.lblNrPiante = New System.Windows.Forms.Label()
        Me.nrPiante = New System.Windows.Forms.NumericUpDown()
        Me.grpRegCom = New System.Windows.Forms.GroupBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.rbnRegComVentNo = New System.Windows.Forms.RadioButton()
        Me.rbnRegComVentSi = New System.Windows.Forms.RadioButton()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.rbnRegComIllNo = New System.Windows.Forms.RadioButton()
        Me.rbnRegComIllSi = New System.Windows.Forms.RadioButton()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.rbnRegComAcsNo = New System.Windows.Forms.RadioButton()
        Me.rbnRegComAcsSi = New System.Windows.Forms.RadioButton()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.grpDiagn = New System.Windows.Forms.GroupBox()
        Me.pnlDiagn = New System.Windows.Forms.Panel()
        Me.txbDiagnEn = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.rbnReqMinSi = New System.Windows.Forms.RadioButton()
        Me.rbnReqMinNo = New System.Windows.Forms.RadioButton()
        Me.pnlBdiagnEn = New System.Windows.Forms.Panel()
        Me.rbnDiagnEnNo = New System.Windows.Forms.RadioButton()
        Me.rbnDiagnEnSi = New System.Windows.Forms.RadioButton()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.txbDichIscr = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txbDichNome = New System.Windows.Forms.TextBox()
        Me.txbDichAlbo = New System.Windows.Forms.TextBox()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.btnRel = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnRelEmilia = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpVerEstive.SuspendLayout()
        Me.pnlC.SuspendLayout()
        Me.grpRegol.SuspendLayout()
        Me.pnlCompensNo.SuspendLayout()
        Me.pnlValvole.SuspendLayout()
        Me.pnlValvSi.SuspendLayout()
        Me.pnlRegAutom.SuspendLayout()
        Me.grpFontiRinn.SuspendLayout()
        Me.grpContab.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlContabNo.SuspendLayout()
        Me.grpBacs.SuspendLayout()
        Me.grpMisEnergia.SuspendLayout()
        Me.pnlMis.SuspendLayout()
        Me.grpTelerisc.SuspendLayout()
        Me.grpRifl.SuspendLayout()
        Me.pnlRiflSi.SuspendLayout()
        Me.pnlRiflNo.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlCliPassNo.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlFiltro.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.grpInvolRiqual.SuspendLayout()
        CType(Me.grdOpa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.pnlAll12.SuspendLayout()
        CType(Me.nrSchede, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrTabFin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrTabOpa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAll13.SuspendLayout()
        CType(Me.nrSchemi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAll1.SuspendLayout()
        CType(Me.nrGraf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrProsp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrPiante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRegCom.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.grpDiagn.SuspendLayout()
        Me.pnlDiagn.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.pnlBdiagnEn.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1256, 919)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtTecnicoAttestato)
        Me.TabPage1.Controls.Add(Me.Label92)
        Me.TabPage1.Controls.Add(Me.txtDirIllum)
        Me.TabPage1.Controls.Add(Me.txtProgIllum)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.Label90)
        Me.TabPage1.Controls.Add(Me.txbUnitaImmob)
        Me.TabPage1.Controls.Add(Me.Label89)
        Me.TabPage1.Controls.Add(Me.Label87)
        Me.TabPage1.Controls.Add(Me.Label86)
        Me.TabPage1.Controls.Add(Me.txtPermData3)
        Me.TabPage1.Controls.Add(Me.txtPermN3)
        Me.TabPage1.Controls.Add(Me.Label85)
        Me.TabPage1.Controls.Add(Me.txtPermData2)
        Me.TabPage1.Controls.Add(Me.txtPermN2)
        Me.TabPage1.Controls.Add(Me.Label84)
        Me.TabPage1.Controls.Add(Me.txtPermN1)
        Me.TabPage1.Controls.Add(Me.txtDir)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtProg)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtComm)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtPermData1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtTipoOpere)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1248, 893)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Informazioni generali"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txbSitoMappale)
        Me.GroupBox3.Controls.Add(Me.Label76)
        Me.GroupBox3.Controls.Add(Me.Label78)
        Me.GroupBox3.Controls.Add(Me.Label80)
        Me.GroupBox3.Controls.Add(Me.Label82)
        Me.GroupBox3.Controls.Add(Me.Label83)
        Me.GroupBox3.Controls.Add(Me.txbSitoSezione)
        Me.GroupBox3.Controls.Add(Me.txbSitoFoglio)
        Me.GroupBox3.Controls.Add(Me.txbSitoParticella)
        Me.GroupBox3.Controls.Add(Me.txbSitoSubalterni)
        Me.GroupBox3.Location = New System.Drawing.Point(519, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(477, 287)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sito in"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(457, 26)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "(specificare l'ubicazione o, in alternativa indicare che è da edificare nel terren" &
    "o di cui si riportano" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gli estremi del censimento al Nuovo Catasto Urbano) "
        '
        'txbSitoMappale
        '
        Me.txbSitoMappale.Location = New System.Drawing.Point(93, 63)
        Me.txbSitoMappale.Name = "txbSitoMappale"
        Me.txbSitoMappale.Size = New System.Drawing.Size(131, 20)
        Me.txbSitoMappale.TabIndex = 0
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(9, 67)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(51, 13)
        Me.Label76.TabIndex = 22
        Me.Label76.Text = "Mappale:"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(9, 112)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(48, 13)
        Me.Label78.TabIndex = 23
        Me.Label78.Text = "Sezione:"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(9, 201)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(53, 13)
        Me.Label80.TabIndex = 24
        Me.Label80.Text = "Particella:"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(9, 156)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(38, 13)
        Me.Label82.TabIndex = 25
        Me.Label82.Text = "Foglio:"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(9, 247)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(57, 13)
        Me.Label83.TabIndex = 26
        Me.Label83.Text = "Subalterni:"
        '
        'txbSitoSezione
        '
        Me.txbSitoSezione.Location = New System.Drawing.Point(93, 110)
        Me.txbSitoSezione.Name = "txbSitoSezione"
        Me.txbSitoSezione.Size = New System.Drawing.Size(131, 20)
        Me.txbSitoSezione.TabIndex = 1
        '
        'txbSitoFoglio
        '
        Me.txbSitoFoglio.Location = New System.Drawing.Point(93, 153)
        Me.txbSitoFoglio.Name = "txbSitoFoglio"
        Me.txbSitoFoglio.Size = New System.Drawing.Size(131, 20)
        Me.txbSitoFoglio.TabIndex = 2
        '
        'txbSitoParticella
        '
        Me.txbSitoParticella.Location = New System.Drawing.Point(93, 198)
        Me.txbSitoParticella.Name = "txbSitoParticella"
        Me.txbSitoParticella.Size = New System.Drawing.Size(131, 20)
        Me.txbSitoParticella.TabIndex = 3
        '
        'txbSitoSubalterni
        '
        Me.txbSitoSubalterni.Location = New System.Drawing.Point(93, 244)
        Me.txbSitoSubalterni.Name = "txbSitoSubalterni"
        Me.txbSitoSubalterni.Size = New System.Drawing.Size(358, 20)
        Me.txbSitoSubalterni.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtUsoPubblNo)
        Me.GroupBox2.Controls.Add(Me.rbtUsoPubblSi)
        Me.GroupBox2.Location = New System.Drawing.Point(180, 92)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(127, 54)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Edificio a uso pubblico"
        '
        'rbtUsoPubblNo
        '
        Me.rbtUsoPubblNo.AutoSize = True
        Me.rbtUsoPubblNo.Location = New System.Drawing.Point(68, 23)
        Me.rbtUsoPubblNo.Name = "rbtUsoPubblNo"
        Me.rbtUsoPubblNo.Size = New System.Drawing.Size(37, 17)
        Me.rbtUsoPubblNo.TabIndex = 1
        Me.rbtUsoPubblNo.TabStop = True
        Me.rbtUsoPubblNo.Tag = "0"
        Me.rbtUsoPubblNo.Text = "no"
        Me.rbtUsoPubblNo.UseVisualStyleBackColor = True
        '
        'rbtUsoPubblSi
        '
        Me.rbtUsoPubblSi.AutoSize = True
        Me.rbtUsoPubblSi.Location = New System.Drawing.Point(21, 23)
        Me.rbtUsoPubblSi.Name = "rbtUsoPubblSi"
        Me.rbtUsoPubblSi.Size = New System.Drawing.Size(32, 17)
        Me.rbtUsoPubblSi.TabIndex = 0
        Me.rbtUsoPubblSi.TabStop = True
        Me.rbtUsoPubblSi.Tag = "1"
        Me.rbtUsoPubblSi.Text = "sì"
        Me.rbtUsoPubblSi.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtPubblNo)
        Me.GroupBox1.Controls.Add(Me.rbtPubblSi)
        Me.GroupBox1.Location = New System.Drawing.Point(37, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(127, 54)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Edificio pubblico"
        '
        'rbtPubblNo
        '
        Me.rbtPubblNo.AutoSize = True
        Me.rbtPubblNo.Location = New System.Drawing.Point(68, 23)
        Me.rbtPubblNo.Name = "rbtPubblNo"
        Me.rbtPubblNo.Size = New System.Drawing.Size(37, 17)
        Me.rbtPubblNo.TabIndex = 1
        Me.rbtPubblNo.TabStop = True
        Me.rbtPubblNo.Tag = "0"
        Me.rbtPubblNo.Text = "no"
        Me.rbtPubblNo.UseVisualStyleBackColor = True
        '
        'rbtPubblSi
        '
        Me.rbtPubblSi.AutoSize = True
        Me.rbtPubblSi.Location = New System.Drawing.Point(21, 23)
        Me.rbtPubblSi.Name = "rbtPubblSi"
        Me.rbtPubblSi.Size = New System.Drawing.Size(32, 17)
        Me.rbtPubblSi.TabIndex = 0
        Me.rbtPubblSi.TabStop = True
        Me.rbtPubblSi.Tag = "1"
        Me.rbtPubblSi.Text = "sì"
        Me.rbtPubblSi.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(401, 266)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 54
        Me.Label11.Text = "del"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(328, 266)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "n"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(401, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "del"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(328, 220)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "n"
        '
        'txtTecnicoAttestato
        '
        Me.txtTecnicoAttestato.Location = New System.Drawing.Point(519, 579)
        Me.txtTecnicoAttestato.Name = "txtTecnicoAttestato"
        Me.txtTecnicoAttestato.Size = New System.Drawing.Size(477, 20)
        Me.txtTecnicoAttestato.TabIndex = 16
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(31, 582)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(390, 13)
        Me.Label92.TabIndex = 49
        Me.Label92.Text = "Tecnico incaricato per la redazione dell’Attestato di Prestazione Energetica (APE" &
    ")"
        '
        'txtDirIllum
        '
        Me.txtDirIllum.Location = New System.Drawing.Point(519, 535)
        Me.txtDirIllum.Name = "txtDirIllum"
        Me.txtDirIllum.Size = New System.Drawing.Size(477, 20)
        Me.txtDirIllum.TabIndex = 15
        '
        'txtProgIllum
        '
        Me.txtProgIllum.Location = New System.Drawing.Point(519, 491)
        Me.txtProgIllum.Name = "txtProgIllum"
        Me.txtProgIllum.Size = New System.Drawing.Size(477, 20)
        Me.txtProgIllum.TabIndex = 14
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(31, 538)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(278, 13)
        Me.Label91.TabIndex = 46
        Me.Label91.Text = "Direttore(i) dei lavori dei sistemi di illuminazione dell'edificio"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(31, 494)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(243, 13)
        Me.Label90.TabIndex = 45
        Me.Label90.Text = "Progettista(i) dei sistemi di illuminazione dell'edificio"
        '
        'txbUnitaImmob
        '
        Me.txbUnitaImmob.Location = New System.Drawing.Point(425, 114)
        Me.txbUnitaImmob.Name = "txbUnitaImmob"
        Me.txbUnitaImmob.Size = New System.Drawing.Size(50, 20)
        Me.txbUnitaImmob.TabIndex = 3
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(349, 108)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(70, 26)
        Me.Label89.TabIndex = 43
        Me.Label89.Text = "Numero unità" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "immobiliari:"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(401, 174)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(21, 13)
        Me.Label87.TabIndex = 40
        Me.Label87.Text = "del"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(328, 174)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(13, 13)
        Me.Label86.TabIndex = 39
        Me.Label86.Text = "n"
        '
        'txtPermData3
        '
        Me.txtPermData3.Location = New System.Drawing.Point(425, 263)
        Me.txtPermData3.Name = "txtPermData3"
        Me.txtPermData3.Size = New System.Drawing.Size(50, 20)
        Me.txtPermData3.TabIndex = 9
        Me.txtPermData3.Tag = "3"
        '
        'txtPermN3
        '
        Me.txtPermN3.Location = New System.Drawing.Point(347, 263)
        Me.txtPermN3.Name = "txtPermN3"
        Me.txtPermN3.Size = New System.Drawing.Size(37, 20)
        Me.txtPermN3.TabIndex = 8
        Me.txtPermN3.Tag = "3"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(33, 266)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(264, 13)
        Me.Label85.TabIndex = 36
        Me.Label85.Text = "Variante Permesso di Costruire/ DIA/ SCIA / CIL o CIA"
        '
        'txtPermData2
        '
        Me.txtPermData2.Location = New System.Drawing.Point(425, 217)
        Me.txtPermData2.Name = "txtPermData2"
        Me.txtPermData2.Size = New System.Drawing.Size(50, 20)
        Me.txtPermData2.TabIndex = 7
        Me.txtPermData2.Tag = "2"
        '
        'txtPermN2
        '
        Me.txtPermN2.Location = New System.Drawing.Point(347, 217)
        Me.txtPermN2.Name = "txtPermN2"
        Me.txtPermN2.Size = New System.Drawing.Size(37, 20)
        Me.txtPermN2.TabIndex = 6
        Me.txtPermN2.Tag = "2"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(34, 220)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(225, 13)
        Me.Label84.TabIndex = 33
        Me.Label84.Text = "Permesso di Costruire / DIA/ SCIA / CIL o CIA"
        '
        'txtPermN1
        '
        Me.txtPermN1.Location = New System.Drawing.Point(347, 171)
        Me.txtPermN1.Name = "txtPermN1"
        Me.txtPermN1.Size = New System.Drawing.Size(37, 20)
        Me.txtPermN1.TabIndex = 4
        Me.txtPermN1.Tag = "1"
        '
        'txtDir
        '
        Me.txtDir.Location = New System.Drawing.Point(519, 447)
        Me.txtDir.Name = "txtDir"
        Me.txtDir.Size = New System.Drawing.Size(477, 20)
        Me.txtDir.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 441)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(468, 26)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Direttore(i) dei lavori degli impianti di climatizzazione (invernale ed estiva - s" &
    "pecificare se differenti), " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell’isolamento termico e del sistema di ricambio dell’aria dell'edificio "
        '
        'txtProg
        '
        Me.txtProg.Location = New System.Drawing.Point(519, 403)
        Me.txtProg.Name = "txtProg"
        Me.txtProg.Size = New System.Drawing.Size(477, 20)
        Me.txtProg.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(31, 397)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(430, 26)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Progettista(i) degli impianti di climatizzazione (invernale ed estiva - specifica" &
    "re se differenti)," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell’isolamento termico e del sistema di ricambio dell’aria dell'edificio "
        '
        'txtComm
        '
        Me.txtComm.Location = New System.Drawing.Point(519, 359)
        Me.txtComm.Name = "txtComm"
        Me.txtComm.Size = New System.Drawing.Size(477, 20)
        Me.txtComm.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(31, 362)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Committente:"
        '
        'txtPermData1
        '
        Me.txtPermData1.Location = New System.Drawing.Point(425, 171)
        Me.txtPermData1.Name = "txtPermData1"
        Me.txtPermData1.Size = New System.Drawing.Size(50, 20)
        Me.txtPermData1.TabIndex = 5
        Me.txtPermData1.Tag = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 174)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Richiesta del permesso di costruire"
        '
        'txtTipoOpere
        '
        Me.txtTipoOpere.Location = New System.Drawing.Point(37, 42)
        Me.txtTipoOpere.Multiline = True
        Me.txtTipoOpere.Name = "txtTipoOpere"
        Me.txtTipoOpere.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTipoOpere.Size = New System.Drawing.Size(444, 35)
        Me.txtTipoOpere.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(278, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Progetto per la realizzazione di (specificare il tipo di opere)"
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.grpVerEstive)
        Me.TabPage2.Controls.Add(Me.grpRegol)
        Me.TabPage2.Controls.Add(Me.grpFontiRinn)
        Me.TabPage2.Controls.Add(Me.grpContab)
        Me.TabPage2.Controls.Add(Me.grpBacs)
        Me.TabPage2.Controls.Add(Me.grpMisEnergia)
        Me.TabPage2.Controls.Add(Me.grpTelerisc)
        Me.TabPage2.Controls.Add(Me.grpRifl)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1248, 893)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dati tecnici e costruttivi dell'edificio"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpVerEstive
        '
        Me.grpVerEstive.Controls.Add(Me.pnlC)
        Me.grpVerEstive.Controls.Add(Me.Label115)
        Me.grpVerEstive.Controls.Add(Me.txbValutazioneVetrate)
        Me.grpVerEstive.Location = New System.Drawing.Point(17, 541)
        Me.grpVerEstive.Name = "grpVerEstive"
        Me.grpVerEstive.Size = New System.Drawing.Size(477, 178)
        Me.grpVerEstive.TabIndex = 3
        Me.grpVerEstive.TabStop = False
        Me.grpVerEstive.Visible = False
        '
        'pnlC
        '
        Me.pnlC.Controls.Add(Me.btnInfo)
        Me.pnlC.Controls.Add(Me.txbLetteraC)
        Me.pnlC.Controls.Add(Me.Label116)
        Me.pnlC.Location = New System.Drawing.Point(5, 87)
        Me.pnlC.Name = "pnlC"
        Me.pnlC.Size = New System.Drawing.Size(465, 85)
        Me.pnlC.TabIndex = 187
        Me.pnlC.Visible = False
        '
        'btnInfo
        '
        Me.btnInfo.BackgroundImage = CType(resources.GetObject("btnInfo.BackgroundImage"), System.Drawing.Image)
        Me.btnInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnInfo.Location = New System.Drawing.Point(418, 6)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(35, 35)
        Me.btnInfo.TabIndex = 186
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'txbLetteraC
        '
        Me.txbLetteraC.Location = New System.Drawing.Point(8, 47)
        Me.txbLetteraC.Multiline = True
        Me.txbLetteraC.Name = "txbLetteraC"
        Me.txbLetteraC.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbLetteraC.Size = New System.Drawing.Size(450, 35)
        Me.txbLetteraC.TabIndex = 185
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(5, 6)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(420, 35)
        Me.Label116.TabIndex = 184
        Me.Label116.Text = "Verifiche di cui alla lettera c) del punto 3.3.4 del decreto di cui all’articolo 4" &
    ", comma 1 del decreto legislativo 192/2005 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " "
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(13, 19)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(334, 13)
        Me.Label115.TabIndex = 183
        Me.Label115.Text = "Valutazione sull’efficacia dei sistemi schermanti delle superfici vetrate "
        '
        'txbValutazioneVetrate
        '
        Me.txbValutazioneVetrate.Location = New System.Drawing.Point(13, 35)
        Me.txbValutazioneVetrate.Multiline = True
        Me.txbValutazioneVetrate.Name = "txbValutazioneVetrate"
        Me.txbValutazioneVetrate.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbValutazioneVetrate.Size = New System.Drawing.Size(450, 35)
        Me.txbValutazioneVetrate.TabIndex = 182
        '
        'grpRegol
        '
        Me.grpRegol.Controls.Add(Me.pnlCompensNo)
        Me.grpRegol.Controls.Add(Me.rbnCompensazSi)
        Me.grpRegol.Controls.Add(Me.rbnCompensazNo)
        Me.grpRegol.Controls.Add(Me.Label113)
        Me.grpRegol.Controls.Add(Me.pnlValvole)
        Me.grpRegol.Controls.Add(Me.pnlRegAutom)
        Me.grpRegol.Location = New System.Drawing.Point(506, 48)
        Me.grpRegol.Name = "grpRegol"
        Me.grpRegol.Size = New System.Drawing.Size(480, 305)
        Me.grpRegol.TabIndex = 4
        Me.grpRegol.TabStop = False
        '
        'pnlCompensNo
        '
        Me.pnlCompensNo.Controls.Add(Me.txbNoRegolazAutomatica)
        Me.pnlCompensNo.Controls.Add(Me.Label114)
        Me.pnlCompensNo.Location = New System.Drawing.Point(8, 219)
        Me.pnlCompensNo.Name = "pnlCompensNo"
        Me.pnlCompensNo.Size = New System.Drawing.Size(468, 62)
        Me.pnlCompensNo.TabIndex = 197
        '
        'txbNoRegolazAutomatica
        '
        Me.txbNoRegolazAutomatica.Location = New System.Drawing.Point(7, 20)
        Me.txbNoRegolazAutomatica.Multiline = True
        Me.txbNoRegolazAutomatica.Name = "txbNoRegolazAutomatica"
        Me.txbNoRegolazAutomatica.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbNoRegolazAutomatica.Size = New System.Drawing.Size(450, 35)
        Me.txbNoRegolazAutomatica.TabIndex = 196
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(2, 4)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(355, 13)
        Me.Label114.TabIndex = 195
        Me.Label114.Text = "Documentare le ragioni tecniche che hanno portato alla non utilizzazione: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'rbnCompensazSi
        '
        Me.rbnCompensazSi.AutoSize = True
        Me.rbnCompensazSi.Location = New System.Drawing.Point(386, 199)
        Me.rbnCompensazSi.Name = "rbnCompensazSi"
        Me.rbnCompensazSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnCompensazSi.TabIndex = 193
        Me.rbnCompensazSi.TabStop = True
        Me.rbnCompensazSi.Tag = "1"
        Me.rbnCompensazSi.Text = "si"
        Me.rbnCompensazSi.UseVisualStyleBackColor = True
        '
        'rbnCompensazNo
        '
        Me.rbnCompensazNo.AutoSize = True
        Me.rbnCompensazNo.Location = New System.Drawing.Point(424, 199)
        Me.rbnCompensazNo.Name = "rbnCompensazNo"
        Me.rbnCompensazNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnCompensazNo.TabIndex = 194
        Me.rbnCompensazNo.TabStop = True
        Me.rbnCompensazNo.Tag = "0"
        Me.rbnCompensazNo.Text = "no"
        Me.rbnCompensazNo.UseVisualStyleBackColor = True
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(9, 168)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(458, 39)
        Me.Label113.TabIndex = 192
        Me.Label113.Text = resources.GetString("Label113.Text")
        '
        'pnlValvole
        '
        Me.pnlValvole.Controls.Add(Me.rbtValvSi)
        Me.pnlValvole.Controls.Add(Me.rbtValvNo)
        Me.pnlValvole.Controls.Add(Me.Label50)
        Me.pnlValvole.Controls.Add(Me.pnlValvSi)
        Me.pnlValvole.Location = New System.Drawing.Point(5, 33)
        Me.pnlValvole.Name = "pnlValvole"
        Me.pnlValvole.Size = New System.Drawing.Size(470, 111)
        Me.pnlValvole.TabIndex = 198
        '
        'rbtValvSi
        '
        Me.rbtValvSi.AutoSize = True
        Me.rbtValvSi.Location = New System.Drawing.Point(383, 25)
        Me.rbtValvSi.Name = "rbtValvSi"
        Me.rbtValvSi.Size = New System.Drawing.Size(32, 17)
        Me.rbtValvSi.TabIndex = 199
        Me.rbtValvSi.TabStop = True
        Me.rbtValvSi.Tag = "1"
        Me.rbtValvSi.Text = "si"
        Me.rbtValvSi.UseVisualStyleBackColor = True
        '
        'rbtValvNo
        '
        Me.rbtValvNo.AutoSize = True
        Me.rbtValvNo.Location = New System.Drawing.Point(421, 25)
        Me.rbtValvNo.Name = "rbtValvNo"
        Me.rbtValvNo.Size = New System.Drawing.Size(37, 17)
        Me.rbtValvNo.TabIndex = 200
        Me.rbtValvNo.TabStop = True
        Me.rbtValvNo.Tag = "0"
        Me.rbtValvNo.Text = "no"
        Me.rbtValvNo.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 9)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(441, 26)
        Me.Label50.TabIndex = 198
        Me.Label50.Text = "Adozione di valvole termostatiche o altro sistema di termoregolazione per singolo" &
    " ambiente o " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "singola unità immobiliare"
        '
        'pnlValvSi
        '
        Me.pnlValvSi.Controls.Add(Me.txtDescrValv)
        Me.pnlValvSi.Controls.Add(Me.Label18)
        Me.pnlValvSi.Location = New System.Drawing.Point(5, 47)
        Me.pnlValvSi.Name = "pnlValvSi"
        Me.pnlValvSi.Size = New System.Drawing.Size(461, 60)
        Me.pnlValvSi.TabIndex = 201
        '
        'txtDescrValv
        '
        Me.txtDescrValv.Location = New System.Drawing.Point(7, 20)
        Me.txtDescrValv.Multiline = True
        Me.txtDescrValv.Name = "txtDescrValv"
        Me.txtDescrValv.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescrValv.Size = New System.Drawing.Size(450, 35)
        Me.txtDescrValv.TabIndex = 196
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(2, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(184, 13)
        Me.Label18.TabIndex = 195
        Me.Label18.Text = "Descrizione e caratteristiche principali" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'pnlRegAutom
        '
        Me.pnlRegAutom.Controls.Add(Me.rbnRegAutomNo)
        Me.pnlRegAutom.Controls.Add(Me.rbnRegAutomSi)
        Me.pnlRegAutom.Controls.Add(Me.Label112)
        Me.pnlRegAutom.Location = New System.Drawing.Point(5, 33)
        Me.pnlRegAutom.Name = "pnlRegAutom"
        Me.pnlRegAutom.Size = New System.Drawing.Size(470, 42)
        Me.pnlRegAutom.TabIndex = 0
        '
        'rbnRegAutomNo
        '
        Me.rbnRegAutomNo.AutoSize = True
        Me.rbnRegAutomNo.Location = New System.Drawing.Point(419, 21)
        Me.rbnRegAutomNo.Name = "rbnRegAutomNo"
        Me.rbnRegAutomNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnRegAutomNo.TabIndex = 191
        Me.rbnRegAutomNo.TabStop = True
        Me.rbnRegAutomNo.Tag = "0"
        Me.rbnRegAutomNo.Text = "no"
        Me.rbnRegAutomNo.UseVisualStyleBackColor = True
        '
        'rbnRegAutomSi
        '
        Me.rbnRegAutomSi.AutoSize = True
        Me.rbnRegAutomSi.Location = New System.Drawing.Point(381, 21)
        Me.rbnRegAutomSi.Name = "rbnRegAutomSi"
        Me.rbnRegAutomSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnRegAutomSi.TabIndex = 190
        Me.rbnRegAutomSi.TabStop = True
        Me.rbnRegAutomSi.Tag = "1"
        Me.rbnRegAutomSi.Text = "si"
        Me.rbnRegAutomSi.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(5, 5)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(457, 26)
        Me.Label112.TabIndex = 189
        Me.Label112.Text = "Adozione sistemi di regolazione automatica della temperatura ambiente singoli loc" &
    "ali o nelle zone" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "termiche servite da impianti di climatizzazione invernale "
        '
        'grpFontiRinn
        '
        Me.grpFontiRinn.Controls.Add(Me.txbDescrImpiantiRinnovabili)
        Me.grpFontiRinn.Controls.Add(Me.Label111)
        Me.grpFontiRinn.Location = New System.Drawing.Point(506, 637)
        Me.grpFontiRinn.Name = "grpFontiRinn"
        Me.grpFontiRinn.Size = New System.Drawing.Size(480, 82)
        Me.grpFontiRinn.TabIndex = 7
        Me.grpFontiRinn.TabStop = False
        Me.grpFontiRinn.Visible = False
        '
        'txbDescrImpiantiRinnovabili
        '
        Me.txbDescrImpiantiRinnovabili.Location = New System.Drawing.Point(15, 37)
        Me.txbDescrImpiantiRinnovabili.Multiline = True
        Me.txbDescrImpiantiRinnovabili.Name = "txbDescrImpiantiRinnovabili"
        Me.txbDescrImpiantiRinnovabili.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbDescrImpiantiRinnovabili.Size = New System.Drawing.Size(450, 35)
        Me.txbDescrImpiantiRinnovabili.TabIndex = 188
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(13, 16)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(304, 13)
        Me.Label111.TabIndex = 187
        Me.Label111.Text = "Descrizione e potenza degli impianti alimentati a fonti rinnovabili"
        '
        'grpContab
        '
        Me.grpContab.Controls.Add(Me.Panel2)
        Me.grpContab.Controls.Add(Me.Label107)
        Me.grpContab.Controls.Add(Me.Label106)
        Me.grpContab.Controls.Add(Me.Label105)
        Me.grpContab.Controls.Add(Me.Panel1)
        Me.grpContab.Controls.Add(Me.Panel3)
        Me.grpContab.Controls.Add(Me.pnlContabNo)
        Me.grpContab.Location = New System.Drawing.Point(506, 472)
        Me.grpContab.Name = "grpContab"
        Me.grpContab.Size = New System.Drawing.Size(480, 164)
        Me.grpContab.TabIndex = 6
        Me.grpContab.TabStop = False
        Me.grpContab.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbtContabFreddoInd)
        Me.Panel2.Controls.Add(Me.rbtContabFreddoNo)
        Me.Panel2.Controls.Add(Me.rbtContabFreddoDir)
        Me.Panel2.Location = New System.Drawing.Point(259, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(209, 19)
        Me.Panel2.TabIndex = 135
        '
        'rbtContabFreddoInd
        '
        Me.rbtContabFreddoInd.AutoSize = True
        Me.rbtContabFreddoInd.Location = New System.Drawing.Point(89, 0)
        Me.rbtContabFreddoInd.Name = "rbtContabFreddoInd"
        Me.rbtContabFreddoInd.Size = New System.Drawing.Size(75, 17)
        Me.rbtContabFreddoInd.TabIndex = 133
        Me.rbtContabFreddoInd.TabStop = True
        Me.rbtContabFreddoInd.Tag = "1"
        Me.rbtContabFreddoInd.Text = "sì, indiretta"
        Me.rbtContabFreddoInd.UseVisualStyleBackColor = True
        '
        'rbtContabFreddoNo
        '
        Me.rbtContabFreddoNo.AutoSize = True
        Me.rbtContabFreddoNo.Location = New System.Drawing.Point(168, 0)
        Me.rbtContabFreddoNo.Name = "rbtContabFreddoNo"
        Me.rbtContabFreddoNo.Size = New System.Drawing.Size(37, 17)
        Me.rbtContabFreddoNo.TabIndex = 127
        Me.rbtContabFreddoNo.TabStop = True
        Me.rbtContabFreddoNo.Tag = "0"
        Me.rbtContabFreddoNo.Text = "no"
        Me.rbtContabFreddoNo.UseVisualStyleBackColor = True
        '
        'rbtContabFreddoDir
        '
        Me.rbtContabFreddoDir.AutoSize = True
        Me.rbtContabFreddoDir.Location = New System.Drawing.Point(17, 0)
        Me.rbtContabFreddoDir.Name = "rbtContabFreddoDir"
        Me.rbtContabFreddoDir.Size = New System.Drawing.Size(67, 17)
        Me.rbtContabFreddoDir.TabIndex = 126
        Me.rbtContabFreddoDir.TabStop = True
        Me.rbtContabFreddoDir.Tag = "2"
        Me.rbtContabFreddoDir.Text = "sì, diretta"
        Me.rbtContabFreddoDir.UseVisualStyleBackColor = True
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(13, 64)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(245, 13)
        Me.Label107.TabIndex = 123
        Me.Label107.Text = "Adozione di sistemi di contabilizzazione dell’A.C.S. "
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(13, 42)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(243, 13)
        Me.Label106.TabIndex = 122
        Me.Label106.Text = "Adozione di sistemi di contabilizzazione del freddo "
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(13, 20)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(239, 13)
        Me.Label105.TabIndex = 119
        Me.Label105.Text = "Adozione di sistemi di contabilizzazione del calore"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtContabCaloreInd)
        Me.Panel1.Controls.Add(Me.rbtContabCaloreDir)
        Me.Panel1.Controls.Add(Me.rbtContabCaloreNo)
        Me.Panel1.Location = New System.Drawing.Point(257, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(213, 26)
        Me.Panel1.TabIndex = 134
        '
        'rbtContabCaloreInd
        '
        Me.rbtContabCaloreInd.AutoSize = True
        Me.rbtContabCaloreInd.Location = New System.Drawing.Point(91, 7)
        Me.rbtContabCaloreInd.Name = "rbtContabCaloreInd"
        Me.rbtContabCaloreInd.Size = New System.Drawing.Size(75, 17)
        Me.rbtContabCaloreInd.TabIndex = 131
        Me.rbtContabCaloreInd.TabStop = True
        Me.rbtContabCaloreInd.Tag = "1"
        Me.rbtContabCaloreInd.Text = "sì, indiretta"
        Me.rbtContabCaloreInd.UseVisualStyleBackColor = True
        '
        'rbtContabCaloreDir
        '
        Me.rbtContabCaloreDir.AutoSize = True
        Me.rbtContabCaloreDir.Location = New System.Drawing.Point(19, 7)
        Me.rbtContabCaloreDir.Name = "rbtContabCaloreDir"
        Me.rbtContabCaloreDir.Size = New System.Drawing.Size(67, 17)
        Me.rbtContabCaloreDir.TabIndex = 120
        Me.rbtContabCaloreDir.TabStop = True
        Me.rbtContabCaloreDir.Tag = "2"
        Me.rbtContabCaloreDir.Text = "sì, diretta"
        Me.rbtContabCaloreDir.UseVisualStyleBackColor = True
        '
        'rbtContabCaloreNo
        '
        Me.rbtContabCaloreNo.AutoSize = True
        Me.rbtContabCaloreNo.Location = New System.Drawing.Point(170, 7)
        Me.rbtContabCaloreNo.Name = "rbtContabCaloreNo"
        Me.rbtContabCaloreNo.Size = New System.Drawing.Size(37, 17)
        Me.rbtContabCaloreNo.TabIndex = 121
        Me.rbtContabCaloreNo.TabStop = True
        Me.rbtContabCaloreNo.Tag = "0"
        Me.rbtContabCaloreNo.Text = "no"
        Me.rbtContabCaloreNo.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rbtContabAcsDir)
        Me.Panel3.Controls.Add(Me.rbtContabAcsInd)
        Me.Panel3.Controls.Add(Me.rbtContabAcsNo)
        Me.Panel3.Location = New System.Drawing.Point(258, 61)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(212, 22)
        Me.Panel3.TabIndex = 136
        '
        'rbtContabAcsDir
        '
        Me.rbtContabAcsDir.AutoSize = True
        Me.rbtContabAcsDir.Location = New System.Drawing.Point(18, 1)
        Me.rbtContabAcsDir.Name = "rbtContabAcsDir"
        Me.rbtContabAcsDir.Size = New System.Drawing.Size(67, 17)
        Me.rbtContabAcsDir.TabIndex = 124
        Me.rbtContabAcsDir.TabStop = True
        Me.rbtContabAcsDir.Tag = "2"
        Me.rbtContabAcsDir.Text = "sì, diretta"
        Me.rbtContabAcsDir.UseVisualStyleBackColor = True
        '
        'rbtContabAcsInd
        '
        Me.rbtContabAcsInd.AutoSize = True
        Me.rbtContabAcsInd.Location = New System.Drawing.Point(90, 1)
        Me.rbtContabAcsInd.Name = "rbtContabAcsInd"
        Me.rbtContabAcsInd.Size = New System.Drawing.Size(75, 17)
        Me.rbtContabAcsInd.TabIndex = 132
        Me.rbtContabAcsInd.TabStop = True
        Me.rbtContabAcsInd.Tag = "1"
        Me.rbtContabAcsInd.Text = "sì, indiretta"
        Me.rbtContabAcsInd.UseVisualStyleBackColor = True
        '
        'rbtContabAcsNo
        '
        Me.rbtContabAcsNo.AutoSize = True
        Me.rbtContabAcsNo.Location = New System.Drawing.Point(169, 1)
        Me.rbtContabAcsNo.Name = "rbtContabAcsNo"
        Me.rbtContabAcsNo.Size = New System.Drawing.Size(37, 17)
        Me.rbtContabAcsNo.TabIndex = 125
        Me.rbtContabAcsNo.TabStop = True
        Me.rbtContabAcsNo.Tag = "0"
        Me.rbtContabAcsNo.Text = "no"
        Me.rbtContabAcsNo.UseVisualStyleBackColor = True
        '
        'pnlContabNo
        '
        Me.pnlContabNo.Controls.Add(Me.txbContabNO)
        Me.pnlContabNo.Controls.Add(Me.Label17)
        Me.pnlContabNo.Location = New System.Drawing.Point(6, 87)
        Me.pnlContabNo.Name = "pnlContabNo"
        Me.pnlContabNo.Size = New System.Drawing.Size(468, 71)
        Me.pnlContabNo.TabIndex = 138
        '
        'txbContabNO
        '
        Me.txbContabNO.Location = New System.Drawing.Point(9, 34)
        Me.txbContabNO.Multiline = True
        Me.txbContabNO.Name = "txbContabNO"
        Me.txbContabNO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbContabNO.Size = New System.Drawing.Size(450, 35)
        Me.txbContabNO.TabIndex = 130
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(7, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(457, 26)
        Me.Label17.TabIndex = 129
        Me.Label17.Text = "Riportare le ragioni tecnico-economiche che hanno portato al non utilizzo di un s" &
    "istema diretto e definire quale sistema di contabilizzazione è stato utilizzato:" &
    " "
        '
        'grpBacs
        '
        Me.grpBacs.Controls.Add(Me.Label47)
        Me.grpBacs.Controls.Add(Me.txbClasseBacs)
        Me.grpBacs.Controls.Add(Me.Label14)
        Me.grpBacs.Location = New System.Drawing.Point(15, 472)
        Me.grpBacs.Name = "grpBacs"
        Me.grpBacs.Size = New System.Drawing.Size(480, 67)
        Me.grpBacs.TabIndex = 2
        Me.grpBacs.TabStop = False
        Me.grpBacs.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(255, 40)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(186, 13)
        Me.Label47.TabIndex = 98
        Me.Label47.Text = "(min = classe B norma UNI EN 15232)"
        '
        'txbClasseBacs
        '
        Me.txbClasseBacs.Location = New System.Drawing.Point(194, 37)
        Me.txbClasseBacs.Name = "txbClasseBacs"
        Me.txbClasseBacs.Size = New System.Drawing.Size(50, 20)
        Me.txbClasseBacs.TabIndex = 97
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(15, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(452, 27)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "Livello di automazione per il controllo la regolazione e la gestione delle tecnolo" &
    "gie dell’edificio e degli impianti termici (BACS), classe:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'grpMisEnergia
        '
        Me.grpMisEnergia.Controls.Add(Me.pnlMis)
        Me.grpMisEnergia.Controls.Add(Me.rbnMisEnergiaNo)
        Me.grpMisEnergia.Controls.Add(Me.rbnMisEnergiaSi)
        Me.grpMisEnergia.Controls.Add(Me.Label103)
        Me.grpMisEnergia.Location = New System.Drawing.Point(506, 359)
        Me.grpMisEnergia.Name = "grpMisEnergia"
        Me.grpMisEnergia.Size = New System.Drawing.Size(480, 110)
        Me.grpMisEnergia.TabIndex = 5
        Me.grpMisEnergia.TabStop = False
        Me.grpMisEnergia.Visible = False
        '
        'pnlMis
        '
        Me.pnlMis.Controls.Add(Me.txbMisEnergia)
        Me.pnlMis.Controls.Add(Me.Label104)
        Me.pnlMis.Location = New System.Drawing.Point(10, 49)
        Me.pnlMis.Name = "pnlMis"
        Me.pnlMis.Size = New System.Drawing.Size(460, 57)
        Me.pnlMis.TabIndex = 137
        Me.pnlMis.Visible = False
        '
        'txbMisEnergia
        '
        Me.txbMisEnergia.Location = New System.Drawing.Point(5, 19)
        Me.txbMisEnergia.Multiline = True
        Me.txbMisEnergia.Name = "txbMisEnergia"
        Me.txbMisEnergia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbMisEnergia.Size = New System.Drawing.Size(450, 35)
        Me.txbMisEnergia.TabIndex = 118
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(3, 3)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(187, 13)
        Me.Label104.TabIndex = 117
        Me.Label104.Text = "Descrizione e caratteristiche principali:"
        '
        'rbnMisEnergiaNo
        '
        Me.rbnMisEnergiaNo.AutoSize = True
        Me.rbnMisEnergiaNo.Location = New System.Drawing.Point(424, 21)
        Me.rbnMisEnergiaNo.Name = "rbnMisEnergiaNo"
        Me.rbnMisEnergiaNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnMisEnergiaNo.TabIndex = 116
        Me.rbnMisEnergiaNo.TabStop = True
        Me.rbnMisEnergiaNo.Tag = "0"
        Me.rbnMisEnergiaNo.Text = "no"
        Me.rbnMisEnergiaNo.UseVisualStyleBackColor = True
        '
        'rbnMisEnergiaSi
        '
        Me.rbnMisEnergiaSi.AutoSize = True
        Me.rbnMisEnergiaSi.Location = New System.Drawing.Point(386, 21)
        Me.rbnMisEnergiaSi.Name = "rbnMisEnergiaSi"
        Me.rbnMisEnergiaSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnMisEnergiaSi.TabIndex = 115
        Me.rbnMisEnergiaSi.TabStop = True
        Me.rbnMisEnergiaSi.Tag = "1"
        Me.rbnMisEnergiaSi.Text = "si"
        Me.rbnMisEnergiaSi.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(13, 25)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(228, 13)
        Me.Label103.TabIndex = 114
        Me.Label103.Text = "Adozione di misuratori d’energia (Energy Meter)"
        '
        'grpTelerisc
        '
        Me.grpTelerisc.Controls.Add(Me.lblTeleriscNo)
        Me.grpTelerisc.Controls.Add(Me.rbnTeleriscaldamentoSi)
        Me.grpTelerisc.Controls.Add(Me.Label148)
        Me.grpTelerisc.Controls.Add(Me.txbMotivTeleRisc)
        Me.grpTelerisc.Controls.Add(Me.lblTeleriscSi)
        Me.grpTelerisc.Controls.Add(Me.rbnTeleriscaldamentoNo)
        Me.grpTelerisc.Location = New System.Drawing.Point(15, 359)
        Me.grpTelerisc.Name = "grpTelerisc"
        Me.grpTelerisc.Size = New System.Drawing.Size(481, 110)
        Me.grpTelerisc.TabIndex = 1
        Me.grpTelerisc.TabStop = False
        Me.grpTelerisc.Visible = False
        '
        'lblTeleriscNo
        '
        Me.lblTeleriscNo.AutoSize = True
        Me.lblTeleriscNo.Location = New System.Drawing.Point(12, 52)
        Me.lblTeleriscNo.Name = "lblTeleriscNo"
        Me.lblTeleriscNo.Size = New System.Drawing.Size(261, 13)
        Me.lblTeleriscNo.TabIndex = 99
        Me.lblTeleriscNo.Text = "Inserire la motivazione della mancata predisposizione: "
        '
        'rbnTeleriscaldamentoSi
        '
        Me.rbnTeleriscaldamentoSi.AutoSize = True
        Me.rbnTeleriscaldamentoSi.Location = New System.Drawing.Point(367, 25)
        Me.rbnTeleriscaldamentoSi.Name = "rbnTeleriscaldamentoSi"
        Me.rbnTeleriscaldamentoSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnTeleriscaldamentoSi.TabIndex = 94
        Me.rbnTeleriscaldamentoSi.TabStop = True
        Me.rbnTeleriscaldamentoSi.Tag = "1"
        Me.rbnTeleriscaldamentoSi.Text = "si"
        Me.rbnTeleriscaldamentoSi.UseVisualStyleBackColor = True
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(13, 27)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(338, 13)
        Me.Label148.TabIndex = 93
        Me.Label148.Text = "Presenza di reti di teleriscaldamento/raffreddamento a meno di 1000 m"
        '
        'txbMotivTeleRisc
        '
        Me.txbMotivTeleRisc.Location = New System.Drawing.Point(15, 68)
        Me.txbMotivTeleRisc.Multiline = True
        Me.txbMotivTeleRisc.Name = "txbMotivTeleRisc"
        Me.txbMotivTeleRisc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbMotivTeleRisc.Size = New System.Drawing.Size(450, 35)
        Me.txbMotivTeleRisc.TabIndex = 92
        '
        'lblTeleriscSi
        '
        Me.lblTeleriscSi.AutoSize = True
        Me.lblTeleriscSi.Location = New System.Drawing.Point(13, 52)
        Me.lblTeleriscSi.Name = "lblTeleriscSi"
        Me.lblTeleriscSi.Size = New System.Drawing.Size(411, 13)
        Me.lblTeleriscSi.TabIndex = 91
        Me.lblTeleriscSi.Text = "Descrivere le opere edili ed impiantistiche previste necessarie al collegamento a" &
    "lle reti:"
        Me.lblTeleriscSi.Visible = False
        '
        'rbnTeleriscaldamentoNo
        '
        Me.rbnTeleriscaldamentoNo.AutoSize = True
        Me.rbnTeleriscaldamentoNo.Location = New System.Drawing.Point(408, 25)
        Me.rbnTeleriscaldamentoNo.Name = "rbnTeleriscaldamentoNo"
        Me.rbnTeleriscaldamentoNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnTeleriscaldamentoNo.TabIndex = 90
        Me.rbnTeleriscaldamentoNo.TabStop = True
        Me.rbnTeleriscaldamentoNo.Tag = "0"
        Me.rbnTeleriscaldamentoNo.Text = "no"
        Me.rbnTeleriscaldamentoNo.UseVisualStyleBackColor = True
        '
        'grpRifl
        '
        Me.grpRifl.Controls.Add(Me.pnlRiflSi)
        Me.grpRifl.Controls.Add(Me.pnlRiflNo)
        Me.grpRifl.Controls.Add(Me.Panel5)
        Me.grpRifl.Controls.Add(Me.Panel4)
        Me.grpRifl.Controls.Add(Me.Label96)
        Me.grpRifl.Controls.Add(Me.pnlCliPassNo)
        Me.grpRifl.Controls.Add(Me.Label101)
        Me.grpRifl.Location = New System.Drawing.Point(15, 48)
        Me.grpRifl.Name = "grpRifl"
        Me.grpRifl.Size = New System.Drawing.Size(480, 305)
        Me.grpRifl.TabIndex = 0
        Me.grpRifl.TabStop = False
        '
        'pnlRiflSi
        '
        Me.pnlRiflSi.Controls.Add(Me.Label49)
        Me.pnlRiflSi.Controls.Add(Me.Label48)
        Me.pnlRiflSi.Controls.Add(Me.txbRiflSolareFalda)
        Me.pnlRiflSi.Controls.Add(Me.Label99)
        Me.pnlRiflSi.Controls.Add(Me.txbRiflSolarePiane)
        Me.pnlRiflSi.Controls.Add(Me.Label98)
        Me.pnlRiflSi.Controls.Add(Me.txbRiflettenzaDescr)
        Me.pnlRiflSi.Controls.Add(Me.Label97)
        Me.pnlRiflSi.Location = New System.Drawing.Point(6, 53)
        Me.pnlRiflSi.Name = "pnlRiflSi"
        Me.pnlRiflSi.Size = New System.Drawing.Size(460, 124)
        Me.pnlRiflSi.TabIndex = 1
        Me.pnlRiflSi.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(314, 99)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(37, 13)
        Me.Label49.TabIndex = 166
        Me.Label49.Text = "> 0.30"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(314, 68)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(37, 13)
        Me.Label48.TabIndex = 165
        Me.Label48.Text = "> 0.65"
        '
        'txbRiflSolareFalda
        '
        Me.txbRiflSolareFalda.Location = New System.Drawing.Point(242, 96)
        Me.txbRiflSolareFalda.Name = "txbRiflSolareFalda"
        Me.txbRiflSolareFalda.Size = New System.Drawing.Size(66, 20)
        Me.txbRiflSolareFalda.TabIndex = 2
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(3, 99)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(217, 13)
        Me.Label99.TabIndex = 105
        Me.Label99.Text = "Valore riflettenza solare per coperture a falda"
        '
        'txbRiflSolarePiane
        '
        Me.txbRiflSolarePiane.Location = New System.Drawing.Point(242, 65)
        Me.txbRiflSolarePiane.Name = "txbRiflSolarePiane"
        Me.txbRiflSolarePiane.Size = New System.Drawing.Size(66, 20)
        Me.txbRiflSolarePiane.TabIndex = 1
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(3, 68)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(211, 13)
        Me.Label98.TabIndex = 103
        Me.Label98.Text = "Valore riflettenza solare per coperture piane"
        '
        'txbRiflettenzaDescr
        '
        Me.txbRiflettenzaDescr.Location = New System.Drawing.Point(6, 19)
        Me.txbRiflettenzaDescr.Multiline = True
        Me.txbRiflettenzaDescr.Name = "txbRiflettenzaDescr"
        Me.txbRiflettenzaDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbRiflettenzaDescr.Size = New System.Drawing.Size(450, 35)
        Me.txbRiflettenzaDescr.TabIndex = 0
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(3, 3)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(187, 13)
        Me.Label97.TabIndex = 101
        Me.Label97.Text = "Descrizione e caratteristiche principali:"
        '
        'pnlRiflNo
        '
        Me.pnlRiflNo.Controls.Add(Me.Label15)
        Me.pnlRiflNo.Controls.Add(Me.txbRiflSolareNODescr)
        Me.pnlRiflNo.Location = New System.Drawing.Point(6, 53)
        Me.pnlRiflNo.Name = "pnlRiflNo"
        Me.pnlRiflNo.Size = New System.Drawing.Size(460, 58)
        Me.pnlRiflNo.TabIndex = 168
        Me.pnlRiflNo.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(456, 13)
        Me.Label15.TabIndex = 164
        Me.Label15.Text = "Riportare le ragioni tecnico-economiche che hanno portato al non utilizzo dei mat" &
    "eriali riflettenti: "
        '
        'txbRiflSolareNODescr
        '
        Me.txbRiflSolareNODescr.Location = New System.Drawing.Point(6, 19)
        Me.txbRiflSolareNODescr.Multiline = True
        Me.txbRiflSolareNODescr.Name = "txbRiflSolareNODescr"
        Me.txbRiflSolareNODescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbRiflSolareNODescr.Size = New System.Drawing.Size(450, 35)
        Me.txbRiflSolareNODescr.TabIndex = 108
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.rbnRiflSolareNo)
        Me.Panel5.Controls.Add(Me.rbnRiflSolareSi)
        Me.Panel5.Location = New System.Drawing.Point(350, 26)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(93, 22)
        Me.Panel5.TabIndex = 0
        '
        'rbnRiflSolareNo
        '
        Me.rbnRiflSolareNo.AutoSize = True
        Me.rbnRiflSolareNo.Location = New System.Drawing.Point(52, 3)
        Me.rbnRiflSolareNo.Name = "rbnRiflSolareNo"
        Me.rbnRiflSolareNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnRiflSolareNo.TabIndex = 100
        Me.rbnRiflSolareNo.TabStop = True
        Me.rbnRiflSolareNo.Tag = "0"
        Me.rbnRiflSolareNo.Text = "no"
        Me.rbnRiflSolareNo.UseVisualStyleBackColor = True
        '
        'rbnRiflSolareSi
        '
        Me.rbnRiflSolareSi.AutoSize = True
        Me.rbnRiflSolareSi.Location = New System.Drawing.Point(14, 3)
        Me.rbnRiflSolareSi.Name = "rbnRiflSolareSi"
        Me.rbnRiflSolareSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnRiflSolareSi.TabIndex = 99
        Me.rbnRiflSolareSi.TabStop = True
        Me.rbnRiflSolareSi.Tag = "1"
        Me.rbnRiflSolareSi.Text = "si"
        Me.rbnRiflSolareSi.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rbnClimPassivaNo)
        Me.Panel4.Controls.Add(Me.rbnClimPassivaSi)
        Me.Panel4.Location = New System.Drawing.Point(356, 194)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(87, 31)
        Me.Panel4.TabIndex = 2
        '
        'rbnClimPassivaNo
        '
        Me.rbnClimPassivaNo.AutoSize = True
        Me.rbnClimPassivaNo.Location = New System.Drawing.Point(46, 6)
        Me.rbnClimPassivaNo.Name = "rbnClimPassivaNo"
        Me.rbnClimPassivaNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnClimPassivaNo.TabIndex = 111
        Me.rbnClimPassivaNo.TabStop = True
        Me.rbnClimPassivaNo.Tag = "0"
        Me.rbnClimPassivaNo.Text = "no"
        Me.rbnClimPassivaNo.UseVisualStyleBackColor = True
        '
        'rbnClimPassivaSi
        '
        Me.rbnClimPassivaSi.AutoSize = True
        Me.rbnClimPassivaSi.Location = New System.Drawing.Point(8, 6)
        Me.rbnClimPassivaSi.Name = "rbnClimPassivaSi"
        Me.rbnClimPassivaSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnClimPassivaSi.TabIndex = 110
        Me.rbnClimPassivaSi.TabStop = True
        Me.rbnClimPassivaSi.Tag = "1"
        Me.rbnClimPassivaSi.Text = "si"
        Me.rbnClimPassivaSi.UseVisualStyleBackColor = True
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(10, 31)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(315, 13)
        Me.Label96.TabIndex = 98
        Me.Label96.Text = "Adozione di materiali ad elevata riflettenza solare per le coperture "
        '
        'pnlCliPassNo
        '
        Me.pnlCliPassNo.Controls.Add(Me.Label16)
        Me.pnlCliPassNo.Controls.Add(Me.txbClimPassivaNO)
        Me.pnlCliPassNo.Location = New System.Drawing.Point(10, 225)
        Me.pnlCliPassNo.Name = "pnlCliPassNo"
        Me.pnlCliPassNo.Size = New System.Drawing.Size(463, 68)
        Me.pnlCliPassNo.TabIndex = 3
        Me.pnlCliPassNo.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(1, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(356, 13)
        Me.Label16.TabIndex = 128
        Me.Label16.Text = "Riportare le ragioni tecnico-economiche che hanno portato al non utilizzo: "
        '
        'txbClimPassivaNO
        '
        Me.txbClimPassivaNO.Location = New System.Drawing.Point(3, 23)
        Me.txbClimPassivaNO.Multiline = True
        Me.txbClimPassivaNO.Name = "txbClimPassivaNO"
        Me.txbClimPassivaNO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbClimPassivaNO.Size = New System.Drawing.Size(450, 35)
        Me.txbClimPassivaNO.TabIndex = 113
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(10, 202)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(314, 13)
        Me.Label101.TabIndex = 109
        Me.Label101.Text = "Adozione di tecnologie di climatizzazione passiva per le coperture"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(207, 13)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "Informazioni generali e prescrizioni "
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.GroupBox11)
        Me.TabPage5.Controls.Add(Me.Label29)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.Label23)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1248, 893)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Dati relativi agli impianti termici"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label33)
        Me.GroupBox11.Controls.Add(Me.txbSpecificheIsolamento)
        Me.GroupBox11.Controls.Add(Me.Label134)
        Me.GroupBox11.Location = New System.Drawing.Point(513, 641)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(480, 100)
        Me.GroupBox11.TabIndex = 8
        Me.GroupBox11.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(12, -1)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(365, 13)
        Me.Label33.TabIndex = 153
        Me.Label33.Text = "h) Specifiche dell’isolamento termico della rete di distribuzione "
        '
        'txbSpecificheIsolamento
        '
        Me.txbSpecificheIsolamento.Location = New System.Drawing.Point(15, 50)
        Me.txbSpecificheIsolamento.Multiline = True
        Me.txbSpecificheIsolamento.Name = "txbSpecificheIsolamento"
        Me.txbSpecificheIsolamento.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbSpecificheIsolamento.Size = New System.Drawing.Size(450, 35)
        Me.txbSpecificheIsolamento.TabIndex = 158
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(12, 32)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(196, 13)
        Me.Label134.TabIndex = 157
        Me.Label134.Text = "Tipologia, conduttività termica, spessore"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(525, 530)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(325, 13)
        Me.Label29.TabIndex = 154
        Me.Label29.Text = "g) Sistemi di trattamento dell'acqua (tipo di trattamento) "
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Controls.Add(Me.Label132)
        Me.GroupBox9.Controls.Add(Me.txbDimCaratt)
        Me.GroupBox9.Location = New System.Drawing.Point(513, 423)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(480, 100)
        Me.GroupBox9.TabIndex = 6
        Me.GroupBox9.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(14, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(334, 13)
        Me.Label24.TabIndex = 96
        Me.Label24.Text = "f) Condotti di evacuazione dei prodotti della combustione "
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(12, 21)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(394, 26)
        Me.Label132.TabIndex = 137
        Me.Label132.Text = "Descrizione e caratteristiche principali (indicare con quale norma è stato esegui" &
    "to il" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dimensionamento) "
        '
        'txbDimCaratt
        '
        Me.txbDimCaratt.Location = New System.Drawing.Point(15, 50)
        Me.txbDimCaratt.Multiline = True
        Me.txbDimCaratt.Name = "txbDimCaratt"
        Me.txbDimCaratt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbDimCaratt.Size = New System.Drawing.Size(450, 35)
        Me.txbDimCaratt.TabIndex = 138
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.Label131)
        Me.GroupBox8.Controls.Add(Me.txbNumApparE)
        Me.GroupBox8.Location = New System.Drawing.Point(513, 314)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(480, 100)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, -2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(271, 13)
        Me.Label25.TabIndex = 95
        Me.Label25.Text = "e) Terminali di erogazione dell'energia termica "
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(12, 34)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(464, 13)
        Me.Label131.TabIndex = 135
        Me.Label131.Text = "Numero di apparecchi (quando applicabile), Tipo, Potenza termica nominale (quando" &
    " applicabile) "
        '
        'txbNumApparE
        '
        Me.txbNumApparE.Location = New System.Drawing.Point(15, 50)
        Me.txbNumApparE.Multiline = True
        Me.txbNumApparE.Name = "txbNumApparE"
        Me.txbNumApparE.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbNumApparE.Size = New System.Drawing.Size(450, 35)
        Me.txbNumApparE.TabIndex = 136
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label26)
        Me.GroupBox7.Controls.Add(Me.Label130)
        Me.GroupBox7.Controls.Add(Me.txbNappContab)
        Me.GroupBox7.Location = New System.Drawing.Point(513, 205)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(480, 100)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, -2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(426, 26)
        Me.Label26.TabIndex = 94
        Me.Label26.Text = "d) Dispositivi per la contabilizzazione del calore/freddo nelle singole unità" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "immobiliari " &
    "(solo per impianti centralizzati) "
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(14, 34)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(286, 13)
        Me.Label130.TabIndex = 133
        Me.Label130.Text = "Numero di apparecchi, Descrizione sintetica del dispositivo "
        '
        'txbNappContab
        '
        Me.txbNappContab.Location = New System.Drawing.Point(15, 50)
        Me.txbNappContab.Multiline = True
        Me.txbNappContab.Name = "txbNappContab"
        Me.txbNappContab.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbNappContab.Size = New System.Drawing.Size(450, 35)
        Me.txbNappContab.TabIndex = 134
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txbNumApparRg)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.txbRegolClimat)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.txbCentralinaClimatica)
        Me.GroupBox6.Controls.Add(Me.Label129)
        Me.GroupBox6.Controls.Add(Me.txbRegolazCentrale)
        Me.GroupBox6.Controls.Add(Me.Label128)
        Me.GroupBox6.Controls.Add(Me.txbGestioneTermico)
        Me.GroupBox6.Controls.Add(Me.Label127)
        Me.GroupBox6.Controls.Add(Me.txbConduzioneEstiva)
        Me.GroupBox6.Controls.Add(Me.Label126)
        Me.GroupBox6.Controls.Add(Me.txbConduzInvernale)
        Me.GroupBox6.Controls.Add(Me.Label125)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 205)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(480, 536)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        '
        'txbNumApparRg
        '
        Me.txbNumApparRg.Location = New System.Drawing.Point(15, 482)
        Me.txbNumApparRg.Multiline = True
        Me.txbNumApparRg.Name = "txbNumApparRg"
        Me.txbNumApparRg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbNumApparRg.Size = New System.Drawing.Size(450, 35)
        Me.txbNumApparRg.TabIndex = 136
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(15, 453)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(454, 26)
        Me.Label20.TabIndex = 135
        Me.Label20.Text = "Numero di apparecchi, Descrizione sintetica delle funzioni, Numero dei livelli di " &
    "programmazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della temperatura nelle 24 ore"
        '
        'txbRegolClimat
        '
        Me.txbRegolClimat.Location = New System.Drawing.Point(15, 410)
        Me.txbRegolClimat.Multiline = True
        Me.txbRegolClimat.Name = "txbRegolClimat"
        Me.txbRegolClimat.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbRegolClimat.Size = New System.Drawing.Size(450, 35)
        Me.txbRegolClimat.TabIndex = 134
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(15, 376)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(440, 26)
        Me.Label19.TabIndex = 133
        Me.Label19.Text = "Regolatori climatici e dispositivi per la regolazione automatica della temperatura" &
    " ambiente nei" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "singoli locali o nelle singole zone o unità immobiliari"
        '
        'txbCentralinaClimatica
        '
        Me.txbCentralinaClimatica.Location = New System.Drawing.Point(15, 338)
        Me.txbCentralinaClimatica.Multiline = True
        Me.txbCentralinaClimatica.Name = "txbCentralinaClimatica"
        Me.txbCentralinaClimatica.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbCentralinaClimatica.Size = New System.Drawing.Size(450, 35)
        Me.txbCentralinaClimatica.TabIndex = 132
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(15, 322)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(419, 13)
        Me.Label129.TabIndex = 131
        Me.Label129.Text = "Centralina climatica, Numero dei livelli di programmazione della temperatura nell" &
    "e 24 ore "
        '
        'txbRegolazCentrale
        '
        Me.txbRegolazCentrale.Location = New System.Drawing.Point(15, 266)
        Me.txbRegolazCentrale.Multiline = True
        Me.txbRegolazCentrale.Name = "txbRegolazCentrale"
        Me.txbRegolazCentrale.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbRegolazCentrale.Size = New System.Drawing.Size(450, 35)
        Me.txbRegolazCentrale.TabIndex = 130
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(15, 250)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(390, 13)
        Me.Label128.TabIndex = 129
        Me.Label128.Text = "Sistema di regolazione climatica in centrale termica (solo per impianti centraliz" &
    "zati) "
        '
        'txbGestioneTermico
        '
        Me.txbGestioneTermico.Location = New System.Drawing.Point(15, 194)
        Me.txbGestioneTermico.Multiline = True
        Me.txbGestioneTermico.Name = "txbGestioneTermico"
        Me.txbGestioneTermico.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbGestioneTermico.Size = New System.Drawing.Size(450, 35)
        Me.txbGestioneTermico.TabIndex = 128
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(15, 178)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(201, 13)
        Me.Label127.TabIndex = 127
        Me.Label127.Text = "Sistema di gestione dell'impianto termico: "
        '
        'txbConduzioneEstiva
        '
        Me.txbConduzioneEstiva.Location = New System.Drawing.Point(15, 122)
        Me.txbConduzioneEstiva.Multiline = True
        Me.txbConduzioneEstiva.Name = "txbConduzioneEstiva"
        Me.txbConduzioneEstiva.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbConduzioneEstiva.Size = New System.Drawing.Size(450, 35)
        Me.txbConduzioneEstiva.TabIndex = 126
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(15, 107)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(174, 13)
        Me.Label126.TabIndex = 125
        Me.Label126.Text = "Tipo di conduzione estiva prevista: "
        '
        'txbConduzInvernale
        '
        Me.txbConduzInvernale.Location = New System.Drawing.Point(15, 50)
        Me.txbConduzInvernale.Multiline = True
        Me.txbConduzInvernale.Name = "txbConduzInvernale"
        Me.txbConduzInvernale.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbConduzInvernale.Size = New System.Drawing.Size(450, 35)
        Me.txbConduzInvernale.TabIndex = 124
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(15, 34)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(189, 13)
        Me.Label125.TabIndex = 123
        Me.Label125.Text = "Tipo di conduzione invernale prevista: "
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, -2)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(390, 13)
        Me.Label27.TabIndex = 93
        Me.Label27.Text = "c) Specifiche relative ai sistemi di regolazione dell'impianto termico "
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel9)
        Me.GroupBox5.Controls.Add(Me.Panel8)
        Me.GroupBox5.Controls.Add(Me.Label121)
        Me.GroupBox5.Controls.Add(Me.Label120)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Location = New System.Drawing.Point(513, 57)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(480, 136)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.rbnContatoreVolumeNo)
        Me.Panel9.Controls.Add(Me.rbnContatoreVolumeSi)
        Me.Panel9.Location = New System.Drawing.Point(362, 74)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(107, 35)
        Me.Panel9.TabIndex = 117
        '
        'rbnContatoreVolumeNo
        '
        Me.rbnContatoreVolumeNo.AutoSize = True
        Me.rbnContatoreVolumeNo.Location = New System.Drawing.Point(63, 10)
        Me.rbnContatoreVolumeNo.Name = "rbnContatoreVolumeNo"
        Me.rbnContatoreVolumeNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnContatoreVolumeNo.TabIndex = 115
        Me.rbnContatoreVolumeNo.Tag = "0"
        Me.rbnContatoreVolumeNo.Text = "no"
        Me.rbnContatoreVolumeNo.UseVisualStyleBackColor = True
        '
        'rbnContatoreVolumeSi
        '
        Me.rbnContatoreVolumeSi.AutoSize = True
        Me.rbnContatoreVolumeSi.Location = New System.Drawing.Point(19, 10)
        Me.rbnContatoreVolumeSi.Name = "rbnContatoreVolumeSi"
        Me.rbnContatoreVolumeSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnContatoreVolumeSi.TabIndex = 114
        Me.rbnContatoreVolumeSi.Tag = "1"
        Me.rbnContatoreVolumeSi.Text = "si"
        Me.rbnContatoreVolumeSi.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.rbnContatoreAcquaNo)
        Me.Panel8.Controls.Add(Me.rbnContatoreAcquaSi)
        Me.Panel8.Location = New System.Drawing.Point(368, 35)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(95, 36)
        Me.Panel8.TabIndex = 116
        '
        'rbnContatoreAcquaNo
        '
        Me.rbnContatoreAcquaNo.AutoSize = True
        Me.rbnContatoreAcquaNo.Location = New System.Drawing.Point(57, 8)
        Me.rbnContatoreAcquaNo.Name = "rbnContatoreAcquaNo"
        Me.rbnContatoreAcquaNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnContatoreAcquaNo.TabIndex = 112
        Me.rbnContatoreAcquaNo.Tag = "0"
        Me.rbnContatoreAcquaNo.Text = "no"
        Me.rbnContatoreAcquaNo.UseVisualStyleBackColor = True
        '
        'rbnContatoreAcquaSi
        '
        Me.rbnContatoreAcquaSi.AutoSize = True
        Me.rbnContatoreAcquaSi.Location = New System.Drawing.Point(13, 8)
        Me.rbnContatoreAcquaSi.Name = "rbnContatoreAcquaSi"
        Me.rbnContatoreAcquaSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnContatoreAcquaSi.TabIndex = 111
        Me.rbnContatoreAcquaSi.Tag = "1"
        Me.rbnContatoreAcquaSi.Text = "si"
        Me.rbnContatoreAcquaSi.UseVisualStyleBackColor = True
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(13, 86)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(356, 13)
        Me.Label121.TabIndex = 113
        Me.Label121.Text = "Installazione di un contatore del volume di acqua di reintegro dell’impianto "
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(13, 45)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(311, 13)
        Me.Label120.TabIndex = 110
        Me.Label120.Text = "Installazione di un contatore del volume di acqua calda sanitaria "
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, -1)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(217, 13)
        Me.Label21.TabIndex = 99
        Me.Label21.Text = "b) Specifiche di generatori di energia"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(22, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(114, 13)
        Me.Label23.TabIndex = 97
        Me.Label23.Text = "5.1 Impianti termici"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.pnlFiltro)
        Me.GroupBox4.Controls.Add(Me.Panel6)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Controls.Add(Me.Label119)
        Me.GroupBox4.Controls.Add(Me.txbDurezzaAcqua)
        Me.GroupBox4.Controls.Add(Me.Label118)
        Me.GroupBox4.Controls.Add(Me.Label117)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(16, 57)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(480, 136)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'pnlFiltro
        '
        Me.pnlFiltro.Controls.Add(Me.rbnFiltroSicurezzaNo)
        Me.pnlFiltro.Controls.Add(Me.rbnFiltroSicurezzaSi)
        Me.pnlFiltro.Location = New System.Drawing.Point(362, 95)
        Me.pnlFiltro.Name = "pnlFiltro"
        Me.pnlFiltro.Size = New System.Drawing.Size(104, 29)
        Me.pnlFiltro.TabIndex = 141
        '
        'rbnFiltroSicurezzaNo
        '
        Me.rbnFiltroSicurezzaNo.AutoSize = True
        Me.rbnFiltroSicurezzaNo.Location = New System.Drawing.Point(63, 6)
        Me.rbnFiltroSicurezzaNo.Name = "rbnFiltroSicurezzaNo"
        Me.rbnFiltroSicurezzaNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnFiltroSicurezzaNo.TabIndex = 109
        Me.rbnFiltroSicurezzaNo.Tag = "0"
        Me.rbnFiltroSicurezzaNo.Text = "no"
        Me.rbnFiltroSicurezzaNo.UseVisualStyleBackColor = True
        '
        'rbnFiltroSicurezzaSi
        '
        Me.rbnFiltroSicurezzaSi.AutoSize = True
        Me.rbnFiltroSicurezzaSi.Location = New System.Drawing.Point(19, 6)
        Me.rbnFiltroSicurezzaSi.Name = "rbnFiltroSicurezzaSi"
        Me.rbnFiltroSicurezzaSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnFiltroSicurezzaSi.TabIndex = 108
        Me.rbnFiltroSicurezzaSi.Tag = "1"
        Me.rbnFiltroSicurezzaSi.Text = "si"
        Me.rbnFiltroSicurezzaSi.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.rbnCondizChimicoNo)
        Me.Panel6.Controls.Add(Me.rbnCondizChimicoSi)
        Me.Panel6.Location = New System.Drawing.Point(362, 16)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(103, 31)
        Me.Panel6.TabIndex = 140
        '
        'rbnCondizChimicoNo
        '
        Me.rbnCondizChimicoNo.AutoSize = True
        Me.rbnCondizChimicoNo.Location = New System.Drawing.Point(63, 6)
        Me.rbnCondizChimicoNo.Name = "rbnCondizChimicoNo"
        Me.rbnCondizChimicoNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnCondizChimicoNo.TabIndex = 104
        Me.rbnCondizChimicoNo.Tag = "0"
        Me.rbnCondizChimicoNo.Text = "no"
        Me.rbnCondizChimicoNo.UseVisualStyleBackColor = True
        '
        'rbnCondizChimicoSi
        '
        Me.rbnCondizChimicoSi.AutoSize = True
        Me.rbnCondizChimicoSi.Location = New System.Drawing.Point(19, 6)
        Me.rbnCondizChimicoSi.Name = "rbnCondizChimicoSi"
        Me.rbnCondizChimicoSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnCondizChimicoSi.TabIndex = 103
        Me.rbnCondizChimicoSi.Tag = "1"
        Me.rbnCondizChimicoSi.Text = "si"
        Me.rbnCondizChimicoSi.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(402, 66)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(70, 13)
        Me.Label51.TabIndex = 139
        Me.Label51.Text = "gradi francesi"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(13, 103)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(87, 13)
        Me.Label119.TabIndex = 107
        Me.Label119.Text = "Filtro di sicurezza"
        '
        'txbDurezzaAcqua
        '
        Me.txbDurezzaAcqua.Location = New System.Drawing.Point(346, 63)
        Me.txbDurezzaAcqua.Name = "txbDurezzaAcqua"
        Me.txbDurezzaAcqua.Size = New System.Drawing.Size(50, 20)
        Me.txbDurezzaAcqua.TabIndex = 106
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(13, 57)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(314, 26)
        Me.Label118.TabIndex = 105
        Me.Label118.Text = "Durezza totale dell'acqua di alimentazione dei generatori di calore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per potenza installata maggiore" &
    " o uguale a 100kW"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(13, 24)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(343, 13)
        Me.Label117.TabIndex = 102
        Me.Label117.Text = "Trattamento di condizionamento chimico per l’acqua (norma UNI 8065) "
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(5, -2)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(139, 13)
        Me.Label22.TabIndex = 98
        Me.Label22.Text = "a) Descrizione impianto"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txbTrattamAcqua)
        Me.GroupBox10.Controls.Add(Me.Label133)
        Me.GroupBox10.Location = New System.Drawing.Point(513, 532)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(480, 100)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        '
        'txbTrattamAcqua
        '
        Me.txbTrattamAcqua.Location = New System.Drawing.Point(15, 50)
        Me.txbTrattamAcqua.Multiline = True
        Me.txbTrattamAcqua.Name = "txbTrattamAcqua"
        Me.txbTrattamAcqua.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbTrattamAcqua.Size = New System.Drawing.Size(450, 35)
        Me.txbTrattamAcqua.TabIndex = 156
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(12, 34)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(184, 13)
        Me.Label133.TabIndex = 155
        Me.Label133.Text = "Descrizione e caratteristiche principali"
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.GroupBox17)
        Me.TabPage4.Controls.Add(Me.GroupBox16)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.GroupBox12)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.GroupBox13)
        Me.TabPage4.Controls.Add(Me.GroupBox14)
        Me.TabPage4.Controls.Add(Me.GroupBox15)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1248, 893)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Dati relativi agli impianti termici"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txbTipoSupportoFV)
        Me.GroupBox17.Controls.Add(Me.txbTipoInstallFV)
        Me.GroupBox17.Controls.Add(Me.txbConnessFV)
        Me.GroupBox17.Controls.Add(Me.Label37)
        Me.GroupBox17.Controls.Add(Me.Label40)
        Me.GroupBox17.Controls.Add(Me.Label41)
        Me.GroupBox17.Controls.Add(Me.Label42)
        Me.GroupBox17.Location = New System.Drawing.Point(529, 247)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(480, 210)
        Me.GroupBox17.TabIndex = 5
        Me.GroupBox17.TabStop = False
        '
        'txbTipoSupportoFV
        '
        Me.txbTipoSupportoFV.Location = New System.Drawing.Point(15, 160)
        Me.txbTipoSupportoFV.Multiline = True
        Me.txbTipoSupportoFV.Name = "txbTipoSupportoFV"
        Me.txbTipoSupportoFV.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbTipoSupportoFV.Size = New System.Drawing.Size(450, 35)
        Me.txbTipoSupportoFV.TabIndex = 179
        '
        'txbTipoInstallFV
        '
        Me.txbTipoInstallFV.Location = New System.Drawing.Point(15, 100)
        Me.txbTipoInstallFV.Multiline = True
        Me.txbTipoInstallFV.Name = "txbTipoInstallFV"
        Me.txbTipoInstallFV.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbTipoInstallFV.Size = New System.Drawing.Size(450, 35)
        Me.txbTipoInstallFV.TabIndex = 178
        '
        'txbConnessFV
        '
        Me.txbConnessFV.Location = New System.Drawing.Point(15, 40)
        Me.txbConnessFV.Multiline = True
        Me.txbConnessFV.Name = "txbConnessFV"
        Me.txbConnessFV.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbConnessFV.Size = New System.Drawing.Size(450, 35)
        Me.txbConnessFV.TabIndex = 177
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(6, -1)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(148, 13)
        Me.Label37.TabIndex = 173
        Me.Label37.Text = "6.d) Impianti fotovoltaici "
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(12, 144)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(427, 13)
        Me.Label40.TabIndex = 170
        Me.Label40.Text = "Tipo supporto (specificare supporto metallico/su pensilina/parete esterna verticale/" &
    " altro):"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(12, 85)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(329, 13)
        Me.Label41.TabIndex = 169
        Me.Label41.Text = "Tipo installazione (specificare integrati/ parzialmente integrati/ altro): "
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(13, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(371, 13)
        Me.Label42.TabIndex = 168
        Me.Label42.Text = "Connessione impianto fotovoltaico (specificare grid connected/ stand alone): "
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txbImpiantoIntegrazione)
        Me.GroupBox16.Controls.Add(Me.txbTipoSupportoST)
        Me.GroupBox16.Controls.Add(Me.txbTipoInstalazST)
        Me.GroupBox16.Controls.Add(Me.Label38)
        Me.GroupBox16.Controls.Add(Me.Label43)
        Me.GroupBox16.Controls.Add(Me.Label44)
        Me.GroupBox16.Controls.Add(Me.Label45)
        Me.GroupBox16.Location = New System.Drawing.Point(529, 24)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(480, 210)
        Me.GroupBox16.TabIndex = 4
        Me.GroupBox16.TabStop = False
        '
        'txbImpiantoIntegrazione
        '
        Me.txbImpiantoIntegrazione.Location = New System.Drawing.Point(15, 160)
        Me.txbImpiantoIntegrazione.Multiline = True
        Me.txbImpiantoIntegrazione.Name = "txbImpiantoIntegrazione"
        Me.txbImpiantoIntegrazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbImpiantoIntegrazione.Size = New System.Drawing.Size(450, 35)
        Me.txbImpiantoIntegrazione.TabIndex = 2
        '
        'txbTipoSupportoST
        '
        Me.txbTipoSupportoST.Location = New System.Drawing.Point(15, 100)
        Me.txbTipoSupportoST.Multiline = True
        Me.txbTipoSupportoST.Name = "txbTipoSupportoST"
        Me.txbTipoSupportoST.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbTipoSupportoST.Size = New System.Drawing.Size(450, 35)
        Me.txbTipoSupportoST.TabIndex = 1
        '
        'txbTipoInstalazST
        '
        Me.txbTipoInstalazST.Location = New System.Drawing.Point(15, 40)
        Me.txbTipoInstalazST.Multiline = True
        Me.txbTipoInstalazST.Name = "txbTipoInstalazST"
        Me.txbTipoInstalazST.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbTipoInstalazST.Size = New System.Drawing.Size(450, 35)
        Me.txbTipoInstalazST.TabIndex = 0
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.White
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(12, -2)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(398, 13)
        Me.Label38.TabIndex = 172
        Me.Label38.Text = "6.c) Impianti solari termici per la produzione di acqua calda sanitaria "
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(12, 144)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(263, 13)
        Me.Label43.TabIndex = 167
        Me.Label43.Text = "Impianto integrazione (specificare tipo e alimentazione)"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(12, 84)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(444, 13)
        Me.Label44.TabIndex = 166
        Me.Label44.Text = "Tipo supporto (specificare su supporto metallico/su pensilina/parete esterna vert" &
    "icale/ altro): "
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(12, 22)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(329, 13)
        Me.Label45.TabIndex = 165
        Me.Label45.Text = "Tipo installazione (specificare integrati/ parzialmente integrati/ altro): "
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(37, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(140, 13)
        Me.Label32.TabIndex = 144
        Me.Label32.Text = "5.2 Impianti fotovoltaici"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.txbFotovoltaici)
        Me.GroupBox12.Controls.Add(Me.Label34)
        Me.GroupBox12.Location = New System.Drawing.Point(30, 26)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(480, 100)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        '
        'txbFotovoltaici
        '
        Me.txbFotovoltaici.Location = New System.Drawing.Point(15, 50)
        Me.txbFotovoltaici.Multiline = True
        Me.txbFotovoltaici.Name = "txbFotovoltaici"
        Me.txbFotovoltaici.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbFotovoltaici.Size = New System.Drawing.Size(450, 35)
        Me.txbFotovoltaici.TabIndex = 154
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 33)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(342, 13)
        Me.Label34.TabIndex = 161
        Me.Label34.Text = "Descrizione con caratteristiche tecniche e schemi funzionali in allegato "
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(37, 329)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(98, 13)
        Me.Label28.TabIndex = 148
        Me.Label28.Text = "5.5 Altri impianti"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(37, 227)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(163, 13)
        Me.Label30.TabIndex = 146
        Me.Label30.Text = "5.4 Impianti di illuminazione"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(37, 124)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(148, 13)
        Me.Label31.TabIndex = 145
        Me.Label31.Text = "5.3 Impianti solari termici"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txbSolTermici)
        Me.GroupBox13.Controls.Add(Me.Label35)
        Me.GroupBox13.Location = New System.Drawing.Point(30, 126)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(480, 100)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        '
        'txbSolTermici
        '
        Me.txbSolTermici.Location = New System.Drawing.Point(15, 50)
        Me.txbSolTermici.Multiline = True
        Me.txbSolTermici.Name = "txbSolTermici"
        Me.txbSolTermici.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbSolTermici.Size = New System.Drawing.Size(450, 35)
        Me.txbSolTermici.TabIndex = 157
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 34)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(342, 13)
        Me.Label35.TabIndex = 162
        Me.Label35.Text = "Descrizione con caratteristiche tecniche e schemi funzionali in allegato "
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label52)
        Me.GroupBox14.Controls.Add(Me.txbIlluminaz)
        Me.GroupBox14.Location = New System.Drawing.Point(30, 230)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(480, 100)
        Me.GroupBox14.TabIndex = 2
        Me.GroupBox14.TabStop = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(12, 34)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(342, 13)
        Me.Label52.TabIndex = 162
        Me.Label52.Text = "Descrizione con caratteristiche tecniche e schemi funzionali in allegato "
        '
        'txbIlluminaz
        '
        Me.txbIlluminaz.Location = New System.Drawing.Point(15, 50)
        Me.txbIlluminaz.Multiline = True
        Me.txbIlluminaz.Name = "txbIlluminaz"
        Me.txbIlluminaz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbIlluminaz.Size = New System.Drawing.Size(450, 35)
        Me.txbIlluminaz.TabIndex = 158
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.txbAltriImp)
        Me.GroupBox15.Controls.Add(Me.Label36)
        Me.GroupBox15.Controls.Add(Me.txbMinAscensori)
        Me.GroupBox15.Controls.Add(Me.Label138)
        Me.GroupBox15.Location = New System.Drawing.Point(30, 332)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(480, 125)
        Me.GroupBox15.TabIndex = 3
        Me.GroupBox15.TabStop = False
        '
        'txbAltriImp
        '
        Me.txbAltriImp.Location = New System.Drawing.Point(15, 50)
        Me.txbAltriImp.Multiline = True
        Me.txbAltriImp.Name = "txbAltriImp"
        Me.txbAltriImp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbAltriImp.Size = New System.Drawing.Size(450, 35)
        Me.txbAltriImp.TabIndex = 157
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(12, 21)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(413, 26)
        Me.Label36.TabIndex = 162
        Me.Label36.Text = "Descrizione e caratteristiche tecniche di apparecchiature, sistemi e impianti di " &
    "rilevante" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "importanza funzionali e schemi funzionali in allegato. "
        '
        'txbMinAscensori
        '
        Me.txbMinAscensori.Location = New System.Drawing.Point(415, 95)
        Me.txbMinAscensori.Name = "txbMinAscensori"
        Me.txbMinAscensori.Size = New System.Drawing.Size(50, 20)
        Me.txbMinAscensori.TabIndex = 160
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(12, 98)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(350, 13)
        Me.Label138.TabIndex = 164
        Me.Label138.Text = "Livello minimo di efficienza dei motori elettrici per ascensori e scale mobili "
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.grpInvolRiqual)
        Me.TabPage6.Controls.Add(Me.GroupBox20)
        Me.TabPage6.Controls.Add(Me.GroupBox18)
        Me.TabPage6.Controls.Add(Me.grpRegCom)
        Me.TabPage6.Controls.Add(Me.grpDiagn)
        Me.TabPage6.Controls.Add(Me.GroupBox19)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1248, 893)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Altri dati"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'grpInvolRiqual
        '
        Me.grpInvolRiqual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpInvolRiqual.Controls.Add(Me.grdOpa)
        Me.grpInvolRiqual.Location = New System.Drawing.Point(20, 20)
        Me.grpInvolRiqual.Name = "grpInvolRiqual"
        Me.grpInvolRiqual.Size = New System.Drawing.Size(1212, 341)
        Me.grpInvolRiqual.TabIndex = 142
        Me.grpInvolRiqual.TabStop = False
        Me.grpInvolRiqual.Text = "Elementi edilizi"
        Me.grpInvolRiqual.Visible = False
        '
        'grdOpa
        '
        Me.grdOpa.AllowUserToAddRows = False
        Me.grdOpa.AllowUserToDeleteRows = False
        Me.grdOpa.AllowUserToOrderColumns = True
        Me.grdOpa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdOpa.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdOpa.BackgroundColor = System.Drawing.Color.White
        Me.grdOpa.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOpa.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdOpa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOpa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column24, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column8, Me.Column6, Me.Column1})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdOpa.DefaultCellStyle = DataGridViewCellStyle9
        Me.grdOpa.Location = New System.Drawing.Point(15, 22)
        Me.grdOpa.MultiSelect = False
        Me.grdOpa.Name = "grdOpa"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOpa.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdOpa.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdOpa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOpa.Size = New System.Drawing.Size(1178, 301)
        Me.grdOpa.TabIndex = 20
        '
        'Column24
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column24.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column24.HeaderText = "Descrizione"
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        Me.Column24.Width = 200
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "Tipo involucro"
        Me.Column2.Items.AddRange(New Object() {"Copertura", "Parete esterna", "Solaio verso ambiente non riscaldato", "Parete verso ambiente non riscaldato", "Elemento su terreno", "Solaio divisorio tra ambienti riscaldati", "Parete divisoria tra ambienti riscaldati"})
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column2.Width = 200
        '
        'Column3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "Posizione materiale isolante"
        Me.Column3.Items.AddRange(New Object() {"Cappotto esterno", "Cappotto interno", "Intercapedine"})
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column3.Width = 120
        '
        'Column4
        '
        Me.Column4.HeaderText = "Spessore materiale isolante [cm]"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 60
        '
        'Column5
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column5.HeaderText = "Tipo materiale isolante"
        Me.Column5.Name = "Column5"
        '
        'Column8
        '
        Me.Column8.HeaderText = "Trasmitt. ante operam [W/m²K]"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "Trasmitt. termica [W/m²K]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "Trasmitt. periodica [W/m²K]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 60
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.txbObblighiNorma)
        Me.GroupBox20.Controls.Add(Me.Label39)
        Me.GroupBox20.Location = New System.Drawing.Point(526, 373)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(480, 127)
        Me.GroupBox20.TabIndex = 184
        Me.GroupBox20.TabStop = False
        '
        'txbObblighiNorma
        '
        Me.txbObblighiNorma.Location = New System.Drawing.Point(15, 71)
        Me.txbObblighiNorma.Multiline = True
        Me.txbObblighiNorma.Name = "txbObblighiNorma"
        Me.txbObblighiNorma.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbObblighiNorma.Size = New System.Drawing.Size(450, 35)
        Me.txbObblighiNorma.TabIndex = 182
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(15, 28)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(438, 39)
        Me.Label39.TabIndex = 181
        Me.Label39.Text = "Nei casi in cui la normativa vigente consente di derogare ad obblighi generalment" &
    "e validi," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in questa sezione vanno adeguatamente illustrati i motivi che giustificano la deroga ne" &
    "l caso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "specifico. "
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.pnlAll12)
        Me.GroupBox18.Controls.Add(Me.pnlAll13)
        Me.GroupBox18.Controls.Add(Me.pnlAll1)
        Me.GroupBox18.Controls.Add(Me.txtAltriAll)
        Me.GroupBox18.Controls.Add(Me.lblAltri)
        Me.GroupBox18.Controls.Add(Me.Label72)
        Me.GroupBox18.Controls.Add(Me.lblNrPiante)
        Me.GroupBox18.Controls.Add(Me.nrPiante)
        Me.GroupBox18.Location = New System.Drawing.Point(20, 373)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(480, 349)
        Me.GroupBox18.TabIndex = 170
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Documentazione allegata obbligatoria"
        '
        'pnlAll12
        '
        Me.pnlAll12.Controls.Add(Me.Label57)
        Me.pnlAll12.Controls.Add(Me.Label60)
        Me.pnlAll12.Controls.Add(Me.nrSchede)
        Me.pnlAll12.Controls.Add(Me.Label81)
        Me.pnlAll12.Controls.Add(Me.lblNrTabFin)
        Me.pnlAll12.Controls.Add(Me.nrTabFin)
        Me.pnlAll12.Controls.Add(Me.Label79)
        Me.pnlAll12.Controls.Add(Me.lblNrTabOpa)
        Me.pnlAll12.Controls.Add(Me.nrTabOpa)
        Me.pnlAll12.Location = New System.Drawing.Point(12, 163)
        Me.pnlAll12.Name = "pnlAll12"
        Me.pnlAll12.Size = New System.Drawing.Size(462, 114)
        Me.pnlAll12.TabIndex = 3
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(6, 87)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(18, 13)
        Me.Label57.TabIndex = 172
        Me.Label57.Text = "N."
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(72, 85)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(381, 26)
        Me.Label60.TabIndex = 171
        Me.Label60.Text = "Schede con indicazione della valutazione della fattibilità tecnica, ambientale ed " &
    "economica per l’inserimento di sistemi alternativi ad alta efficienza"
        '
        'nrSchede
        '
        Me.nrSchede.Location = New System.Drawing.Point(30, 85)
        Me.nrSchede.Name = "nrSchede"
        Me.nrSchede.Size = New System.Drawing.Size(36, 20)
        Me.nrSchede.TabIndex = 2
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(6, 52)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(18, 13)
        Me.Label81.TabIndex = 167
        Me.Label81.Text = "N."
        '
        'lblNrTabFin
        '
        Me.lblNrTabFin.Location = New System.Drawing.Point(72, 50)
        Me.lblNrTabFin.Name = "lblNrTabFin"
        Me.lblNrTabFin.Size = New System.Drawing.Size(381, 26)
        Me.lblNrTabFin.TabIndex = 166
        Me.lblNrTabFin.Text = "Tabelle con indicazione delle caratteristiche termiche dei componenti finestrati " &
    "dell'involucro edilizio e della loro permeabilità all’aria"
        '
        'nrTabFin
        '
        Me.nrTabFin.Location = New System.Drawing.Point(30, 50)
        Me.nrTabFin.Name = "nrTabFin"
        Me.nrTabFin.Size = New System.Drawing.Size(36, 20)
        Me.nrTabFin.TabIndex = 1
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(6, 4)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(18, 13)
        Me.Label79.TabIndex = 164
        Me.Label79.Text = "N."
        '
        'lblNrTabOpa
        '
        Me.lblNrTabOpa.Location = New System.Drawing.Point(72, 2)
        Me.lblNrTabOpa.Name = "lblNrTabOpa"
        Me.lblNrTabOpa.Size = New System.Drawing.Size(381, 39)
        Me.lblNrTabOpa.TabIndex = 163
        Me.lblNrTabOpa.Text = resources.GetString("lblNrTabOpa.Text")
        '
        'nrTabOpa
        '
        Me.nrTabOpa.Location = New System.Drawing.Point(30, 2)
        Me.nrTabOpa.Name = "nrTabOpa"
        Me.nrTabOpa.Size = New System.Drawing.Size(36, 20)
        Me.nrTabOpa.TabIndex = 0
        '
        'pnlAll13
        '
        Me.pnlAll13.Controls.Add(Me.Label77)
        Me.pnlAll13.Controls.Add(Me.lblNrSchemi)
        Me.pnlAll13.Controls.Add(Me.nrSchemi)
        Me.pnlAll13.Location = New System.Drawing.Point(11, 123)
        Me.pnlAll13.Name = "pnlAll13"
        Me.pnlAll13.Size = New System.Drawing.Size(459, 34)
        Me.pnlAll13.TabIndex = 2
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(7, 9)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(18, 13)
        Me.Label77.TabIndex = 161
        Me.Label77.Text = "N."
        '
        'lblNrSchemi
        '
        Me.lblNrSchemi.Location = New System.Drawing.Point(73, 7)
        Me.lblNrSchemi.Name = "lblNrSchemi"
        Me.lblNrSchemi.Size = New System.Drawing.Size(381, 26)
        Me.lblNrSchemi.TabIndex = 160
        Me.lblNrSchemi.Text = "Schemi funzionali degli impianti contenenti gli elementi di cui all'analoga voce " &
    "del paragrafo 'Dati relativi agli impianti punto 5.1 lettera i’ e dei punti 5.2, " &
    "5.3, 5.4, 5.5"
        '
        'nrSchemi
        '
        Me.nrSchemi.Location = New System.Drawing.Point(31, 7)
        Me.nrSchemi.Name = "nrSchemi"
        Me.nrSchemi.Size = New System.Drawing.Size(36, 20)
        Me.nrSchemi.TabIndex = 159
        '
        'pnlAll1
        '
        Me.pnlAll1.Controls.Add(Me.Label75)
        Me.pnlAll1.Controls.Add(Me.lblNrGraf)
        Me.pnlAll1.Controls.Add(Me.nrGraf)
        Me.pnlAll1.Controls.Add(Me.Label73)
        Me.pnlAll1.Controls.Add(Me.lblNrProsp)
        Me.pnlAll1.Controls.Add(Me.nrProsp)
        Me.pnlAll1.Location = New System.Drawing.Point(9, 56)
        Me.pnlAll1.Name = "pnlAll1"
        Me.pnlAll1.Size = New System.Drawing.Size(461, 67)
        Me.pnlAll1.TabIndex = 1
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(9, 41)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(18, 13)
        Me.Label75.TabIndex = 158
        Me.Label75.Text = "N."
        '
        'lblNrGraf
        '
        Me.lblNrGraf.Location = New System.Drawing.Point(75, 39)
        Me.lblNrGraf.Name = "lblNrGraf"
        Me.lblNrGraf.Size = New System.Drawing.Size(381, 26)
        Me.lblNrGraf.TabIndex = 157
        Me.lblNrGraf.Text = "Elaborati grafici relativi ad eventuali sistemi solari passivi specificatamente p" &
    "rogettati per favorire lo sfruttamento degli apporti solari"
        '
        'nrGraf
        '
        Me.nrGraf.Location = New System.Drawing.Point(33, 39)
        Me.nrGraf.Name = "nrGraf"
        Me.nrGraf.Size = New System.Drawing.Size(36, 20)
        Me.nrGraf.TabIndex = 1
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(9, 6)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(18, 13)
        Me.Label73.TabIndex = 155
        Me.Label73.Text = "N."
        '
        'lblNrProsp
        '
        Me.lblNrProsp.Location = New System.Drawing.Point(75, 4)
        Me.lblNrProsp.Name = "lblNrProsp"
        Me.lblNrProsp.Size = New System.Drawing.Size(381, 26)
        Me.lblNrProsp.TabIndex = 154
        Me.lblNrProsp.Text = "Prospetti e sezioni degli edifici con evidenziazione dei sistemi fissi di protezi" &
    "one solare e definizione degli elementi costruttivi"
        '
        'nrProsp
        '
        Me.nrProsp.Location = New System.Drawing.Point(33, 4)
        Me.nrProsp.Name = "nrProsp"
        Me.nrProsp.Size = New System.Drawing.Size(36, 20)
        Me.nrProsp.TabIndex = 0
        '
        'txtAltriAll
        '
        Me.txtAltriAll.Location = New System.Drawing.Point(20, 302)
        Me.txtAltriAll.Multiline = True
        Me.txtAltriAll.Name = "txtAltriAll"
        Me.txtAltriAll.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAltriAll.Size = New System.Drawing.Size(445, 35)
        Me.txtAltriAll.TabIndex = 4
        '
        'lblAltri
        '
        Me.lblAltri.AutoSize = True
        Me.lblAltri.Location = New System.Drawing.Point(18, 286)
        Me.lblAltri.Name = "lblAltri"
        Me.lblAltri.Size = New System.Drawing.Size(178, 13)
        Me.lblAltri.TabIndex = 168
        Me.lblAltri.Text = "Altri eventuali allegati non obbligatori"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(18, 27)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(18, 13)
        Me.Label72.TabIndex = 152
        Me.Label72.Text = "N."
        '
        'lblNrPiante
        '
        Me.lblNrPiante.Location = New System.Drawing.Point(84, 25)
        Me.lblNrPiante.Name = "lblNrPiante"
        Me.lblNrPiante.Size = New System.Drawing.Size(381, 26)
        Me.lblNrPiante.TabIndex = 151
        Me.lblNrPiante.Text = "Piante di ciascun piano degli edifici con orientamento e indicazione d'uso preval" &
    "ente dei singoli locali e definizione degli elementi costruttivi"
        '
        'nrPiante
        '
        Me.nrPiante.Location = New System.Drawing.Point(42, 25)
        Me.nrPiante.Name = "nrPiante"
        Me.nrPiante.Size = New System.Drawing.Size(36, 20)
        Me.nrPiante.TabIndex = 0
        '
        'grpRegCom
        '
        Me.grpRegCom.Controls.Add(Me.Panel13)
        Me.grpRegCom.Controls.Add(Me.Panel12)
        Me.grpRegCom.Controls.Add(Me.Panel11)
        Me.grpRegCom.Controls.Add(Me.Label95)
        Me.grpRegCom.Location = New System.Drawing.Point(20, 191)
        Me.grpRegCom.Name = "grpRegCom"
        Me.grpRegCom.Size = New System.Drawing.Size(480, 170)
        Me.grpRegCom.TabIndex = 143
        Me.grpRegCom.TabStop = False
        Me.grpRegCom.Visible = False
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Label59)
        Me.Panel13.Controls.Add(Me.rbnRegComVentNo)
        Me.Panel13.Controls.Add(Me.rbnRegComVentSi)
        Me.Panel13.Location = New System.Drawing.Point(20, 127)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(451, 31)
        Me.Panel13.TabIndex = 130
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(82, 9)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(116, 13)
        Me.Label59.TabIndex = 123
        Me.Label59.Text = "Impianti di ventilazione:"
        '
        'rbnRegComVentNo
        '
        Me.rbnRegComVentNo.AutoSize = True
        Me.rbnRegComVentNo.Location = New System.Drawing.Point(409, 7)
        Me.rbnRegComVentNo.Name = "rbnRegComVentNo"
        Me.rbnRegComVentNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnRegComVentNo.TabIndex = 118
        Me.rbnRegComVentNo.Tag = "0"
        Me.rbnRegComVentNo.Text = "no"
        Me.rbnRegComVentNo.UseVisualStyleBackColor = True
        '
        'rbnRegComVentSi
        '
        Me.rbnRegComVentSi.AutoSize = True
        Me.rbnRegComVentSi.Location = New System.Drawing.Point(367, 7)
        Me.rbnRegComVentSi.Name = "rbnRegComVentSi"
        Me.rbnRegComVentSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnRegComVentSi.TabIndex = 117
        Me.rbnRegComVentSi.Tag = "1"
        Me.rbnRegComVentSi.Text = "si"
        Me.rbnRegComVentSi.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label56)
        Me.Panel12.Controls.Add(Me.rbnRegComIllNo)
        Me.Panel12.Controls.Add(Me.rbnRegComIllSi)
        Me.Panel12.Location = New System.Drawing.Point(20, 90)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(451, 31)
        Me.Panel12.TabIndex = 129
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(82, 9)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(119, 13)
        Me.Label56.TabIndex = 123
        Me.Label56.Text = "Impianti di illuminazione:"
        '
        'rbnRegComIllNo
        '
        Me.rbnRegComIllNo.AutoSize = True
        Me.rbnRegComIllNo.Location = New System.Drawing.Point(409, 7)
        Me.rbnRegComIllNo.Name = "rbnRegComIllNo"
        Me.rbnRegComIllNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnRegComIllNo.TabIndex = 118
        Me.rbnRegComIllNo.Tag = "0"
        Me.rbnRegComIllNo.Text = "no"
        Me.rbnRegComIllNo.UseVisualStyleBackColor = True
        '
        'rbnRegComIllSi
        '
        Me.rbnRegComIllSi.AutoSize = True
        Me.rbnRegComIllSi.Location = New System.Drawing.Point(367, 7)
        Me.rbnRegComIllSi.Name = "rbnRegComIllSi"
        Me.rbnRegComIllSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnRegComIllSi.TabIndex = 117
        Me.rbnRegComIllSi.Tag = "1"
        Me.rbnRegComIllSi.Text = "si"
        Me.rbnRegComIllSi.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label58)
        Me.Panel11.Controls.Add(Me.rbnRegComAcsNo)
        Me.Panel11.Controls.Add(Me.rbnRegComAcsSi)
        Me.Panel11.Location = New System.Drawing.Point(19, 53)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(451, 31)
        Me.Panel11.TabIndex = 128
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(82, 9)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(167, 13)
        Me.Label58.TabIndex = 123
        Me.Label58.Text = "Impianti tecnologici idrico sanitari: "
        '
        'rbnRegComAcsNo
        '
        Me.rbnRegComAcsNo.AutoSize = True
        Me.rbnRegComAcsNo.Location = New System.Drawing.Point(409, 7)
        Me.rbnRegComAcsNo.Name = "rbnRegComAcsNo"
        Me.rbnRegComAcsNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnRegComAcsNo.TabIndex = 118
        Me.rbnRegComAcsNo.Tag = "0"
        Me.rbnRegComAcsNo.Text = "no"
        Me.rbnRegComAcsNo.UseVisualStyleBackColor = True
        '
        'rbnRegComAcsSi
        '
        Me.rbnRegComAcsSi.AutoSize = True
        Me.rbnRegComAcsSi.Location = New System.Drawing.Point(367, 7)
        Me.rbnRegComAcsSi.Name = "rbnRegComAcsSi"
        Me.rbnRegComAcsSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnRegComAcsSi.TabIndex = 117
        Me.rbnRegComAcsSi.Tag = "1"
        Me.rbnRegComAcsSi.Text = "si"
        Me.rbnRegComAcsSi.UseVisualStyleBackColor = True
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(12, 16)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(454, 26)
        Me.Label95.TabIndex = 116
        Me.Label95.Text = "I nuovi apparecchi rispettano i requisiti minimi definiti dai regolamenti comunit" &
    "ari emanati ai sensi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della direttiva 2009/125/CE e 2010/30/UE "
        '
        'grpDiagn
        '
        Me.grpDiagn.Controls.Add(Me.pnlDiagn)
        Me.grpDiagn.Controls.Add(Me.Label55)
        Me.grpDiagn.Controls.Add(Me.Panel10)
        Me.grpDiagn.Controls.Add(Me.pnlBdiagnEn)
        Me.grpDiagn.Location = New System.Drawing.Point(20, 20)
        Me.grpDiagn.Name = "grpDiagn"
        Me.grpDiagn.Size = New System.Drawing.Size(480, 172)
        Me.grpDiagn.TabIndex = 141
        Me.grpDiagn.TabStop = False
        Me.grpDiagn.Visible = False
        '
        'pnlDiagn
        '
        Me.pnlDiagn.Controls.Add(Me.txbDiagnEn)
        Me.pnlDiagn.Controls.Add(Me.Label53)
        Me.pnlDiagn.Location = New System.Drawing.Point(8, 93)
        Me.pnlDiagn.Name = "pnlDiagn"
        Me.pnlDiagn.Size = New System.Drawing.Size(470, 74)
        Me.pnlDiagn.TabIndex = 143
        Me.pnlDiagn.Visible = False
        '
        'txbDiagnEn
        '
        Me.txbDiagnEn.Location = New System.Drawing.Point(7, 36)
        Me.txbDiagnEn.Multiline = True
        Me.txbDiagnEn.Name = "txbDiagnEn"
        Me.txbDiagnEn.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txbDiagnEn.Size = New System.Drawing.Size(450, 35)
        Me.txbDiagnEn.TabIndex = 140
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(4, 7)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(419, 26)
        Me.Label53.TabIndex = 139
        Me.Label53.Text = "Esplicitare i motivi che hanno portato alla scelta della soluzione progettuale att" &
    "raverso la" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "diagnosi energetica:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(12, 16)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(367, 26)
        Me.Label55.TabIndex = 133
        Me.Label55.Text = "Si è in presenza del caso di cui al comma 1 del punto 5.3 dell’Allegato 1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al decreto sui re" &
    "quisiti minimi di cui all’articolo 4, comma 1 del dlgs 192/2005 "
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.rbnReqMinSi)
        Me.Panel10.Controls.Add(Me.rbnReqMinNo)
        Me.Panel10.Location = New System.Drawing.Point(386, 16)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(85, 26)
        Me.Panel10.TabIndex = 141
        '
        'rbnReqMinSi
        '
        Me.rbnReqMinSi.AutoSize = True
        Me.rbnReqMinSi.Location = New System.Drawing.Point(4, 6)
        Me.rbnReqMinSi.Name = "rbnReqMinSi"
        Me.rbnReqMinSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnReqMinSi.TabIndex = 134
        Me.rbnReqMinSi.Tag = "1"
        Me.rbnReqMinSi.Text = "si"
        Me.rbnReqMinSi.UseVisualStyleBackColor = True
        '
        'rbnReqMinNo
        '
        Me.rbnReqMinNo.AutoSize = True
        Me.rbnReqMinNo.Location = New System.Drawing.Point(42, 6)
        Me.rbnReqMinNo.Name = "rbnReqMinNo"
        Me.rbnReqMinNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnReqMinNo.TabIndex = 135
        Me.rbnReqMinNo.Tag = "2"
        Me.rbnReqMinNo.Text = "no"
        Me.rbnReqMinNo.UseVisualStyleBackColor = True
        '
        'pnlBdiagnEn
        '
        Me.pnlBdiagnEn.Controls.Add(Me.rbnDiagnEnNo)
        Me.pnlBdiagnEn.Controls.Add(Me.rbnDiagnEnSi)
        Me.pnlBdiagnEn.Controls.Add(Me.Label54)
        Me.pnlBdiagnEn.Location = New System.Drawing.Point(6, 51)
        Me.pnlBdiagnEn.Name = "pnlBdiagnEn"
        Me.pnlBdiagnEn.Size = New System.Drawing.Size(473, 34)
        Me.pnlBdiagnEn.TabIndex = 142
        Me.pnlBdiagnEn.Visible = False
        '
        'rbnDiagnEnNo
        '
        Me.rbnDiagnEnNo.AutoSize = True
        Me.rbnDiagnEnNo.Location = New System.Drawing.Point(422, 9)
        Me.rbnDiagnEnNo.Name = "rbnDiagnEnNo"
        Me.rbnDiagnEnNo.Size = New System.Drawing.Size(37, 17)
        Me.rbnDiagnEnNo.TabIndex = 138
        Me.rbnDiagnEnNo.Tag = "0"
        Me.rbnDiagnEnNo.Text = "no"
        Me.rbnDiagnEnNo.UseVisualStyleBackColor = True
        '
        'rbnDiagnEnSi
        '
        Me.rbnDiagnEnSi.AutoSize = True
        Me.rbnDiagnEnSi.Location = New System.Drawing.Point(384, 9)
        Me.rbnDiagnEnSi.Name = "rbnDiagnEnSi"
        Me.rbnDiagnEnSi.Size = New System.Drawing.Size(32, 17)
        Me.rbnDiagnEnSi.TabIndex = 137
        Me.rbnDiagnEnSi.Tag = "1"
        Me.rbnDiagnEnSi.Text = "si"
        Me.rbnDiagnEnSi.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 11)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(236, 13)
        Me.Label54.TabIndex = 136
        Me.Label54.Text = "E' stata eseguita la diagnosi energetica richiesta "
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.txbDichIscr)
        Me.GroupBox19.Controls.Add(Me.Label46)
        Me.GroupBox19.Controls.Add(Me.Label62)
        Me.GroupBox19.Controls.Add(Me.Label61)
        Me.GroupBox19.Controls.Add(Me.txbDichNome)
        Me.GroupBox19.Controls.Add(Me.txbDichAlbo)
        Me.GroupBox19.Controls.Add(Me.Label147)
        Me.GroupBox19.Location = New System.Drawing.Point(526, 535)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(480, 187)
        Me.GroupBox19.TabIndex = 183
        Me.GroupBox19.TabStop = False
        '
        'txbDichIscr
        '
        Me.txbDichIscr.Location = New System.Drawing.Point(15, 145)
        Me.txbDichIscr.Name = "txbDichIscr"
        Me.txbDichIscr.Size = New System.Drawing.Size(450, 20)
        Me.txbDichIscr.TabIndex = 152
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(7, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(170, 13)
        Me.Label46.TabIndex = 144
        Me.Label46.Text = "Dichiarazione di rispondenza"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(15, 129)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(108, 13)
        Me.Label62.TabIndex = 151
        Me.Label62.Text = "Numero dell'iscrizione"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(15, 31)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(91, 13)
        Me.Label61.TabIndex = 150
        Me.Label61.Text = "Nome e cognome"
        '
        'txbDichNome
        '
        Me.txbDichNome.Location = New System.Drawing.Point(15, 47)
        Me.txbDichNome.Name = "txbDichNome"
        Me.txbDichNome.Size = New System.Drawing.Size(450, 20)
        Me.txbDichNome.TabIndex = 149
        '
        'txbDichAlbo
        '
        Me.txbDichAlbo.Location = New System.Drawing.Point(15, 96)
        Me.txbDichAlbo.Name = "txbDichAlbo"
        Me.txbDichAlbo.Size = New System.Drawing.Size(450, 20)
        Me.txbDichAlbo.TabIndex = 148
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(15, 80)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(255, 13)
        Me.Label147.TabIndex = 147
        Me.Label147.Text = "Albo, ordine o collegio professionale di appartenenza"
        '
        'btnRel
        '
        Me.btnRel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRel.Location = New System.Drawing.Point(600, 937)
        Me.btnRel.Name = "btnRel"
        Me.btnRel.Size = New System.Drawing.Size(80, 40)
        Me.btnRel.TabIndex = 1
        Me.btnRel.Text = "Visualizza relazione"
        Me.btnRel.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(165, 73)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(400, 20)
        Me.TextBox1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sito in:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(165, 31)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(400, 20)
        Me.TextBox2.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Tipo di opere da realizzare:"
        '
        'BtnRelEmilia
        '
        Me.BtnRelEmilia.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BtnRelEmilia.Location = New System.Drawing.Point(397, 937)
        Me.BtnRelEmilia.Name = "BtnRelEmilia"
        Me.BtnRelEmilia.Size = New System.Drawing.Size(118, 40)
        Me.BtnRelEmilia.TabIndex = 2
        Me.BtnRelEmilia.Text = "Visualizza relazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "EMILIA ROMAGNA"
        Me.BtnRelEmilia.UseVisualStyleBackColor = True
        Me.BtnRelEmilia.Visible = False
        '
        'FrmDatiRelDM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1280, 989)
        Me.Controls.Add(Me.BtnRelEmilia)
        Me.Controls.Add(Me.btnRel)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "FrmDatiRelDM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Relazione tecnica"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.grpVerEstive.ResumeLayout(False)
        Me.grpVerEstive.PerformLayout()
        Me.pnlC.ResumeLayout(False)
        Me.pnlC.PerformLayout()
        Me.grpRegol.ResumeLayout(False)
        Me.grpRegol.PerformLayout()
        Me.pnlCompensNo.ResumeLayout(False)
        Me.pnlCompensNo.PerformLayout()
        Me.pnlValvole.ResumeLayout(False)
        Me.pnlValvole.PerformLayout()
        Me.pnlValvSi.ResumeLayout(False)
        Me.pnlValvSi.PerformLayout()
        Me.pnlRegAutom.ResumeLayout(False)
        Me.pnlRegAutom.PerformLayout()
        Me.grpFontiRinn.ResumeLayout(False)
        Me.grpFontiRinn.PerformLayout()
        Me.grpContab.ResumeLayout(False)
        Me.grpContab.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlContabNo.ResumeLayout(False)
        Me.pnlContabNo.PerformLayout()
        Me.grpBacs.ResumeLayout(False)
        Me.grpBacs.PerformLayout()
        Me.grpMisEnergia.ResumeLayout(False)
        Me.grpMisEnergia.PerformLayout()
        Me.pnlMis.ResumeLayout(False)
        Me.pnlMis.PerformLayout()
        Me.grpTelerisc.ResumeLayout(False)
        Me.grpTelerisc.PerformLayout()
        Me.grpRifl.ResumeLayout(False)
        Me.grpRifl.PerformLayout()
        Me.pnlRiflSi.ResumeLayout(False)
        Me.pnlRiflSi.PerformLayout()
        Me.pnlRiflNo.ResumeLayout(False)
        Me.pnlRiflNo.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlCliPassNo.ResumeLayout(False)
        Me.pnlCliPassNo.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnlFiltro.ResumeLayout(False)
        Me.pnlFiltro.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.grpInvolRiqual.ResumeLayout(False)
        CType(Me.grdOpa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.pnlAll12.ResumeLayout(False)
        Me.pnlAll12.PerformLayout()
        CType(Me.nrSchede, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrTabFin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrTabOpa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAll13.ResumeLayout(False)
        Me.pnlAll13.PerformLayout()
        CType(Me.nrSchemi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAll1.ResumeLayout(False)
        Me.pnlAll1.PerformLayout()
        CType(Me.nrGraf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrProsp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrPiante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRegCom.ResumeLayout(False)
        Me.grpRegCom.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.grpDiagn.ResumeLayout(False)
        Me.grpDiagn.PerformLayout()
        Me.pnlDiagn.ResumeLayout(False)
        Me.pnlDiagn.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.pnlBdiagnEn.ResumeLayout(False)
        Me.pnlBdiagnEn.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
