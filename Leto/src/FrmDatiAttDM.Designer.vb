Partial Class FrmDatiAttDM
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non eseguirne le modifiche nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDatiAttDM))
        Me.txtInterno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIndir = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPiano = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbtCertRiqual = New System.Windows.Forms.RadioButton()
        Me.rbtCertPropr = New System.Windows.Forms.RadioButton()
        Me.rbtCertNuovo = New System.Windows.Forms.RadioButton()
        Me.txtSubDa1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtComCat = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAPE = New System.Windows.Forms.Button()
        Me.grdRacc = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.tabDatiCert = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.DtpEmiss = New System.Windows.Forms.DateTimePicker()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dtpValidAqe = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCodAQE = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dtpValidApe = New System.Windows.Forms.DateTimePicker()
        Me.txtCodAPE = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnElimLogo = New System.Windows.Forms.Button()
        Me.btnLogo = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TlpCatasto = New System.Windows.Forms.TableLayoutPanel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtSub1 = New System.Windows.Forms.TextBox()
        Me.txtSub2 = New System.Windows.Forms.TextBox()
        Me.txtSub3 = New System.Windows.Forms.TextBox()
        Me.txtSub4 = New System.Windows.Forms.TextBox()
        Me.txtSub5 = New System.Windows.Forms.TextBox()
        Me.txtSub6 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtSub7 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtSubA4 = New System.Windows.Forms.TextBox()
        Me.txtSub8 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtSub9 = New System.Windows.Forms.TextBox()
        Me.txtSubDa2 = New System.Windows.Forms.TextBox()
        Me.txtSub10 = New System.Windows.Forms.TextBox()
        Me.txtSubDa4 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtSub11 = New System.Windows.Forms.TextBox()
        Me.txtSubA2 = New System.Windows.Forms.TextBox()
        Me.txtSubA1 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtSub12 = New System.Windows.Forms.TextBox()
        Me.txtSubA3 = New System.Windows.Forms.TextBox()
        Me.txtSub13 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtSubDa3 = New System.Windows.Forms.TextBox()
        Me.txtSub14 = New System.Windows.Forms.TextBox()
        Me.txtSub15 = New System.Windows.Forms.TextBox()
        Me.txtSub16 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtSub17 = New System.Windows.Forms.TextBox()
        Me.txtSub18 = New System.Windows.Forms.TextBox()
        Me.txtSub19 = New System.Windows.Forms.TextBox()
        Me.txtSub20 = New System.Windows.Forms.TextBox()
        Me.txtFoglio = New System.Windows.Forms.TextBox()
        Me.txtSezione = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPart = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtCodCat = New System.Windows.Forms.TextBox()
        Me.BtnElimCatasto = New System.Windows.Forms.Button()
        Me.CboCatasto = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.rbtCertRistrutt = New System.Windows.Forms.RadioButton()
        Me.rbtCertLoc = New System.Windows.Forms.RadioButton()
        Me.txtCertAltro = New System.Windows.Forms.TextBox()
        Me.rbtCertAltro = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtNrUI = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.rbtOggGruppo = New System.Windows.Forms.RadioButton()
        Me.rbtOggUnit = New System.Windows.Forms.RadioButton()
        Me.rbtOggEdif = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblComune = New System.Windows.Forms.Label()
        Me.TxtCap = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.btnElimFoto = New System.Windows.Forms.Button()
        Me.btnFoto = New System.Windows.Forms.Button()
        Me.picFoto = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.cboClasse = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtEpTot = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.pnlDataSopr = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dtpSopralluogo = New System.Windows.Forms.DateTimePicker()
        Me.rbtSoprallNo = New System.Windows.Forms.RadioButton()
        Me.rbtSoprallSi = New System.Windows.Forms.RadioButton()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtOmbre = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtVetro = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTelaio = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtStruttura = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCopertura = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.BtnSalvaCertif = New System.Windows.Forms.Button()
        Me.BtnCaricaCert = New System.Windows.Forms.Button()
        Me.TxtCertifCognome = New System.Windows.Forms.TextBox()
        Me.TxtCertifDenomin = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cboDichGenere = New System.Windows.Forms.ComboBox()
        Me.txtDichNome = New System.Windows.Forms.TextBox()
        Me.lblDichNuovo = New System.Windows.Forms.Label()
        Me.lblDichEsist = New System.Windows.Forms.Label()
        Me.txtCertifTel = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtInfoCert = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtOrdine = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtTitolo = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtCertifEmail = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtCertifIndir = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtCertifNome = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.rbtTipoCertSocieta = New System.Windows.Forms.RadioButton()
        Me.rbtTipoCertTecnico = New System.Windows.Forms.RadioButton()
        Me.rbtTipoCertEnte = New System.Windows.Forms.RadioButton()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.pnlEdifScol = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtCodEdifScol = New System.Windows.Forms.TextBox()
        Me.cboTipoCostr = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtIDcatast = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboTipoEdil = New System.Windows.Forms.ComboBox()
        Me.cboPropr = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TbpER = New System.Windows.Forms.TabPage()
        Me.BtnAggiungiPropr = New System.Windows.Forms.Button()
        Me.GrdProprietari = New System.Windows.Forms.DataGridView()
        Me.ColTitolo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCognome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCodiceFiscale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAzienda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPartitaIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColElim = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TxtMiglior = New System.Windows.Forms.TextBox()
        Me.TxtAltroTrasp = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.CboChiusureTrasp = New System.Windows.Forms.ComboBox()
        Me.TxtAltroBasam = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.CboChiusureBasam = New System.Windows.Forms.ComboBox()
        Me.TxtAltroCopert = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.CboChiusureCopert = New System.Windows.Forms.ComboBox()
        Me.TxtAltroVert = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.CboChiusureVert = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.CboCarEdil = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.CboTipoEdilER = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.CboTipoOrig = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TxtCarImpIllum = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TxtFonteImpAcs = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TxtFonteImpRaffr = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TxtFonteImpRisc = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TxtCarImpAcs = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TxtCarImpRaffr = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TxtCarImpRisc = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TxtAltriDispEnerg = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TxtBacs = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TxtCarEdil = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.DtpTitoloAbil = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtTitoloAbil = New System.Windows.Forms.TextBox()
        Me.CboTitoloAbil = New System.Windows.Forms.ComboBox()
        Me.GrpProf = New System.Windows.Forms.GroupBox()
        Me.TxtCognome = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtAzienda = New System.Windows.Forms.TextBox()
        Me.LblAzienda = New System.Windows.Forms.Label()
        Me.TxtNome = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.RbtProfDir = New System.Windows.Forms.RadioButton()
        Me.RbtProfMecc = New System.Windows.Forms.RadioButton()
        Me.RbtProfElettr = New System.Windows.Forms.RadioButton()
        Me.RbtProfArch = New System.Windows.Forms.RadioButton()
        Me.CboTitolo = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CboTipoInterv = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtSistElab = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtProprietario = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtOrigDati = New System.Windows.Forms.TextBox()
        Me.btnAQE = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnXML = New System.Windows.Forms.Button()
        Me.btnXMLrid = New System.Windows.Forms.Button()
        Me.ErrDatiGen = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BtnXMLemilia = New System.Windows.Forms.Button()
        CType(Me.grdRacc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDatiCert.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TlpCatasto.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.pnlDataSopr.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.pnlEdifScol.SuspendLayout()
        Me.TbpER.SuspendLayout()
        CType(Me.GrdProprietari, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GrpProf.SuspendLayout()
        CType(Me.ErrDatiGen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtInterno
        '
        Me.txtInterno.Location = New System.Drawing.Point(240, 117)
        Me.txtInterno.Name = "txtInterno"
        Me.txtInterno.Size = New System.Drawing.Size(290, 20)
        Me.txtInterno.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(185, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Interno:"
        '
        'txtIndir
        '
        Me.txtIndir.Location = New System.Drawing.Point(240, 67)
        Me.txtIndir.Name = "txtIndir"
        Me.txtIndir.Size = New System.Drawing.Size(290, 20)
        Me.txtIndir.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(185, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Indirizzo:"
        '
        'txtPiano
        '
        Me.txtPiano.Location = New System.Drawing.Point(240, 92)
        Me.txtPiano.Name = "txtPiano"
        Me.txtPiano.Size = New System.Drawing.Size(290, 20)
        Me.txtPiano.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(185, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Piano:"
        '
        'rbtCertRiqual
        '
        Me.rbtCertRiqual.AutoSize = True
        Me.rbtCertRiqual.Location = New System.Drawing.Point(13, 120)
        Me.rbtCertRiqual.Name = "rbtCertRiqual"
        Me.rbtCertRiqual.Size = New System.Drawing.Size(152, 17)
        Me.rbtCertRiqual.TabIndex = 6
        Me.rbtCertRiqual.TabStop = True
        Me.rbtCertRiqual.Tag = "5"
        Me.rbtCertRiqual.Text = "Riqualificazione energetica"
        Me.rbtCertRiqual.UseVisualStyleBackColor = True
        '
        'rbtCertPropr
        '
        Me.rbtCertPropr.AutoSize = True
        Me.rbtCertPropr.Location = New System.Drawing.Point(13, 45)
        Me.rbtCertPropr.Name = "rbtCertPropr"
        Me.rbtCertPropr.Size = New System.Drawing.Size(129, 17)
        Me.rbtCertPropr.TabIndex = 5
        Me.rbtCertPropr.TabStop = True
        Me.rbtCertPropr.Tag = "2"
        Me.rbtCertPropr.Text = "Passaggio di proprietà"
        Me.rbtCertPropr.UseVisualStyleBackColor = True
        '
        'rbtCertNuovo
        '
        Me.rbtCertNuovo.AutoSize = True
        Me.rbtCertNuovo.Location = New System.Drawing.Point(13, 20)
        Me.rbtCertNuovo.Name = "rbtCertNuovo"
        Me.rbtCertNuovo.Size = New System.Drawing.Size(114, 17)
        Me.rbtCertNuovo.TabIndex = 4
        Me.rbtCertNuovo.TabStop = True
        Me.rbtCertNuovo.Tag = "1"
        Me.rbtCertNuovo.Text = "Nuova costruzione"
        Me.rbtCertNuovo.UseVisualStyleBackColor = True
        '
        'txtSubDa1
        '
        Me.txtSubDa1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubDa1.Location = New System.Drawing.Point(142, 138)
        Me.txtSubDa1.Name = "txtSubDa1"
        Me.txtSubDa1.Size = New System.Drawing.Size(35, 20)
        Me.txtSubDa1.TabIndex = 9
        Me.txtSubDa1.Tag = "1"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Subalterni"
        '
        'TxtComCat
        '
        Me.TxtComCat.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.TxtComCat, 6)
        Me.TxtComCat.Location = New System.Drawing.Point(101, 56)
        Me.TxtComCat.Name = "TxtComCat"
        Me.TxtComCat.Size = New System.Drawing.Size(240, 20)
        Me.TxtComCat.TabIndex = 5
        Me.TxtComCat.Tag = "1"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Comune catastale"
        '
        'btnAPE
        '
        Me.btnAPE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAPE.Location = New System.Drawing.Point(1634, 728)
        Me.btnAPE.Name = "btnAPE"
        Me.btnAPE.Size = New System.Drawing.Size(80, 40)
        Me.btnAPE.TabIndex = 3
        Me.btnAPE.Text = "Visualizza APE"
        Me.btnAPE.UseVisualStyleBackColor = True
        '
        'grdRacc
        '
        Me.grdRacc.AllowUserToAddRows = False
        Me.grdRacc.AllowUserToDeleteRows = False
        Me.grdRacc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdRacc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRacc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column6, Me.Column3, Me.Column7, Me.Column4})
        Me.grdRacc.Location = New System.Drawing.Point(20, 17)
        Me.grdRacc.Name = "grdRacc"
        Me.grdRacc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdRacc.Size = New System.Drawing.Size(801, 307)
        Me.grdRacc.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "Tipo di intervento raccomandato"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 200
        '
        'Column6
        '
        Me.Column6.HeaderText = "Comporta una ristrutturazione importante"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "Tempo di ritorno dell'investimento in anni"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'Column7
        '
        Me.Column7.HeaderText = "EP gl,nren raggiungibile con l'intervento (kWh/m²anno)"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 80
        '
        'Column4
        '
        Me.Column4.HeaderText = "Classe energetica raggiungibile con l'intervento"
        Me.Column4.Items.AddRange(New Object() {"A4", "A3", "A2", "A1", "B", "C", "D", "E", "F", "G"})
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column4.Width = 80
        '
        'txtInfo
        '
        Me.txtInfo.Location = New System.Drawing.Point(21, 78)
        Me.txtInfo.MaxLength = 255
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfo.Size = New System.Drawing.Size(771, 50)
        Me.txtInfo.TabIndex = 6
        '
        'tabDatiCert
        '
        Me.tabDatiCert.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabDatiCert.Controls.Add(Me.TabPage6)
        Me.tabDatiCert.Controls.Add(Me.TabPage1)
        Me.tabDatiCert.Controls.Add(Me.TabPage2)
        Me.tabDatiCert.Controls.Add(Me.TabPage3)
        Me.tabDatiCert.Controls.Add(Me.TabPage4)
        Me.tabDatiCert.Controls.Add(Me.TabPage5)
        Me.tabDatiCert.Controls.Add(Me.TabPage8)
        Me.tabDatiCert.Controls.Add(Me.TabPage7)
        Me.tabDatiCert.Controls.Add(Me.TbpER)
        Me.tabDatiCert.Location = New System.Drawing.Point(12, 11)
        Me.tabDatiCert.Multiline = True
        Me.tabDatiCert.Name = "tabDatiCert"
        Me.tabDatiCert.SelectedIndex = 0
        Me.tabDatiCert.Size = New System.Drawing.Size(1792, 711)
        Me.tabDatiCert.TabIndex = 7
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.DtpEmiss)
        Me.TabPage6.Controls.Add(Me.Label25)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Controls.Add(Me.GroupBox3)
        Me.TabPage6.Controls.Add(Me.btnElimLogo)
        Me.TabPage6.Controls.Add(Me.btnLogo)
        Me.TabPage6.Controls.Add(Me.picLogo)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1784, 685)
        Me.TabPage6.TabIndex = 10
        Me.TabPage6.Text = "Intestazione"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'DtpEmiss
        '
        Me.DtpEmiss.Location = New System.Drawing.Point(449, 256)
        Me.DtpEmiss.MinDate = New Date(2017, 4, 12, 0, 0, 0, 0)
        Me.DtpEmiss.Name = "DtpEmiss"
        Me.DtpEmiss.Size = New System.Drawing.Size(165, 20)
        Me.DtpEmiss.TabIndex = 24
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(338, 262)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 13)
        Me.Label25.TabIndex = 23
        Me.Label25.Text = "Data di emissione"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.dtpValidAqe)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtCodAQE)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(313, 139)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(322, 101)
        Me.GroupBox5.TabIndex = 20
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "AQE"
        '
        'dtpValidAqe
        '
        Me.dtpValidAqe.Location = New System.Drawing.Point(136, 61)
        Me.dtpValidAqe.MinDate = New Date(2017, 4, 12, 0, 0, 0, 0)
        Me.dtpValidAqe.Name = "dtpValidAqe"
        Me.dtpValidAqe.Size = New System.Drawing.Size(165, 20)
        Me.dtpValidAqe.TabIndex = 22
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(25, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Valido fino al:"
        '
        'txtCodAQE
        '
        Me.txtCodAQE.Location = New System.Drawing.Point(136, 26)
        Me.txtCodAQE.Name = "txtCodAQE"
        Me.txtCodAQE.Size = New System.Drawing.Size(165, 20)
        Me.txtCodAQE.TabIndex = 19
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Codice identificativo:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.dtpValidApe)
        Me.GroupBox3.Controls.Add(Me.txtCodAPE)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Location = New System.Drawing.Point(313, 23)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(322, 101)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "APE"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(25, 67)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Valido fino al:"
        '
        'dtpValidApe
        '
        Me.dtpValidApe.Location = New System.Drawing.Point(136, 63)
        Me.dtpValidApe.MinDate = New Date(2017, 4, 12, 0, 0, 0, 0)
        Me.dtpValidApe.Name = "dtpValidApe"
        Me.dtpValidApe.Size = New System.Drawing.Size(165, 20)
        Me.dtpValidApe.TabIndex = 21
        '
        'txtCodAPE
        '
        Me.txtCodAPE.Location = New System.Drawing.Point(136, 26)
        Me.txtCodAPE.Name = "txtCodAPE"
        Me.txtCodAPE.Size = New System.Drawing.Size(165, 20)
        Me.txtCodAPE.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Codice identificativo:"
        '
        'btnElimLogo
        '
        Me.btnElimLogo.Location = New System.Drawing.Point(192, 66)
        Me.btnElimLogo.Name = "btnElimLogo"
        Me.btnElimLogo.Size = New System.Drawing.Size(80, 40)
        Me.btnElimLogo.TabIndex = 17
        Me.btnElimLogo.Text = "Elimina logo"
        Me.btnElimLogo.UseVisualStyleBackColor = True
        '
        'btnLogo
        '
        Me.btnLogo.Location = New System.Drawing.Point(192, 20)
        Me.btnLogo.Name = "btnLogo"
        Me.btnLogo.Size = New System.Drawing.Size(80, 40)
        Me.btnLogo.TabIndex = 16
        Me.btnLogo.Text = "Inserisci logo regione"
        Me.btnLogo.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLogo.Location = New System.Drawing.Point(26, 20)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(150, 150)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 15
        Me.picLogo.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox12)
        Me.TabPage1.Controls.Add(Me.GroupBox11)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1784, 685)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dati generali"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TlpCatasto)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 224)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(947, 238)
        Me.GroupBox6.TabIndex = 63
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Dati catastali"
        '
        'TlpCatasto
        '
        Me.TlpCatasto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.ColumnCount = 21
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TlpCatasto.Controls.Add(Me.Label54, 0, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub1, 1, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub2, 2, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub3, 3, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub4, 4, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub5, 5, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub6, 6, 4)
        Me.TlpCatasto.Controls.Add(Me.Label47, 3, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSub7, 7, 4)
        Me.TlpCatasto.Controls.Add(Me.Label52, 18, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSubA4, 19, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSub8, 8, 4)
        Me.TlpCatasto.Controls.Add(Me.Label44, 4, 2)
        Me.TlpCatasto.Controls.Add(Me.txtSub9, 9, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSubDa2, 7, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSub10, 10, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSubDa4, 17, 3)
        Me.TlpCatasto.Controls.Add(Me.Label53, 16, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSub11, 11, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSubA2, 9, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSubA1, 4, 3)
        Me.TlpCatasto.Controls.Add(Me.Label49, 6, 3)
        Me.TlpCatasto.Controls.Add(Me.Label50, 13, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSub12, 12, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSubA3, 14, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSub13, 13, 4)
        Me.TlpCatasto.Controls.Add(Me.Label48, 8, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSubDa3, 12, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSub14, 14, 4)
        Me.TlpCatasto.Controls.Add(Me.Label2, 0, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSub15, 15, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub16, 16, 4)
        Me.TlpCatasto.Controls.Add(Me.Label51, 11, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSubDa1, 2, 3)
        Me.TlpCatasto.Controls.Add(Me.Label46, 1, 3)
        Me.TlpCatasto.Controls.Add(Me.txtSub17, 17, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub18, 18, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub19, 19, 4)
        Me.TlpCatasto.Controls.Add(Me.txtSub20, 20, 4)
        Me.TlpCatasto.Controls.Add(Me.txtFoglio, 6, 2)
        Me.TlpCatasto.Controls.Add(Me.txtSezione, 3, 2)
        Me.TlpCatasto.Controls.Add(Me.Label3, 1, 2)
        Me.TlpCatasto.Controls.Add(Me.txtPart, 12, 2)
        Me.TlpCatasto.Controls.Add(Me.Label45, 10, 2)
        Me.TlpCatasto.Controls.Add(Me.Label1, 0, 1)
        Me.TlpCatasto.Controls.Add(Me.Label18, 9, 1)
        Me.TlpCatasto.Controls.Add(Me.TxtCodCat, 12, 1)
        Me.TlpCatasto.Controls.Add(Me.BtnElimCatasto, 0, 0)
        Me.TlpCatasto.Controls.Add(Me.TxtComCat, 1, 1)
        Me.TlpCatasto.Controls.Add(Me.CboCatasto, 1, 0)
        Me.TlpCatasto.Location = New System.Drawing.Point(6, 19)
        Me.TlpCatasto.Name = "TlpCatasto"
        Me.TlpCatasto.RowCount = 5
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlpCatasto.Size = New System.Drawing.Size(935, 213)
        Me.TlpCatasto.TabIndex = 0
        '
        'Label54
        '
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(3, 184)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(72, 13)
        Me.Label54.TabIndex = 39
        Me.Label54.Text = "Altri subalterni"
        '
        'txtSub1
        '
        Me.txtSub1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub1.Location = New System.Drawing.Point(101, 181)
        Me.txtSub1.Name = "txtSub1"
        Me.txtSub1.Size = New System.Drawing.Size(30, 20)
        Me.txtSub1.TabIndex = 40
        Me.txtSub1.Tag = "1"
        '
        'txtSub2
        '
        Me.txtSub2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub2.Location = New System.Drawing.Point(142, 181)
        Me.txtSub2.Name = "txtSub2"
        Me.txtSub2.Size = New System.Drawing.Size(30, 20)
        Me.txtSub2.TabIndex = 41
        Me.txtSub2.Tag = "2"
        '
        'txtSub3
        '
        Me.txtSub3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub3.Location = New System.Drawing.Point(183, 181)
        Me.txtSub3.Name = "txtSub3"
        Me.txtSub3.Size = New System.Drawing.Size(30, 20)
        Me.txtSub3.TabIndex = 42
        Me.txtSub3.Tag = "3"
        '
        'txtSub4
        '
        Me.txtSub4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub4.Location = New System.Drawing.Point(224, 181)
        Me.txtSub4.Name = "txtSub4"
        Me.txtSub4.Size = New System.Drawing.Size(30, 20)
        Me.txtSub4.TabIndex = 43
        Me.txtSub4.Tag = "4"
        '
        'txtSub5
        '
        Me.txtSub5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub5.Location = New System.Drawing.Point(265, 181)
        Me.txtSub5.Name = "txtSub5"
        Me.txtSub5.Size = New System.Drawing.Size(30, 20)
        Me.txtSub5.TabIndex = 44
        Me.txtSub5.Tag = "5"
        '
        'txtSub6
        '
        Me.txtSub6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub6.Location = New System.Drawing.Point(306, 181)
        Me.txtSub6.Name = "txtSub6"
        Me.txtSub6.Size = New System.Drawing.Size(30, 20)
        Me.txtSub6.TabIndex = 45
        Me.txtSub6.Tag = "6"
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(205, 142)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(13, 13)
        Me.Label47.TabIndex = 26
        Me.Label47.Text = "a"
        '
        'txtSub7
        '
        Me.txtSub7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub7.Location = New System.Drawing.Point(347, 181)
        Me.txtSub7.Name = "txtSub7"
        Me.txtSub7.Size = New System.Drawing.Size(30, 20)
        Me.txtSub7.TabIndex = 46
        Me.txtSub7.Tag = "7"
        '
        'Label52
        '
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(820, 142)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(13, 13)
        Me.Label52.TabIndex = 38
        Me.Label52.Text = "a"
        '
        'txtSubA4
        '
        Me.txtSubA4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubA4.Location = New System.Drawing.Point(839, 138)
        Me.txtSubA4.Name = "txtSubA4"
        Me.txtSubA4.Size = New System.Drawing.Size(35, 20)
        Me.txtSubA4.TabIndex = 16
        Me.txtSubA4.Tag = "4"
        '
        'txtSub8
        '
        Me.txtSub8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub8.Location = New System.Drawing.Point(388, 181)
        Me.txtSub8.Name = "txtSub8"
        Me.txtSub8.Size = New System.Drawing.Size(30, 20)
        Me.txtSub8.TabIndex = 47
        Me.txtSub8.Tag = "8"
        '
        'Label44
        '
        Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label44.AutoSize = True
        Me.TlpCatasto.SetColumnSpan(Me.Label44, 2)
        Me.Label44.Location = New System.Drawing.Point(306, 101)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 13)
        Me.Label44.TabIndex = 20
        Me.Label44.Text = "Foglio"
        '
        'txtSub9
        '
        Me.txtSub9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub9.Location = New System.Drawing.Point(429, 181)
        Me.txtSub9.Name = "txtSub9"
        Me.txtSub9.Size = New System.Drawing.Size(30, 20)
        Me.txtSub9.TabIndex = 48
        Me.txtSub9.Tag = "9"
        '
        'txtSubDa2
        '
        Me.txtSubDa2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubDa2.Location = New System.Drawing.Point(347, 138)
        Me.txtSubDa2.Name = "txtSubDa2"
        Me.txtSubDa2.Size = New System.Drawing.Size(35, 20)
        Me.txtSubDa2.TabIndex = 11
        Me.txtSubDa2.Tag = "2"
        '
        'txtSub10
        '
        Me.txtSub10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub10.Location = New System.Drawing.Point(470, 181)
        Me.txtSub10.Name = "txtSub10"
        Me.txtSub10.Size = New System.Drawing.Size(30, 20)
        Me.txtSub10.TabIndex = 49
        Me.txtSub10.Tag = "10"
        '
        'txtSubDa4
        '
        Me.txtSubDa4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubDa4.Location = New System.Drawing.Point(757, 138)
        Me.txtSubDa4.Name = "txtSubDa4"
        Me.txtSubDa4.Size = New System.Drawing.Size(35, 20)
        Me.txtSubDa4.TabIndex = 15
        Me.txtSubDa4.Tag = "4"
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(732, 142)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(19, 13)
        Me.Label53.TabIndex = 36
        Me.Label53.Text = "da"
        '
        'txtSub11
        '
        Me.txtSub11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub11.Location = New System.Drawing.Point(511, 181)
        Me.txtSub11.Name = "txtSub11"
        Me.txtSub11.Size = New System.Drawing.Size(30, 20)
        Me.txtSub11.TabIndex = 50
        Me.txtSub11.Tag = "11"
        '
        'txtSubA2
        '
        Me.txtSubA2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubA2.Location = New System.Drawing.Point(429, 138)
        Me.txtSubA2.Name = "txtSubA2"
        Me.txtSubA2.Size = New System.Drawing.Size(35, 20)
        Me.txtSubA2.TabIndex = 12
        Me.txtSubA2.Tag = "2"
        '
        'txtSubA1
        '
        Me.txtSubA1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubA1.Location = New System.Drawing.Point(224, 138)
        Me.txtSubA1.Name = "txtSubA1"
        Me.txtSubA1.Size = New System.Drawing.Size(35, 20)
        Me.txtSubA1.TabIndex = 10
        Me.txtSubA1.Tag = "1"
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(322, 142)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(19, 13)
        Me.Label49.TabIndex = 28
        Me.Label49.Text = "da"
        '
        'Label50
        '
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(615, 142)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(13, 13)
        Me.Label50.TabIndex = 34
        Me.Label50.Text = "a"
        '
        'txtSub12
        '
        Me.txtSub12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub12.Location = New System.Drawing.Point(552, 181)
        Me.txtSub12.Name = "txtSub12"
        Me.txtSub12.Size = New System.Drawing.Size(30, 20)
        Me.txtSub12.TabIndex = 51
        Me.txtSub12.Tag = "12"
        '
        'txtSubA3
        '
        Me.txtSubA3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubA3.Location = New System.Drawing.Point(634, 138)
        Me.txtSubA3.Name = "txtSubA3"
        Me.txtSubA3.Size = New System.Drawing.Size(35, 20)
        Me.txtSubA3.TabIndex = 14
        Me.txtSubA3.Tag = "3"
        '
        'txtSub13
        '
        Me.txtSub13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub13.Location = New System.Drawing.Point(593, 181)
        Me.txtSub13.Name = "txtSub13"
        Me.txtSub13.Size = New System.Drawing.Size(30, 20)
        Me.txtSub13.TabIndex = 52
        Me.txtSub13.Tag = "13"
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(410, 142)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(13, 13)
        Me.Label48.TabIndex = 30
        Me.Label48.Text = "a"
        '
        'txtSubDa3
        '
        Me.txtSubDa3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubDa3.Location = New System.Drawing.Point(552, 138)
        Me.txtSubDa3.Name = "txtSubDa3"
        Me.txtSubDa3.Size = New System.Drawing.Size(35, 20)
        Me.txtSubDa3.TabIndex = 13
        Me.txtSubDa3.Tag = "3"
        '
        'txtSub14
        '
        Me.txtSub14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub14.Location = New System.Drawing.Point(634, 181)
        Me.txtSub14.Name = "txtSub14"
        Me.txtSub14.Size = New System.Drawing.Size(30, 20)
        Me.txtSub14.TabIndex = 53
        Me.txtSub14.Tag = "14"
        '
        'txtSub15
        '
        Me.txtSub15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub15.Location = New System.Drawing.Point(675, 181)
        Me.txtSub15.Name = "txtSub15"
        Me.txtSub15.Size = New System.Drawing.Size(30, 20)
        Me.txtSub15.TabIndex = 54
        Me.txtSub15.Tag = "15"
        '
        'txtSub16
        '
        Me.txtSub16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub16.Location = New System.Drawing.Point(716, 181)
        Me.txtSub16.Name = "txtSub16"
        Me.txtSub16.Size = New System.Drawing.Size(30, 20)
        Me.txtSub16.TabIndex = 55
        Me.txtSub16.Tag = "16"
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(527, 142)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(19, 13)
        Me.Label51.TabIndex = 32
        Me.Label51.Text = "da"
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(117, 142)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(19, 13)
        Me.Label46.TabIndex = 24
        Me.Label46.Text = "da"
        '
        'txtSub17
        '
        Me.txtSub17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub17.Location = New System.Drawing.Point(757, 181)
        Me.txtSub17.Name = "txtSub17"
        Me.txtSub17.Size = New System.Drawing.Size(30, 20)
        Me.txtSub17.TabIndex = 56
        Me.txtSub17.Tag = "17"
        '
        'txtSub18
        '
        Me.txtSub18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub18.Location = New System.Drawing.Point(798, 181)
        Me.txtSub18.Name = "txtSub18"
        Me.txtSub18.Size = New System.Drawing.Size(30, 20)
        Me.txtSub18.TabIndex = 57
        Me.txtSub18.Tag = "18"
        '
        'txtSub19
        '
        Me.txtSub19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub19.Location = New System.Drawing.Point(839, 181)
        Me.txtSub19.Name = "txtSub19"
        Me.txtSub19.Size = New System.Drawing.Size(30, 20)
        Me.txtSub19.TabIndex = 58
        Me.txtSub19.Tag = "19"
        '
        'txtSub20
        '
        Me.txtSub20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub20.Location = New System.Drawing.Point(880, 181)
        Me.txtSub20.Name = "txtSub20"
        Me.txtSub20.Size = New System.Drawing.Size(30, 20)
        Me.txtSub20.TabIndex = 59
        Me.txtSub20.Tag = "20"
        '
        'txtFoglio
        '
        Me.txtFoglio.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.txtFoglio, 2)
        Me.txtFoglio.Location = New System.Drawing.Point(347, 97)
        Me.txtFoglio.Name = "txtFoglio"
        Me.txtFoglio.Size = New System.Drawing.Size(76, 20)
        Me.txtFoglio.TabIndex = 7
        Me.txtFoglio.Tag = "1"
        '
        'txtSezione
        '
        Me.txtSezione.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.txtSezione, 2)
        Me.txtSezione.Location = New System.Drawing.Point(183, 97)
        Me.txtSezione.Name = "txtSezione"
        Me.txtSezione.Size = New System.Drawing.Size(76, 20)
        Me.txtSezione.TabIndex = 6
        Me.txtSezione.Tag = "1"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.TlpCatasto.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Location = New System.Drawing.Point(132, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Sezione"
        '
        'txtPart
        '
        Me.txtPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.txtPart, 2)
        Me.txtPart.Location = New System.Drawing.Point(552, 97)
        Me.txtPart.Name = "txtPart"
        Me.txtPart.Size = New System.Drawing.Size(76, 20)
        Me.txtPart.TabIndex = 8
        Me.txtPart.Tag = "1"
        '
        'Label45
        '
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label45.AutoSize = True
        Me.TlpCatasto.SetColumnSpan(Me.Label45, 2)
        Me.Label45.Location = New System.Drawing.Point(496, 101)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(50, 13)
        Me.Label45.TabIndex = 22
        Me.Label45.Text = "Particella"
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label18.AutoSize = True
        Me.TlpCatasto.SetColumnSpan(Me.Label18, 3)
        Me.Label18.Location = New System.Drawing.Point(460, 60)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 13)
        Me.Label18.TabIndex = 60
        Me.Label18.Text = "Codice catastale"
        '
        'TxtCodCat
        '
        Me.TxtCodCat.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.TxtCodCat, 2)
        Me.TxtCodCat.Location = New System.Drawing.Point(552, 56)
        Me.TxtCodCat.Name = "TxtCodCat"
        Me.TxtCodCat.Size = New System.Drawing.Size(76, 20)
        Me.TxtCodCat.TabIndex = 61
        Me.TxtCodCat.Tag = "1"
        '
        'BtnElimCatasto
        '
        Me.BtnElimCatasto.Location = New System.Drawing.Point(3, 3)
        Me.BtnElimCatasto.Name = "BtnElimCatasto"
        Me.BtnElimCatasto.Size = New System.Drawing.Size(80, 40)
        Me.BtnElimCatasto.TabIndex = 60
        Me.BtnElimCatasto.Text = "Elimina dati catastali"
        Me.BtnElimCatasto.UseVisualStyleBackColor = True
        '
        'CboCatasto
        '
        Me.CboCatasto.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.CboCatasto, 6)
        Me.CboCatasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCatasto.FormattingEnabled = True
        Me.CboCatasto.Location = New System.Drawing.Point(101, 12)
        Me.CboCatasto.Name = "CboCatasto"
        Me.CboCatasto.Size = New System.Drawing.Size(240, 21)
        Me.CboCatasto.TabIndex = 63
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.rbtCertRistrutt)
        Me.GroupBox12.Controls.Add(Me.rbtCertLoc)
        Me.GroupBox12.Controls.Add(Me.txtCertAltro)
        Me.GroupBox12.Controls.Add(Me.rbtCertAltro)
        Me.GroupBox12.Controls.Add(Me.rbtCertNuovo)
        Me.GroupBox12.Controls.Add(Me.rbtCertPropr)
        Me.GroupBox12.Controls.Add(Me.rbtCertRiqual)
        Me.GroupBox12.Location = New System.Drawing.Point(238, 18)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(183, 183)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        '
        'rbtCertRistrutt
        '
        Me.rbtCertRistrutt.AutoSize = True
        Me.rbtCertRistrutt.Location = New System.Drawing.Point(13, 95)
        Me.rbtCertRistrutt.Name = "rbtCertRistrutt"
        Me.rbtCertRistrutt.Size = New System.Drawing.Size(150, 17)
        Me.rbtCertRistrutt.TabIndex = 8
        Me.rbtCertRistrutt.TabStop = True
        Me.rbtCertRistrutt.Tag = "4"
        Me.rbtCertRistrutt.Text = "Ristrutturazione importante"
        Me.rbtCertRistrutt.UseVisualStyleBackColor = True
        '
        'rbtCertLoc
        '
        Me.rbtCertLoc.AutoSize = True
        Me.rbtCertLoc.Location = New System.Drawing.Point(13, 70)
        Me.rbtCertLoc.Name = "rbtCertLoc"
        Me.rbtCertLoc.Size = New System.Drawing.Size(74, 17)
        Me.rbtCertLoc.TabIndex = 7
        Me.rbtCertLoc.TabStop = True
        Me.rbtCertLoc.Tag = "3"
        Me.rbtCertLoc.Text = "Locazione"
        Me.rbtCertLoc.UseVisualStyleBackColor = True
        '
        'txtCertAltro
        '
        Me.txtCertAltro.Location = New System.Drawing.Point(65, 147)
        Me.txtCertAltro.Name = "txtCertAltro"
        Me.txtCertAltro.Size = New System.Drawing.Size(100, 20)
        Me.txtCertAltro.TabIndex = 4
        Me.txtCertAltro.Visible = False
        '
        'rbtCertAltro
        '
        Me.rbtCertAltro.AutoSize = True
        Me.rbtCertAltro.Location = New System.Drawing.Point(13, 145)
        Me.rbtCertAltro.Name = "rbtCertAltro"
        Me.rbtCertAltro.Size = New System.Drawing.Size(46, 17)
        Me.rbtCertAltro.TabIndex = 0
        Me.rbtCertAltro.TabStop = True
        Me.rbtCertAltro.Tag = "6"
        Me.rbtCertAltro.Text = "Altro"
        Me.rbtCertAltro.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtNrUI)
        Me.GroupBox11.Controls.Add(Me.Label43)
        Me.GroupBox11.Controls.Add(Me.rbtOggGruppo)
        Me.GroupBox11.Controls.Add(Me.rbtOggUnit)
        Me.GroupBox11.Controls.Add(Me.rbtOggEdif)
        Me.GroupBox11.Location = New System.Drawing.Point(15, 18)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(208, 183)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Oggetto dell'attestato"
        '
        'txtNrUI
        '
        Me.txtNrUI.Location = New System.Drawing.Point(123, 149)
        Me.txtNrUI.Name = "txtNrUI"
        Me.txtNrUI.Size = New System.Drawing.Size(50, 20)
        Me.txtNrUI.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(16, 119)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(131, 26)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "Numero di unità immobiliari" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di cui è composto l'edificio"
        '
        'rbtOggGruppo
        '
        Me.rbtOggGruppo.AutoSize = True
        Me.rbtOggGruppo.Location = New System.Drawing.Point(21, 92)
        Me.rbtOggGruppo.Name = "rbtOggGruppo"
        Me.rbtOggGruppo.Size = New System.Drawing.Size(147, 17)
        Me.rbtOggGruppo.TabIndex = 2
        Me.rbtOggGruppo.TabStop = True
        Me.rbtOggGruppo.Tag = "3"
        Me.rbtOggGruppo.Text = "Gruppo di unità immobiliari"
        Me.rbtOggGruppo.UseVisualStyleBackColor = True
        '
        'rbtOggUnit
        '
        Me.rbtOggUnit.AutoSize = True
        Me.rbtOggUnit.Location = New System.Drawing.Point(21, 63)
        Me.rbtOggUnit.Name = "rbtOggUnit"
        Me.rbtOggUnit.Size = New System.Drawing.Size(104, 17)
        Me.rbtOggUnit.TabIndex = 1
        Me.rbtOggUnit.TabStop = True
        Me.rbtOggUnit.Tag = "2"
        Me.rbtOggUnit.Text = "Unità immobiliare"
        Me.rbtOggUnit.UseVisualStyleBackColor = True
        '
        'rbtOggEdif
        '
        Me.rbtOggEdif.AutoSize = True
        Me.rbtOggEdif.Location = New System.Drawing.Point(21, 34)
        Me.rbtOggEdif.Name = "rbtOggEdif"
        Me.rbtOggEdif.Size = New System.Drawing.Size(88, 17)
        Me.rbtOggEdif.TabIndex = 0
        Me.rbtOggEdif.TabStop = True
        Me.rbtOggEdif.Tag = "1"
        Me.rbtOggEdif.Text = "Intero edificio"
        Me.rbtOggEdif.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LblComune)
        Me.GroupBox4.Controls.Add(Me.TxtCap)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.btnElimFoto)
        Me.GroupBox4.Controls.Add(Me.btnFoto)
        Me.GroupBox4.Controls.Add(Me.picFoto)
        Me.GroupBox4.Controls.Add(Me.txtInterno)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtIndir)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtPiano)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(427, 18)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(536, 183)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Dati identificativi"
        '
        'LblComune
        '
        Me.LblComune.BackColor = System.Drawing.SystemColors.Control
        Me.LblComune.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblComune.Location = New System.Drawing.Point(240, 17)
        Me.LblComune.Name = "LblComune"
        Me.LblComune.Size = New System.Drawing.Size(290, 20)
        Me.LblComune.TabIndex = 0
        Me.LblComune.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCap
        '
        Me.TxtCap.Location = New System.Drawing.Point(240, 42)
        Me.TxtCap.Name = "TxtCap"
        Me.TxtCap.Size = New System.Drawing.Size(290, 20)
        Me.TxtCap.TabIndex = 1
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(185, 45)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(31, 13)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "CAP:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(185, 20)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(49, 13)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "Comune:"
        '
        'btnElimFoto
        '
        Me.btnElimFoto.Location = New System.Drawing.Point(274, 141)
        Me.btnElimFoto.Name = "btnElimFoto"
        Me.btnElimFoto.Size = New System.Drawing.Size(80, 28)
        Me.btnElimFoto.TabIndex = 17
        Me.btnElimFoto.Text = "Elimina foto"
        Me.btnElimFoto.UseVisualStyleBackColor = True
        '
        'btnFoto
        '
        Me.btnFoto.Location = New System.Drawing.Point(188, 141)
        Me.btnFoto.Name = "btnFoto"
        Me.btnFoto.Size = New System.Drawing.Size(80, 28)
        Me.btnFoto.TabIndex = 16
        Me.btnFoto.Text = "Inserisci foto"
        Me.btnFoto.UseVisualStyleBackColor = True
        '
        'picFoto
        '
        Me.picFoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFoto.Location = New System.Drawing.Point(12, 19)
        Me.picFoto.Name = "picFoto"
        Me.picFoto.Size = New System.Drawing.Size(150, 150)
        Me.picFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFoto.TabIndex = 15
        Me.picFoto.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.GroupBox13)
        Me.TabPage2.Controls.Add(Me.grdRacc)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1784, 685)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Interventi raccomandati (APE)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.cboClasse)
        Me.GroupBox13.Controls.Add(Me.Label58)
        Me.GroupBox13.Controls.Add(Me.Label56)
        Me.GroupBox13.Controls.Add(Me.txtEpTot)
        Me.GroupBox13.Controls.Add(Me.Label55)
        Me.GroupBox13.Location = New System.Drawing.Point(20, 330)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(799, 69)
        Me.GroupBox13.TabIndex = 4
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Prestazione energetica raggiungibile se si realizzano tutti gli interventi raccoma" &
    "ndati"
        '
        'cboClasse
        '
        Me.cboClasse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrDatiGen.SetError(Me.cboClasse, "Classe peggiore di quella di partenza")
        Me.cboClasse.FormattingEnabled = True
        Me.cboClasse.Items.AddRange(New Object() {"A4", "A3", "A2", "A1", "B", "C", "D", "E", "F", "G"})
        Me.cboClasse.Location = New System.Drawing.Point(394, 30)
        Me.cboClasse.Name = "cboClasse"
        Me.cboClasse.Size = New System.Drawing.Size(50, 21)
        Me.cboClasse.TabIndex = 4
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(300, 33)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(88, 13)
        Me.Label58.TabIndex = 3
        Me.Label58.Text = "Classe enegetica"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(143, 33)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(70, 13)
        Me.Label56.TabIndex = 2
        Me.Label56.Text = "kWh/m²anno"
        '
        'txtEpTot
        '
        Me.ErrDatiGen.SetError(Me.txtEpTot, "Indice superiore a quello della situazione esistente")
        Me.txtEpTot.Location = New System.Drawing.Point(87, 30)
        Me.txtEpTot.Name = "txtEpTot"
        Me.txtEpTot.Size = New System.Drawing.Size(50, 20)
        Me.txtEpTot.TabIndex = 1
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(29, 33)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 13)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "EPgl,nren"
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.pnlDataSopr)
        Me.TabPage3.Controls.Add(Me.rbtSoprallNo)
        Me.TabPage3.Controls.Add(Me.rbtSoprallSi)
        Me.TabPage3.Controls.Add(Me.Label57)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.txtInfo)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1784, 685)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Informazioni sul miglioramento (APE)"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'pnlDataSopr
        '
        Me.pnlDataSopr.Controls.Add(Me.Label24)
        Me.pnlDataSopr.Controls.Add(Me.dtpSopralluogo)
        Me.pnlDataSopr.Location = New System.Drawing.Point(305, 382)
        Me.pnlDataSopr.Name = "pnlDataSopr"
        Me.pnlDataSopr.Size = New System.Drawing.Size(344, 40)
        Me.pnlDataSopr.TabIndex = 24
        Me.pnlDataSopr.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 11)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 13)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Data del sopralluogo"
        '
        'dtpSopralluogo
        '
        Me.dtpSopralluogo.Location = New System.Drawing.Point(126, 7)
        Me.dtpSopralluogo.Name = "dtpSopralluogo"
        Me.dtpSopralluogo.Size = New System.Drawing.Size(188, 20)
        Me.dtpSopralluogo.TabIndex = 22
        '
        'rbtSoprallNo
        '
        Me.rbtSoprallNo.AutoSize = True
        Me.rbtSoprallNo.Location = New System.Drawing.Point(580, 358)
        Me.rbtSoprallNo.Name = "rbtSoprallNo"
        Me.rbtSoprallNo.Size = New System.Drawing.Size(39, 17)
        Me.rbtSoprallNo.TabIndex = 10
        Me.rbtSoprallNo.TabStop = True
        Me.rbtSoprallNo.Tag = "0"
        Me.rbtSoprallNo.Text = "No"
        Me.rbtSoprallNo.UseVisualStyleBackColor = True
        '
        'rbtSoprallSi
        '
        Me.rbtSoprallSi.AutoSize = True
        Me.rbtSoprallSi.Location = New System.Drawing.Point(540, 358)
        Me.rbtSoprallSi.Name = "rbtSoprallSi"
        Me.rbtSoprallSi.Size = New System.Drawing.Size(34, 17)
        Me.rbtSoprallSi.TabIndex = 9
        Me.rbtSoprallSi.TabStop = True
        Me.rbtSoprallSi.Tag = "1"
        Me.rbtSoprallSi.Text = "Sì"
        Me.rbtSoprallSi.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(18, 362)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(507, 13)
        Me.Label57.TabIndex = 8
        Me.Label57.Text = "E’ stato eseguito almeno un sopralluogo/rilievo sull’edificio obbligatorio per la " &
    "redazione del presente APE?"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(18, 44)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(774, 26)
        Me.Label42.TabIndex = 7
        Me.Label42.Text = resources.GetString("Label42.Text")
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1784, 685)
        Me.TabPage4.TabIndex = 8
        Me.TabPage4.Text = "Dati di dettaglio del fabbricato (AQE)"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtOmbre)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtVetro)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtTelaio)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(35, 205)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(459, 200)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Infissi e finestre"
        '
        'txtOmbre
        '
        Me.txtOmbre.Location = New System.Drawing.Point(106, 150)
        Me.txtOmbre.Name = "txtOmbre"
        Me.txtOmbre.Size = New System.Drawing.Size(326, 20)
        Me.txtOmbre.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 144)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 26)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Tipologia" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell'ombreggiatura"
        '
        'txtVetro
        '
        Me.txtVetro.Location = New System.Drawing.Point(106, 97)
        Me.txtVetro.Name = "txtVetro"
        Me.txtVetro.Size = New System.Drawing.Size(326, 20)
        Me.txtVetro.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 26)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Tipologia" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del vetro"
        '
        'txtTelaio
        '
        Me.txtTelaio.Location = New System.Drawing.Point(106, 44)
        Me.txtTelaio.Name = "txtTelaio"
        Me.txtTelaio.Size = New System.Drawing.Size(326, 20)
        Me.txtTelaio.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 26)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Tipologia" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del telaio"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtStruttura)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtCopertura)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(35, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(459, 157)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Caratteristiche costruttive"
        '
        'txtStruttura
        '
        Me.txtStruttura.Location = New System.Drawing.Point(106, 99)
        Me.txtStruttura.Name = "txtStruttura"
        Me.txtStruttura.Size = New System.Drawing.Size(326, 20)
        Me.txtStruttura.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 26)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Tipologia della" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "struttura"
        '
        'txtCopertura
        '
        Me.txtCopertura.Location = New System.Drawing.Point(106, 44)
        Me.txtCopertura.Name = "txtCopertura"
        Me.txtCopertura.Size = New System.Drawing.Size(326, 20)
        Me.txtCopertura.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 26)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Tipologia della" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "copertura"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label7)
        Me.TabPage5.Controls.Add(Me.txtNote)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1784, 685)
        Me.TabPage5.TabIndex = 9
        Me.TabPage5.Text = "Note (AQE e APE Emilia Romagna)"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Note" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.Location = New System.Drawing.Point(17, 43)
        Me.txtNote.MaxLength = 2000
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(1770, 625)
        Me.txtNote.TabIndex = 8
        '
        'TabPage8
        '
        Me.TabPage8.AutoScroll = True
        Me.TabPage8.Controls.Add(Me.BtnSalvaCertif)
        Me.TabPage8.Controls.Add(Me.BtnCaricaCert)
        Me.TabPage8.Controls.Add(Me.TxtCertifCognome)
        Me.TabPage8.Controls.Add(Me.TxtCertifDenomin)
        Me.TabPage8.Controls.Add(Me.Label59)
        Me.TabPage8.Controls.Add(Me.GroupBox10)
        Me.TabPage8.Controls.Add(Me.txtCertifTel)
        Me.TabPage8.Controls.Add(Me.Label8)
        Me.TabPage8.Controls.Add(Me.txtInfoCert)
        Me.TabPage8.Controls.Add(Me.Label40)
        Me.TabPage8.Controls.Add(Me.txtOrdine)
        Me.TabPage8.Controls.Add(Me.Label35)
        Me.TabPage8.Controls.Add(Me.txtTitolo)
        Me.TabPage8.Controls.Add(Me.Label36)
        Me.TabPage8.Controls.Add(Me.txtCertifEmail)
        Me.TabPage8.Controls.Add(Me.Label32)
        Me.TabPage8.Controls.Add(Me.txtCertifIndir)
        Me.TabPage8.Controls.Add(Me.Label33)
        Me.TabPage8.Controls.Add(Me.txtCertifNome)
        Me.TabPage8.Controls.Add(Me.Label34)
        Me.TabPage8.Controls.Add(Me.rbtTipoCertSocieta)
        Me.TabPage8.Controls.Add(Me.rbtTipoCertTecnico)
        Me.TabPage8.Controls.Add(Me.rbtTipoCertEnte)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(1784, 685)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Soggetto certificatore/compilatore"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'BtnSalvaCertif
        '
        Me.BtnSalvaCertif.Location = New System.Drawing.Point(667, 101)
        Me.BtnSalvaCertif.Name = "BtnSalvaCertif"
        Me.BtnSalvaCertif.Size = New System.Drawing.Size(80, 47)
        Me.BtnSalvaCertif.TabIndex = 36
        Me.BtnSalvaCertif.Text = "Salva come certificatore di default"
        Me.BtnSalvaCertif.UseVisualStyleBackColor = True
        '
        'BtnCaricaCert
        '
        Me.BtnCaricaCert.Location = New System.Drawing.Point(667, 48)
        Me.BtnCaricaCert.Name = "BtnCaricaCert"
        Me.BtnCaricaCert.Size = New System.Drawing.Size(80, 47)
        Me.BtnCaricaCert.TabIndex = 35
        Me.BtnCaricaCert.Text = "Carica certificatore di default"
        Me.BtnCaricaCert.UseVisualStyleBackColor = True
        '
        'TxtCertifCognome
        '
        Me.TxtCertifCognome.Location = New System.Drawing.Point(397, 51)
        Me.TxtCertifCognome.Name = "TxtCertifCognome"
        Me.TxtCertifCognome.Size = New System.Drawing.Size(244, 20)
        Me.TxtCertifCognome.TabIndex = 17
        '
        'TxtCertifDenomin
        '
        Me.TxtCertifDenomin.Location = New System.Drawing.Point(141, 83)
        Me.TxtCertifDenomin.Name = "TxtCertifDenomin"
        Me.TxtCertifDenomin.Size = New System.Drawing.Size(500, 20)
        Me.TxtCertifDenomin.TabIndex = 18
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(55, 86)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(80, 13)
        Me.Label59.TabIndex = 34
        Me.Label59.Text = "Denominazione"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cboDichGenere)
        Me.GroupBox10.Controls.Add(Me.txtDichNome)
        Me.GroupBox10.Controls.Add(Me.lblDichNuovo)
        Me.GroupBox10.Controls.Add(Me.lblDichEsist)
        Me.GroupBox10.Location = New System.Drawing.Point(17, 277)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(641, 91)
        Me.GroupBox10.TabIndex = 24
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Dichiarazione di indipendenza"
        '
        'cboDichGenere
        '
        Me.cboDichGenere.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDichGenere.FormattingEnabled = True
        Me.cboDichGenere.Items.AddRange(New Object() {"Il sottoscritto", "La sottoscritta"})
        Me.cboDichGenere.Location = New System.Drawing.Point(16, 17)
        Me.cboDichGenere.Name = "cboDichGenere"
        Me.cboDichGenere.Size = New System.Drawing.Size(100, 21)
        Me.cboDichGenere.TabIndex = 0
        '
        'txtDichNome
        '
        Me.txtDichNome.Location = New System.Drawing.Point(122, 17)
        Me.txtDichNome.Name = "txtDichNome"
        Me.txtDichNome.Size = New System.Drawing.Size(502, 20)
        Me.txtDichNome.TabIndex = 1
        '
        'lblDichNuovo
        '
        Me.lblDichNuovo.Location = New System.Drawing.Point(15, 45)
        Me.lblDichNuovo.Name = "lblDichNuovo"
        Me.lblDichNuovo.Size = New System.Drawing.Size(609, 39)
        Me.lblDichNuovo.TabIndex = 3
        Me.lblDichNuovo.Text = resources.GetString("lblDichNuovo.Text")
        '
        'lblDichEsist
        '
        Me.lblDichEsist.Location = New System.Drawing.Point(15, 45)
        Me.lblDichEsist.Name = "lblDichEsist"
        Me.lblDichEsist.Size = New System.Drawing.Size(609, 39)
        Me.lblDichEsist.TabIndex = 4
        Me.lblDichEsist.Text = resources.GetString("lblDichEsist.Text")
        '
        'txtCertifTel
        '
        Me.txtCertifTel.Location = New System.Drawing.Point(141, 179)
        Me.txtCertifTel.Name = "txtCertifTel"
        Me.txtCertifTel.Size = New System.Drawing.Size(500, 20)
        Me.txtCertifTel.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(86, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Telefono"
        '
        'txtInfoCert
        '
        Me.txtInfoCert.Location = New System.Drawing.Point(141, 386)
        Me.txtInfoCert.MaxLength = 255
        Me.txtInfoCert.Multiline = True
        Me.txtInfoCert.Name = "txtInfoCert"
        Me.txtInfoCert.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfoCert.Size = New System.Drawing.Size(500, 47)
        Me.txtInfoCert.TabIndex = 25
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(20, 386)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(115, 26)
        Me.Label40.TabIndex = 26
        Me.Label40.Text = "Informazioni aggiuntive" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(max 255 caratteri)"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrdine
        '
        Me.txtOrdine.Location = New System.Drawing.Point(141, 243)
        Me.txtOrdine.Name = "txtOrdine"
        Me.txtOrdine.Size = New System.Drawing.Size(500, 20)
        Me.txtOrdine.TabIndex = 23
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(48, 246)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 13)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "Ordine/Iscrizione"
        '
        'txtTitolo
        '
        Me.txtTitolo.Location = New System.Drawing.Point(141, 211)
        Me.txtTitolo.Name = "txtTitolo"
        Me.txtTitolo.Size = New System.Drawing.Size(500, 20)
        Me.txtTitolo.TabIndex = 22
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(102, 214)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 13)
        Me.Label36.TabIndex = 21
        Me.Label36.Text = "Titolo"
        '
        'txtCertifEmail
        '
        Me.txtCertifEmail.Location = New System.Drawing.Point(141, 147)
        Me.txtCertifEmail.Name = "txtCertifEmail"
        Me.txtCertifEmail.Size = New System.Drawing.Size(500, 20)
        Me.txtCertifEmail.TabIndex = 20
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(100, 150)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(35, 13)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "E-mail"
        '
        'txtCertifIndir
        '
        Me.txtCertifIndir.Location = New System.Drawing.Point(141, 115)
        Me.txtCertifIndir.Name = "txtCertifIndir"
        Me.txtCertifIndir.Size = New System.Drawing.Size(500, 20)
        Me.txtCertifIndir.TabIndex = 19
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(90, 118)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 17
        Me.Label33.Text = "Indirizzo"
        '
        'txtCertifNome
        '
        Me.txtCertifNome.Location = New System.Drawing.Point(141, 51)
        Me.txtCertifNome.Name = "txtCertifNome"
        Me.txtCertifNome.Size = New System.Drawing.Size(244, 20)
        Me.txtCertifNome.TabIndex = 16
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(44, 54)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(91, 13)
        Me.Label34.TabIndex = 15
        Me.Label34.Text = "Nome e cognome"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbtTipoCertSocieta
        '
        Me.rbtTipoCertSocieta.AutoSize = True
        Me.rbtTipoCertSocieta.Location = New System.Drawing.Point(472, 19)
        Me.rbtTipoCertSocieta.Name = "rbtTipoCertSocieta"
        Me.rbtTipoCertSocieta.Size = New System.Drawing.Size(116, 17)
        Me.rbtTipoCertSocieta.TabIndex = 3
        Me.rbtTipoCertSocieta.Tag = "3"
        Me.rbtTipoCertSocieta.Text = "Organismo/Società"
        Me.rbtTipoCertSocieta.UseVisualStyleBackColor = True
        '
        'rbtTipoCertTecnico
        '
        Me.rbtTipoCertTecnico.AutoSize = True
        Me.rbtTipoCertTecnico.Location = New System.Drawing.Point(329, 19)
        Me.rbtTipoCertTecnico.Name = "rbtTipoCertTecnico"
        Me.rbtTipoCertTecnico.Size = New System.Drawing.Size(103, 17)
        Me.rbtTipoCertTecnico.TabIndex = 1
        Me.rbtTipoCertTecnico.Tag = "2"
        Me.rbtTipoCertTecnico.Text = "Tecnico abilitato"
        Me.rbtTipoCertTecnico.UseVisualStyleBackColor = True
        '
        'rbtTipoCertEnte
        '
        Me.rbtTipoCertEnte.AutoSize = True
        Me.rbtTipoCertEnte.Location = New System.Drawing.Point(141, 19)
        Me.rbtTipoCertEnte.Name = "rbtTipoCertEnte"
        Me.rbtTipoCertEnte.Size = New System.Drawing.Size(145, 17)
        Me.rbtTipoCertEnte.TabIndex = 0
        Me.rbtTipoCertEnte.Tag = "1"
        Me.rbtTipoCertEnte.Text = "Ente/Organismo pubblico"
        Me.rbtTipoCertEnte.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Controls.Add(Me.pnlEdifScol)
        Me.TabPage7.Controls.Add(Me.cboTipoCostr)
        Me.TabPage7.Controls.Add(Me.Label23)
        Me.TabPage7.Controls.Add(Me.Label21)
        Me.TabPage7.Controls.Add(Me.txtIDcatast)
        Me.TabPage7.Controls.Add(Me.Label20)
        Me.TabPage7.Controls.Add(Me.cboTipoEdil)
        Me.TabPage7.Controls.Add(Me.cboPropr)
        Me.TabPage7.Controls.Add(Me.Label19)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(1784, 685)
        Me.TabPage7.TabIndex = 11
        Me.TabPage7.Text = "Dati extra"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'pnlEdifScol
        '
        Me.pnlEdifScol.Controls.Add(Me.Label22)
        Me.pnlEdifScol.Controls.Add(Me.txtCodEdifScol)
        Me.pnlEdifScol.Location = New System.Drawing.Point(10, 283)
        Me.pnlEdifScol.Name = "pnlEdifScol"
        Me.pnlEdifScol.Size = New System.Drawing.Size(333, 68)
        Me.pnlEdifScol.TabIndex = 10
        Me.pnlEdifScol.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(126, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Codice edificio scolastico"
        '
        'txtCodEdifScol
        '
        Me.txtCodEdifScol.Location = New System.Drawing.Point(11, 26)
        Me.txtCodEdifScol.MaxLength = 10
        Me.txtCodEdifScol.Name = "txtCodEdifScol"
        Me.txtCodEdifScol.Size = New System.Drawing.Size(300, 20)
        Me.txtCodEdifScol.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtCodEdifScol, "Ulteriore, eventuale, identificativo catastale per subalterni di edifici pubblici," &
        " etc.")
        '
        'cboTipoCostr
        '
        Me.cboTipoCostr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoCostr.FormattingEnabled = True
        Me.cboTipoCostr.Items.AddRange(New Object() {"Struttura in muratura portante", "Struttura in c.a. (con chiusure in laterizi)", "Struttura in c.a. (con chiusure continue in vetro)", "Struttura in c.a. (con chiusure in pannelli prefabbricati)", "Struttura in acciaio (con chiusure in muratura)", "Struttura in acciaio (con facciate continue in vetro)", "Struttura in acciaio (con chiusure in pannelli prefabbricati)", "Struttura in legno", "Struttura prefabbricata in c.a.", "Struttura mista (c.a. e laterizi)", "Struttura mista (c.a. e acciaio)", "Struttura mista (acciaio e muratura)", "Struttura mista (muratura e legno)", "Struttura mista (altro)", "Altro"})
        Me.cboTipoCostr.Location = New System.Drawing.Point(21, 245)
        Me.cboTipoCostr.Name = "cboTipoCostr"
        Me.cboTipoCostr.Size = New System.Drawing.Size(300, 21)
        Me.cboTipoCostr.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(18, 229)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(102, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Tipologia costruttiva"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(18, 38)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 13)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Identificativo catastale"
        '
        'txtIDcatast
        '
        Me.txtIDcatast.Location = New System.Drawing.Point(21, 54)
        Me.txtIDcatast.Name = "txtIDcatast"
        Me.txtIDcatast.Size = New System.Drawing.Size(300, 20)
        Me.txtIDcatast.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtIDcatast, "Ulteriore, eventuale, identificativo catastale per subalterni di edifici pubblici," &
        " etc.")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(18, 165)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(84, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Tipologia edilizia"
        '
        'cboTipoEdil
        '
        Me.cboTipoEdil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoEdil.FormattingEnabled = True
        Me.cboTipoEdil.Items.AddRange(New Object() {"Edificio isolato (monofamiliare)", "Edificio isolato (bifamiliare)", "Edificio isolato (plurifamiliare)", "Edificio in Linea", "Edificio a Schiera", "Edificio a Corte", "Edificio a Torre", "Edificio a Blocco", "Edificio a Piastra", "Altro"})
        Me.cboTipoEdil.Location = New System.Drawing.Point(21, 181)
        Me.cboTipoEdil.Name = "cboTipoEdil"
        Me.cboTipoEdil.Size = New System.Drawing.Size(300, 21)
        Me.cboTipoEdil.TabIndex = 2
        '
        'cboPropr
        '
        Me.cboPropr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPropr.FormattingEnabled = True
        Me.cboPropr.Items.AddRange(New Object() {"Privato", "Pubblico", "Uso pubblico"})
        Me.cboPropr.Location = New System.Drawing.Point(21, 117)
        Me.cboPropr.Name = "cboPropr"
        Me.cboPropr.Size = New System.Drawing.Size(300, 21)
        Me.cboPropr.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Proprietà edificio "
        '
        'TbpER
        '
        Me.TbpER.AutoScroll = True
        Me.TbpER.Controls.Add(Me.BtnAggiungiPropr)
        Me.TbpER.Controls.Add(Me.GrdProprietari)
        Me.TbpER.Controls.Add(Me.Label78)
        Me.TbpER.Controls.Add(Me.TxtMiglior)
        Me.TbpER.Controls.Add(Me.TxtAltroTrasp)
        Me.TbpER.Controls.Add(Me.Label77)
        Me.TbpER.Controls.Add(Me.CboChiusureTrasp)
        Me.TbpER.Controls.Add(Me.TxtAltroBasam)
        Me.TbpER.Controls.Add(Me.Label76)
        Me.TbpER.Controls.Add(Me.CboChiusureBasam)
        Me.TbpER.Controls.Add(Me.TxtAltroCopert)
        Me.TbpER.Controls.Add(Me.Label75)
        Me.TbpER.Controls.Add(Me.CboChiusureCopert)
        Me.TbpER.Controls.Add(Me.TxtAltroVert)
        Me.TbpER.Controls.Add(Me.Label74)
        Me.TbpER.Controls.Add(Me.CboChiusureVert)
        Me.TbpER.Controls.Add(Me.Label73)
        Me.TbpER.Controls.Add(Me.CboCarEdil)
        Me.TbpER.Controls.Add(Me.Label72)
        Me.TbpER.Controls.Add(Me.CboTipoEdilER)
        Me.TbpER.Controls.Add(Me.Label71)
        Me.TbpER.Controls.Add(Me.CboTipoOrig)
        Me.TbpER.Controls.Add(Me.Label70)
        Me.TbpER.Controls.Add(Me.TxtCarImpIllum)
        Me.TbpER.Controls.Add(Me.Label69)
        Me.TbpER.Controls.Add(Me.TxtFonteImpAcs)
        Me.TbpER.Controls.Add(Me.Label68)
        Me.TbpER.Controls.Add(Me.TxtFonteImpRaffr)
        Me.TbpER.Controls.Add(Me.Label67)
        Me.TbpER.Controls.Add(Me.TxtFonteImpRisc)
        Me.TbpER.Controls.Add(Me.Label66)
        Me.TbpER.Controls.Add(Me.TxtCarImpAcs)
        Me.TbpER.Controls.Add(Me.Label65)
        Me.TbpER.Controls.Add(Me.TxtCarImpRaffr)
        Me.TbpER.Controls.Add(Me.Label64)
        Me.TbpER.Controls.Add(Me.TxtCarImpRisc)
        Me.TbpER.Controls.Add(Me.Label63)
        Me.TbpER.Controls.Add(Me.TxtAltriDispEnerg)
        Me.TbpER.Controls.Add(Me.Label62)
        Me.TbpER.Controls.Add(Me.TxtBacs)
        Me.TbpER.Controls.Add(Me.Label61)
        Me.TbpER.Controls.Add(Me.TxtCarEdil)
        Me.TbpER.Controls.Add(Me.GroupBox7)
        Me.TbpER.Controls.Add(Me.GrpProf)
        Me.TbpER.Controls.Add(Me.Label29)
        Me.TbpER.Controls.Add(Me.CboTipoInterv)
        Me.TbpER.Controls.Add(Me.Label27)
        Me.TbpER.Controls.Add(Me.TxtSistElab)
        Me.TbpER.Controls.Add(Me.Label26)
        Me.TbpER.Controls.Add(Me.TxtProprietario)
        Me.TbpER.Controls.Add(Me.Label28)
        Me.TbpER.Controls.Add(Me.TxtOrigDati)
        Me.TbpER.Location = New System.Drawing.Point(4, 22)
        Me.TbpER.Name = "TbpER"
        Me.TbpER.Size = New System.Drawing.Size(1784, 685)
        Me.TbpER.TabIndex = 12
        Me.TbpER.Text = "Dati aggiuntivi Regione Emilia Romagna"
        Me.TbpER.UseVisualStyleBackColor = True
        '
        'BtnAggiungiPropr
        '
        Me.BtnAggiungiPropr.Location = New System.Drawing.Point(19, 466)
        Me.BtnAggiungiPropr.Name = "BtnAggiungiPropr"
        Me.BtnAggiungiPropr.Size = New System.Drawing.Size(39, 32)
        Me.BtnAggiungiPropr.TabIndex = 56
        Me.BtnAggiungiPropr.Text = "+"
        Me.BtnAggiungiPropr.UseVisualStyleBackColor = True
        '
        'GrdProprietari
        '
        Me.GrdProprietari.AllowUserToAddRows = False
        Me.GrdProprietari.AllowUserToDeleteRows = False
        Me.GrdProprietari.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdProprietari.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdProprietari.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdProprietari.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTitolo, Me.ColNome, Me.ColCognome, Me.ColCodiceFiscale, Me.ColAzienda, Me.ColPartitaIva, Me.Column2, Me.ColElim})
        Me.GrdProprietari.Location = New System.Drawing.Point(18, 465)
        Me.GrdProprietari.Name = "GrdProprietari"
        Me.GrdProprietari.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdProprietari.Size = New System.Drawing.Size(1756, 215)
        Me.GrdProprietari.TabIndex = 55
        '
        'ColTitolo
        '
        Me.ColTitolo.HeaderText = ""
        Me.ColTitolo.Items.AddRange(New Object() {"Privato", "Pubblico", "Uso pubblico"})
        Me.ColTitolo.Name = "ColTitolo"
        '
        'ColNome
        '
        Me.ColNome.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColNome.HeaderText = "Nome"
        Me.ColNome.MinimumWidth = 200
        Me.ColNome.Name = "ColNome"
        '
        'ColCognome
        '
        Me.ColCognome.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCognome.HeaderText = "Cognome"
        Me.ColCognome.MinimumWidth = 200
        Me.ColCognome.Name = "ColCognome"
        '
        'ColCodiceFiscale
        '
        Me.ColCodiceFiscale.HeaderText = "Codice fiscale"
        Me.ColCodiceFiscale.Name = "ColCodiceFiscale"
        Me.ColCodiceFiscale.Width = 200
        '
        'ColAzienda
        '
        Me.ColAzienda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAzienda.HeaderText = "Nome azienda"
        Me.ColAzienda.MinimumWidth = 200
        Me.ColAzienda.Name = "ColAzienda"
        '
        'ColPartitaIva
        '
        Me.ColPartitaIva.HeaderText = "Partita IVA"
        Me.ColPartitaIva.Name = "ColPartitaIva"
        Me.ColPartitaIva.Width = 200
        '
        'Column2
        '
        Me.Column2.HeaderText = "Ragione sociale (persone giuridiche)"
        Me.Column2.Items.AddRange(New Object() {"Associazione", "Consorzio", "Ditta individuale", "Ente Ecclesiastico", "Ente Pubblico", "Fondazione", "Onlus", "Picc.Soc.Coop.a.r.l.", "S.a.", "Altro"})
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 120
        '
        'ColElim
        '
        Me.ColElim.HeaderText = ""
        Me.ColElim.Name = "ColElim"
        Me.ColElim.Width = 60
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(967, 324)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(207, 13)
        Me.Label78.TabIndex = 54
        Me.Label78.Text = "Miglioramento della prestazione energetica"
        '
        'TxtMiglior
        '
        Me.TxtMiglior.Location = New System.Drawing.Point(970, 340)
        Me.TxtMiglior.MaxLength = 2000
        Me.TxtMiglior.Multiline = True
        Me.TxtMiglior.Name = "TxtMiglior"
        Me.TxtMiglior.Size = New System.Drawing.Size(300, 108)
        Me.TxtMiglior.TabIndex = 53
        '
        'TxtAltroTrasp
        '
        Me.TxtAltroTrasp.Location = New System.Drawing.Point(1285, 293)
        Me.TxtAltroTrasp.MaxLength = 100
        Me.TxtAltroTrasp.Name = "TxtAltroTrasp"
        Me.TxtAltroTrasp.Size = New System.Drawing.Size(300, 20)
        Me.TxtAltroTrasp.TabIndex = 52
        Me.TxtAltroTrasp.Text = "Altro (specificare)"
        Me.ToolTip1.SetToolTip(Me.TxtAltroTrasp, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.TxtAltroTrasp.Visible = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(967, 277)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(100, 13)
        Me.Label77.TabIndex = 51
        Me.Label77.Text = "Chiusure trasparenti"
        '
        'CboChiusureTrasp
        '
        Me.CboChiusureTrasp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboChiusureTrasp.FormattingEnabled = True
        Me.CboChiusureTrasp.Items.AddRange(New Object() {"Metallo + vetro singolo", "Metallo + vetrocamera", "Metallo Taglio Termico + vetrocamera", "Metallo Taglio Termico + vetro basso emissivo", "Legno + vetro singolo", "Legno + vetrocamera", "Legno + vetro basso emissivo", "PVC + vetro singolo", "PVC + vetrocamera", "PVC + vetro basso emissivo", "Altro"})
        Me.CboChiusureTrasp.Location = New System.Drawing.Point(970, 293)
        Me.CboChiusureTrasp.Name = "CboChiusureTrasp"
        Me.CboChiusureTrasp.Size = New System.Drawing.Size(300, 21)
        Me.CboChiusureTrasp.TabIndex = 50
        Me.CboChiusureTrasp.Tag = "4"
        '
        'TxtAltroBasam
        '
        Me.TxtAltroBasam.Location = New System.Drawing.Point(1285, 250)
        Me.TxtAltroBasam.MaxLength = 100
        Me.TxtAltroBasam.Name = "TxtAltroBasam"
        Me.TxtAltroBasam.Size = New System.Drawing.Size(300, 20)
        Me.TxtAltroBasam.TabIndex = 49
        Me.TxtAltroBasam.Text = "Altro (specificare)"
        Me.ToolTip1.SetToolTip(Me.TxtAltroBasam, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.TxtAltroBasam.Visible = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(967, 234)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(103, 13)
        Me.Label76.TabIndex = 48
        Me.Label76.Text = "Chiusure basamento"
        '
        'CboChiusureBasam
        '
        Me.CboChiusureBasam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboChiusureBasam.FormattingEnabled = True
        Me.CboChiusureBasam.Items.AddRange(New Object() {"Solaio in laterocemento", "Struttura prefabbricata", "Verso ambiente riscaldato", "Solaio in cemento", "Altro"})
        Me.CboChiusureBasam.Location = New System.Drawing.Point(970, 250)
        Me.CboChiusureBasam.Name = "CboChiusureBasam"
        Me.CboChiusureBasam.Size = New System.Drawing.Size(300, 21)
        Me.CboChiusureBasam.TabIndex = 47
        Me.CboChiusureBasam.Tag = "3"
        '
        'TxtAltroCopert
        '
        Me.TxtAltroCopert.Location = New System.Drawing.Point(1285, 206)
        Me.TxtAltroCopert.MaxLength = 100
        Me.TxtAltroCopert.Name = "TxtAltroCopert"
        Me.TxtAltroCopert.Size = New System.Drawing.Size(300, 20)
        Me.TxtAltroCopert.TabIndex = 46
        Me.TxtAltroCopert.Text = "Altro (specificare)"
        Me.ToolTip1.SetToolTip(Me.TxtAltroCopert, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.TxtAltroCopert.Visible = False
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(967, 190)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(96, 13)
        Me.Label75.TabIndex = 45
        Me.Label75.Text = "Chiusure copertura"
        '
        'CboChiusureCopert
        '
        Me.CboChiusureCopert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboChiusureCopert.FormattingEnabled = True
        Me.CboChiusureCopert.Items.AddRange(New Object() {"Solaio in laterocemento", "Tetto in legno", "Tetto ventilato", "Struttura prefabbricata", "Verso ambiente riscaldato", "Altro"})
        Me.CboChiusureCopert.Location = New System.Drawing.Point(970, 206)
        Me.CboChiusureCopert.Name = "CboChiusureCopert"
        Me.CboChiusureCopert.Size = New System.Drawing.Size(300, 21)
        Me.CboChiusureCopert.TabIndex = 44
        Me.CboChiusureCopert.Tag = "2"
        '
        'TxtAltroVert
        '
        Me.TxtAltroVert.Location = New System.Drawing.Point(1285, 164)
        Me.TxtAltroVert.MaxLength = 100
        Me.TxtAltroVert.Name = "TxtAltroVert"
        Me.TxtAltroVert.Size = New System.Drawing.Size(300, 20)
        Me.TxtAltroVert.TabIndex = 43
        Me.TxtAltroVert.Text = "Altro (specificare)"
        Me.ToolTip1.SetToolTip(Me.TxtAltroVert, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.TxtAltroVert.Visible = False
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(967, 148)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(126, 13)
        Me.Label74.TabIndex = 42
        Me.Label74.Text = "Chiusure verticali opache"
        '
        'CboChiusureVert
        '
        Me.CboChiusureVert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboChiusureVert.FormattingEnabled = True
        Me.CboChiusureVert.Items.AddRange(New Object() {"Struttura prefabbricata", "Pannelli sandwich", "Muratura in mattoni pieni", "Muratura in mattoni semipieni o tufo", "Muratura in blocchi forati", "Muratura con intercapedine d'aria non ventilata", "Muratura con isolamento termico", "Altro"})
        Me.CboChiusureVert.Location = New System.Drawing.Point(970, 164)
        Me.CboChiusureVert.Name = "CboChiusureVert"
        Me.CboChiusureVert.Size = New System.Drawing.Size(300, 21)
        Me.CboChiusureVert.TabIndex = 41
        Me.CboChiusureVert.Tag = "1"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(967, 107)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(108, 13)
        Me.Label73.TabIndex = 40
        Me.Label73.Text = "Caratteristiche edilizie"
        '
        'CboCarEdil
        '
        Me.CboCarEdil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCarEdil.FormattingEnabled = True
        Me.CboCarEdil.Items.AddRange(New Object() {"Edificio isolato (monofamiliare)", "Edificio isolato (bifamiliare)", "Edificio isolato (plurifamiliare)", "Edificio in Linea", "Edificio a Schiera", "Edificio a Corte", "Edificio a Torre", "Edificio a Blocco", "Edificio a Piastra", "Altro"})
        Me.CboCarEdil.Location = New System.Drawing.Point(970, 123)
        Me.CboCarEdil.Name = "CboCarEdil"
        Me.CboCarEdil.Size = New System.Drawing.Size(300, 21)
        Me.CboCarEdil.TabIndex = 39
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(967, 65)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(84, 13)
        Me.Label72.TabIndex = 38
        Me.Label72.Text = "Tipologia edilizia"
        '
        'CboTipoEdilER
        '
        Me.CboTipoEdilER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoEdilER.FormattingEnabled = True
        Me.CboTipoEdilER.Items.AddRange(New Object() {"Costruzione isolata - Villetta mono/bi/plurifamiliare", "Edificio a schiera", "Edificio in linea (oltre 20m di lunghezza)", "Edificio a torre (oltre 10 piani)", "Edificio a blocco - fino a 12 U.I. ", "Edificio a blocco - fino a 32 U.I.", "Edificio a blocco - oltre 32 U.I.", "Edificio industriale - Capannone o simile", "Altro"})
        Me.CboTipoEdilER.Location = New System.Drawing.Point(970, 81)
        Me.CboTipoEdilER.Name = "CboTipoEdilER"
        Me.CboTipoEdilER.Size = New System.Drawing.Size(300, 21)
        Me.CboTipoEdilER.TabIndex = 37
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(967, 21)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(82, 13)
        Me.Label71.TabIndex = 36
        Me.Label71.Text = "Tipo origine dati"
        '
        'CboTipoOrig
        '
        Me.CboTipoOrig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoOrig.FormattingEnabled = True
        Me.CboTipoOrig.Items.AddRange(New Object() {"Attestato di Qualificazione Energetica", "Relazione L.10/1991", "Relazione L.373/1976", "Permesso di costruire", "Denuncia di Inizio Attività", "Licenza di Costruire/Licenza Edilizia", "Licenza in sanatoria/condono", "Planimetria catastale", "Libretto d’impianto", "Rilievo in sito", "SCIA - Segnalazione certificata di inizio attività", "Altro"})
        Me.CboTipoOrig.Location = New System.Drawing.Point(970, 37)
        Me.CboTipoOrig.Name = "CboTipoOrig"
        Me.CboTipoOrig.Size = New System.Drawing.Size(300, 21)
        Me.CboTipoOrig.TabIndex = 35
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(633, 412)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(180, 13)
        Me.Label70.TabIndex = 34
        Me.Label70.Text = "Caratteristiche Impianto Illuminazione"
        '
        'TxtCarImpIllum
        '
        Me.TxtCarImpIllum.Location = New System.Drawing.Point(636, 428)
        Me.TxtCarImpIllum.MaxLength = 200
        Me.TxtCarImpIllum.Name = "TxtCarImpIllum"
        Me.TxtCarImpIllum.Size = New System.Drawing.Size(300, 20)
        Me.TxtCarImpIllum.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.TxtCarImpIllum, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(633, 370)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(168, 13)
        Me.Label69.TabIndex = 32
        Me.Label69.Text = "Fonte Caratteristiche Impianto Acs"
        '
        'TxtFonteImpAcs
        '
        Me.TxtFonteImpAcs.Location = New System.Drawing.Point(636, 386)
        Me.TxtFonteImpAcs.MaxLength = 200
        Me.TxtFonteImpAcs.Name = "TxtFonteImpAcs"
        Me.TxtFonteImpAcs.Size = New System.Drawing.Size(300, 20)
        Me.TxtFonteImpAcs.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.TxtFonteImpAcs, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(633, 324)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(215, 13)
        Me.Label68.TabIndex = 30
        Me.Label68.Text = "Fonte Caratteristiche Sistema Impianti Estivo"
        '
        'TxtFonteImpRaffr
        '
        Me.TxtFonteImpRaffr.Location = New System.Drawing.Point(636, 340)
        Me.TxtFonteImpRaffr.MaxLength = 200
        Me.TxtFonteImpRaffr.Name = "TxtFonteImpRaffr"
        Me.TxtFonteImpRaffr.Size = New System.Drawing.Size(300, 20)
        Me.TxtFonteImpRaffr.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.TxtFonteImpRaffr, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(633, 277)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(230, 13)
        Me.Label67.TabIndex = 28
        Me.Label67.Text = "Fonte Caratteristiche Sistema Impianti Invernale"
        '
        'TxtFonteImpRisc
        '
        Me.TxtFonteImpRisc.Location = New System.Drawing.Point(636, 293)
        Me.TxtFonteImpRisc.MaxLength = 200
        Me.TxtFonteImpRisc.Name = "TxtFonteImpRisc"
        Me.TxtFonteImpRisc.Size = New System.Drawing.Size(300, 20)
        Me.TxtFonteImpRisc.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.TxtFonteImpRisc, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(633, 234)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(138, 13)
        Me.Label66.TabIndex = 26
        Me.Label66.Text = "Caratteristiche Impianto Acs"
        '
        'TxtCarImpAcs
        '
        Me.TxtCarImpAcs.Location = New System.Drawing.Point(636, 250)
        Me.TxtCarImpAcs.MaxLength = 200
        Me.TxtCarImpAcs.Name = "TxtCarImpAcs"
        Me.TxtCarImpAcs.Size = New System.Drawing.Size(300, 20)
        Me.TxtCarImpAcs.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.TxtCarImpAcs, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(633, 190)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(185, 13)
        Me.Label65.TabIndex = 24
        Me.Label65.Text = "Caratteristiche Sistema Impianti Estivo"
        '
        'TxtCarImpRaffr
        '
        Me.TxtCarImpRaffr.Location = New System.Drawing.Point(636, 206)
        Me.TxtCarImpRaffr.MaxLength = 200
        Me.TxtCarImpRaffr.Name = "TxtCarImpRaffr"
        Me.TxtCarImpRaffr.Size = New System.Drawing.Size(300, 20)
        Me.TxtCarImpRaffr.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.TxtCarImpRaffr, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(633, 148)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(200, 13)
        Me.Label64.TabIndex = 22
        Me.Label64.Text = "Caratteristiche Sistema Impianti Invernale"
        '
        'TxtCarImpRisc
        '
        Me.TxtCarImpRisc.Location = New System.Drawing.Point(636, 164)
        Me.TxtCarImpRisc.MaxLength = 200
        Me.TxtCarImpRisc.Name = "TxtCarImpRisc"
        Me.TxtCarImpRisc.Size = New System.Drawing.Size(300, 20)
        Me.TxtCarImpRisc.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.TxtCarImpRisc, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(633, 108)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(121, 13)
        Me.Label63.TabIndex = 20
        Me.Label63.Text = "Altri dispositivi energetici"
        '
        'TxtAltriDispEnerg
        '
        Me.TxtAltriDispEnerg.Location = New System.Drawing.Point(636, 124)
        Me.TxtAltriDispEnerg.MaxLength = 200
        Me.TxtAltriDispEnerg.Name = "TxtAltriDispEnerg"
        Me.TxtAltriDispEnerg.Size = New System.Drawing.Size(300, 20)
        Me.TxtAltriDispEnerg.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.TxtAltriDispEnerg, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(633, 65)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(82, 13)
        Me.Label62.TabIndex = 18
        Me.Label62.Text = "Dotazione Bacs"
        '
        'TxtBacs
        '
        Me.TxtBacs.Location = New System.Drawing.Point(636, 81)
        Me.TxtBacs.MaxLength = 200
        Me.TxtBacs.Name = "TxtBacs"
        Me.TxtBacs.Size = New System.Drawing.Size(300, 20)
        Me.TxtBacs.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.TxtBacs, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(633, 22)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(108, 13)
        Me.Label61.TabIndex = 16
        Me.Label61.Text = "Caratteristiche edilizie"
        '
        'TxtCarEdil
        '
        Me.TxtCarEdil.Location = New System.Drawing.Point(636, 38)
        Me.TxtCarEdil.MaxLength = 200
        Me.TxtCarEdil.Name = "TxtCarEdil"
        Me.TxtCarEdil.Size = New System.Drawing.Size(300, 20)
        Me.TxtCarEdil.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.TxtCarEdil, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label60)
        Me.GroupBox7.Controls.Add(Me.DtpTitoloAbil)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.TxtTitoloAbil)
        Me.GroupBox7.Controls.Add(Me.CboTitoloAbil)
        Me.GroupBox7.Location = New System.Drawing.Point(358, 10)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(246, 175)
        Me.GroupBox7.TabIndex = 14
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Titolo abilitativo"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(24, 117)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(30, 13)
        Me.Label60.TabIndex = 11
        Me.Label60.Text = "Data"
        '
        'DtpTitoloAbil
        '
        Me.DtpTitoloAbil.Location = New System.Drawing.Point(24, 133)
        Me.DtpTitoloAbil.Name = "DtpTitoloAbil"
        Me.DtpTitoloAbil.Size = New System.Drawing.Size(200, 20)
        Me.DtpTitoloAbil.TabIndex = 10
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(21, 61)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(44, 13)
        Me.Label37.TabIndex = 9
        Me.Label37.Text = "Numero"
        '
        'TxtTitoloAbil
        '
        Me.TxtTitoloAbil.Location = New System.Drawing.Point(24, 77)
        Me.TxtTitoloAbil.MaxLength = 50
        Me.TxtTitoloAbil.Name = "TxtTitoloAbil"
        Me.TxtTitoloAbil.Size = New System.Drawing.Size(200, 20)
        Me.TxtTitoloAbil.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TxtTitoloAbil, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'CboTitoloAbil
        '
        Me.CboTitoloAbil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTitoloAbil.FormattingEnabled = True
        Me.CboTitoloAbil.Items.AddRange(New Object() {"Permesso di costruire", "DIA", "Attività libera", "S.C.I.A.", "C.I.L.A.", "C.I.L.", "Altro titolo"})
        Me.CboTitoloAbil.Location = New System.Drawing.Point(24, 27)
        Me.CboTitoloAbil.Name = "CboTitoloAbil"
        Me.CboTitoloAbil.Size = New System.Drawing.Size(200, 21)
        Me.CboTitoloAbil.TabIndex = 0
        '
        'GrpProf
        '
        Me.GrpProf.Controls.Add(Me.TxtCognome)
        Me.GrpProf.Controls.Add(Me.Label38)
        Me.GrpProf.Controls.Add(Me.TxtAzienda)
        Me.GrpProf.Controls.Add(Me.LblAzienda)
        Me.GrpProf.Controls.Add(Me.TxtNome)
        Me.GrpProf.Controls.Add(Me.Label31)
        Me.GrpProf.Controls.Add(Me.Label30)
        Me.GrpProf.Controls.Add(Me.RbtProfDir)
        Me.GrpProf.Controls.Add(Me.RbtProfMecc)
        Me.GrpProf.Controls.Add(Me.RbtProfElettr)
        Me.GrpProf.Controls.Add(Me.RbtProfArch)
        Me.GrpProf.Controls.Add(Me.CboTitolo)
        Me.GrpProf.Location = New System.Drawing.Point(18, 254)
        Me.GrpProf.Name = "GrpProf"
        Me.GrpProf.Size = New System.Drawing.Size(529, 194)
        Me.GrpProf.TabIndex = 13
        Me.GrpProf.TabStop = False
        '
        'TxtCognome
        '
        Me.TxtCognome.Enabled = False
        Me.TxtCognome.Location = New System.Drawing.Point(143, 128)
        Me.TxtCognome.MaxLength = 200
        Me.TxtCognome.Name = "TxtCognome"
        Me.TxtCognome.Size = New System.Drawing.Size(300, 20)
        Me.TxtCognome.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.TxtCognome, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(85, 131)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(52, 13)
        Me.Label38.TabIndex = 23
        Me.Label38.Text = "Cognome"
        '
        'TxtAzienda
        '
        Me.TxtAzienda.Enabled = False
        Me.TxtAzienda.Location = New System.Drawing.Point(143, 157)
        Me.TxtAzienda.MaxLength = 200
        Me.TxtAzienda.Name = "TxtAzienda"
        Me.TxtAzienda.Size = New System.Drawing.Size(300, 20)
        Me.TxtAzienda.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.TxtAzienda, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'LblAzienda
        '
        Me.LblAzienda.Location = New System.Drawing.Point(79, 160)
        Me.LblAzienda.Name = "LblAzienda"
        Me.LblAzienda.Size = New System.Drawing.Size(58, 13)
        Me.LblAzienda.TabIndex = 21
        Me.LblAzienda.Text = "Azienda"
        Me.LblAzienda.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNome
        '
        Me.TxtNome.Enabled = False
        Me.TxtNome.Location = New System.Drawing.Point(143, 99)
        Me.TxtNome.MaxLength = 200
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.Size = New System.Drawing.Size(300, 20)
        Me.TxtNome.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.TxtNome, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(102, 102)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 13)
        Me.Label31.TabIndex = 19
        Me.Label31.Text = "Nome"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(104, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 13)
        Me.Label30.TabIndex = 17
        Me.Label30.Text = "Titolo"
        '
        'RbtProfDir
        '
        Me.RbtProfDir.AutoSize = True
        Me.RbtProfDir.Location = New System.Drawing.Point(449, 31)
        Me.RbtProfDir.Name = "RbtProfDir"
        Me.RbtProfDir.Size = New System.Drawing.Size(65, 17)
        Me.RbtProfDir.TabIndex = 16
        Me.RbtProfDir.TabStop = True
        Me.RbtProfDir.Tag = "4"
        Me.RbtProfDir.Text = "Direttore"
        Me.RbtProfDir.UseVisualStyleBackColor = True
        '
        'RbtProfMecc
        '
        Me.RbtProfMecc.AutoSize = True
        Me.RbtProfMecc.Location = New System.Drawing.Point(305, 31)
        Me.RbtProfMecc.Name = "RbtProfMecc"
        Me.RbtProfMecc.Size = New System.Drawing.Size(130, 17)
        Me.RbtProfMecc.TabIndex = 15
        Me.RbtProfMecc.TabStop = True
        Me.RbtProfMecc.Tag = "3"
        Me.RbtProfMecc.Text = "Progettista meccanico"
        Me.RbtProfMecc.UseVisualStyleBackColor = True
        '
        'RbtProfElettr
        '
        Me.RbtProfElettr.AutoSize = True
        Me.RbtProfElettr.Location = New System.Drawing.Point(176, 31)
        Me.RbtProfElettr.Name = "RbtProfElettr"
        Me.RbtProfElettr.Size = New System.Drawing.Size(115, 17)
        Me.RbtProfElettr.TabIndex = 14
        Me.RbtProfElettr.TabStop = True
        Me.RbtProfElettr.Tag = "2"
        Me.RbtProfElettr.Text = "Progettista elettrico"
        Me.RbtProfElettr.UseVisualStyleBackColor = True
        '
        'RbtProfArch
        '
        Me.RbtProfArch.AutoSize = True
        Me.RbtProfArch.Location = New System.Drawing.Point(20, 31)
        Me.RbtProfArch.Name = "RbtProfArch"
        Me.RbtProfArch.Size = New System.Drawing.Size(142, 17)
        Me.RbtProfArch.TabIndex = 13
        Me.RbtProfArch.TabStop = True
        Me.RbtProfArch.Tag = "1"
        Me.RbtProfArch.Text = "Progettista architettonico"
        Me.RbtProfArch.UseVisualStyleBackColor = True
        '
        'CboTitolo
        '
        Me.CboTitolo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTitolo.Enabled = False
        Me.CboTitolo.FormattingEnabled = True
        Me.CboTitolo.Location = New System.Drawing.Point(143, 69)
        Me.CboTitolo.Name = "CboTitolo"
        Me.CboTitolo.Size = New System.Drawing.Size(100, 21)
        Me.CboTitolo.TabIndex = 12
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(24, 190)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(118, 13)
        Me.Label29.TabIndex = 11
        Me.Label29.Text = "Sistema di elaborazione"
        '
        'CboTipoInterv
        '
        Me.CboTipoInterv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoInterv.FormattingEnabled = True
        Me.CboTipoInterv.Items.AddRange(New Object() {"Interventi di manutenzione ordinaria", "Interventi di manutenzione straordinaria", "Restauro scientifico", "Interventi di restauro e risanamento conservativo", "Ripristino tipologico", "Interventi di nuova costruzione", "Demolizione e totale ricostruzione", "Ristrutturazione edile parziale"})
        Me.CboTipoInterv.Location = New System.Drawing.Point(27, 37)
        Me.CboTipoInterv.Name = "CboTipoInterv"
        Me.CboTipoInterv.Size = New System.Drawing.Size(300, 21)
        Me.CboTipoInterv.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(24, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Proprietario"
        '
        'TxtSistElab
        '
        Me.TxtSistElab.Location = New System.Drawing.Point(27, 205)
        Me.TxtSistElab.MaxLength = 500
        Me.TxtSistElab.Multiline = True
        Me.TxtSistElab.Name = "TxtSistElab"
        Me.TxtSistElab.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtSistElab.Size = New System.Drawing.Size(300, 30)
        Me.TxtSistElab.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.TxtSistElab, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(24, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(123, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Tipo di intervento edilizio"
        '
        'TxtProprietario
        '
        Me.TxtProprietario.Location = New System.Drawing.Point(27, 87)
        Me.TxtProprietario.MaxLength = 4000
        Me.TxtProprietario.Multiline = True
        Me.TxtProprietario.Name = "TxtProprietario"
        Me.TxtProprietario.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtProprietario.Size = New System.Drawing.Size(300, 30)
        Me.TxtProprietario.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.TxtProprietario, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(24, 131)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 13)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "Origine dei dati"
        '
        'TxtOrigDati
        '
        Me.TxtOrigDati.Location = New System.Drawing.Point(27, 146)
        Me.TxtOrigDati.MaxLength = 500
        Me.TxtOrigDati.Multiline = True
        Me.TxtOrigDati.Name = "TxtOrigDati"
        Me.TxtOrigDati.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtOrigDati.Size = New System.Drawing.Size(300, 30)
        Me.TxtOrigDati.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TxtOrigDati, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'btnAQE
        '
        Me.btnAQE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAQE.Location = New System.Drawing.Point(1720, 728)
        Me.btnAQE.Name = "btnAQE"
        Me.btnAQE.Size = New System.Drawing.Size(80, 40)
        Me.btnAQE.TabIndex = 4
        Me.btnAQE.Text = "Visualizza AQE"
        Me.btnAQE.UseVisualStyleBackColor = True
        '
        'btnXML
        '
        Me.btnXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXML.Location = New System.Drawing.Point(1514, 728)
        Me.btnXML.Name = "btnXML"
        Me.btnXML.Size = New System.Drawing.Size(114, 40)
        Me.btnXML.TabIndex = 2
        Me.btnXML.Text = "Esporta XML standard esteso V5"
        Me.btnXML.UseVisualStyleBackColor = True
        '
        'btnXMLrid
        '
        Me.btnXMLrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXMLrid.Location = New System.Drawing.Point(1394, 728)
        Me.btnXMLrid.Name = "btnXMLrid"
        Me.btnXMLrid.Size = New System.Drawing.Size(114, 40)
        Me.btnXMLrid.TabIndex = 1
        Me.btnXMLrid.Text = "Esporta XML standard ridotto V12"
        Me.btnXMLrid.UseVisualStyleBackColor = True
        '
        'ErrDatiGen
        '
        Me.ErrDatiGen.ContainerControl = Me
        Me.ErrDatiGen.Icon = CType(resources.GetObject("ErrDatiGen.Icon"), System.Drawing.Icon)
        '
        'BtnXMLemilia
        '
        Me.BtnXMLemilia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnXMLemilia.Location = New System.Drawing.Point(1278, 728)
        Me.BtnXMLemilia.Name = "BtnXMLemilia"
        Me.BtnXMLemilia.Size = New System.Drawing.Size(110, 40)
        Me.BtnXMLemilia.TabIndex = 31
        Me.BtnXMLemilia.Text = "Esporta XML" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "EMILIA ROMAGNA"
        Me.BtnXMLemilia.UseVisualStyleBackColor = True
        '
        'FrmDatiAttDM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1812, 775)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnXMLemilia)
        Me.Controls.Add(Me.btnXMLrid)
        Me.Controls.Add(Me.btnXML)
        Me.Controls.Add(Me.btnAQE)
        Me.Controls.Add(Me.tabDatiCert)
        Me.Controls.Add(Me.btnAPE)
        Me.Name = "FrmDatiAttDM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati da inserire nell'attestato di prestazione/qualificazione energetica"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdRacc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDatiCert.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.TlpCatasto.ResumeLayout(False)
        Me.TlpCatasto.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.pnlDataSopr.ResumeLayout(False)
        Me.pnlDataSopr.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.pnlEdifScol.ResumeLayout(False)
        Me.pnlEdifScol.PerformLayout()
        Me.TbpER.ResumeLayout(False)
        Me.TbpER.PerformLayout()
        CType(Me.GrdProprietari, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GrpProf.ResumeLayout(False)
        Me.GrpProf.PerformLayout()
        CType(Me.ErrDatiGen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
