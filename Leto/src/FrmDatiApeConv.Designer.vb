<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDatiApeConv
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtInterno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIndir = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPiano = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAPE = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtNrUI = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblComune = New System.Windows.Forms.Label()
        Me.TxtCap = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.btnElimFoto = New System.Windows.Forms.Button()
        Me.btnFoto = New System.Windows.Forms.Button()
        Me.picFoto = New System.Windows.Forms.PictureBox()
        Me.pnlDataSopr = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dtpSopralluogo = New System.Windows.Forms.DateTimePicker()
        Me.rbtSoprallNo = New System.Windows.Forms.RadioButton()
        Me.rbtSoprallSi = New System.Windows.Forms.RadioButton()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TxtCertifCognome = New System.Windows.Forms.TextBox()
        Me.TxtCertifDenomin = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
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
        Me.btnXMLconv = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSub15 = New System.Windows.Forms.TextBox()
        Me.txtSub16 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtSubDa1 = New System.Windows.Forms.TextBox()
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtCodCat = New System.Windows.Forms.TextBox()
        Me.BtnElimCatasto = New System.Windows.Forms.Button()
        Me.TxtComCat = New System.Windows.Forms.TextBox()
        Me.CboCatasto = New System.Windows.Forms.ComboBox()
        Me.GrpSoprall = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnSalvaCertif = New System.Windows.Forms.Button()
        Me.BtnCaricaCert = New System.Windows.Forms.Button()
        Me.DtpEmiss = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDataSopr.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TlpCatasto.SuspendLayout()
        Me.GrpSoprall.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtInterno
        '
        Me.txtInterno.Location = New System.Drawing.Point(240, 117)
        Me.txtInterno.Name = "txtInterno"
        Me.txtInterno.Size = New System.Drawing.Size(538, 20)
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
        Me.txtIndir.Size = New System.Drawing.Size(538, 20)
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
        Me.txtPiano.Size = New System.Drawing.Size(538, 20)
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
        'btnAPE
        '
        Me.btnAPE.Location = New System.Drawing.Point(692, 755)
        Me.btnAPE.Name = "btnAPE"
        Me.btnAPE.Size = New System.Drawing.Size(80, 40)
        Me.btnAPE.TabIndex = 3
        Me.btnAPE.Text = "Visualizza APE"
        Me.btnAPE.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TxtNrUI)
        Me.GroupBox4.Controls.Add(Me.Label14)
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
        Me.GroupBox4.Location = New System.Drawing.Point(20, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(790, 183)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Dati identificativi"
        '
        'TxtNrUI
        '
        Me.TxtNrUI.Location = New System.Drawing.Point(728, 146)
        Me.TxtNrUI.Name = "TxtNrUI"
        Me.TxtNrUI.Size = New System.Drawing.Size(50, 20)
        Me.TxtNrUI.TabIndex = 21
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(465, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(257, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "Numero di unità immobiliari di cui è composto l'edificio"
        '
        'LblComune
        '
        Me.LblComune.BackColor = System.Drawing.SystemColors.Control
        Me.LblComune.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblComune.Location = New System.Drawing.Point(240, 17)
        Me.LblComune.Name = "LblComune"
        Me.LblComune.Size = New System.Drawing.Size(538, 20)
        Me.LblComune.TabIndex = 0
        Me.LblComune.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCap
        '
        Me.TxtCap.Location = New System.Drawing.Point(240, 42)
        Me.TxtCap.Name = "TxtCap"
        Me.TxtCap.Size = New System.Drawing.Size(538, 20)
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
        'pnlDataSopr
        '
        Me.pnlDataSopr.Controls.Add(Me.Label24)
        Me.pnlDataSopr.Controls.Add(Me.dtpSopralluogo)
        Me.pnlDataSopr.Location = New System.Drawing.Point(10, 101)
        Me.pnlDataSopr.Name = "pnlDataSopr"
        Me.pnlDataSopr.Size = New System.Drawing.Size(219, 68)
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
        Me.dtpSopralluogo.Location = New System.Drawing.Point(19, 37)
        Me.dtpSopralluogo.Name = "dtpSopralluogo"
        Me.dtpSopralluogo.Size = New System.Drawing.Size(188, 20)
        Me.dtpSopralluogo.TabIndex = 22
        '
        'rbtSoprallNo
        '
        Me.rbtSoprallNo.AutoSize = True
        Me.rbtSoprallNo.Location = New System.Drawing.Point(162, 60)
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
        Me.rbtSoprallSi.Location = New System.Drawing.Point(122, 60)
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
        Me.Label57.Location = New System.Drawing.Point(13, 28)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(224, 39)
        Me.Label57.TabIndex = 8
        Me.Label57.Text = "È stato eseguito almeno un sopralluogo/rilievo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sull’edificio obbligatorio per la redazio" & _
            "ne del " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "presente APE?"
        '
        'TxtCertifCognome
        '
        Me.TxtCertifCognome.Location = New System.Drawing.Point(399, 46)
        Me.TxtCertifCognome.Name = "TxtCertifCognome"
        Me.TxtCertifCognome.Size = New System.Drawing.Size(244, 20)
        Me.TxtCertifCognome.TabIndex = 17
        '
        'TxtCertifDenomin
        '
        Me.TxtCertifDenomin.Location = New System.Drawing.Point(143, 78)
        Me.TxtCertifDenomin.Name = "TxtCertifDenomin"
        Me.TxtCertifDenomin.Size = New System.Drawing.Size(500, 20)
        Me.TxtCertifDenomin.TabIndex = 18
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(57, 81)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(80, 13)
        Me.Label59.TabIndex = 34
        Me.Label59.Text = "Denominazione"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCertifTel
        '
        Me.txtCertifTel.Location = New System.Drawing.Point(143, 174)
        Me.txtCertifTel.Name = "txtCertifTel"
        Me.txtCertifTel.Size = New System.Drawing.Size(500, 20)
        Me.txtCertifTel.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(88, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Telefono"
        '
        'txtInfoCert
        '
        Me.txtInfoCert.Location = New System.Drawing.Point(143, 272)
        Me.txtInfoCert.Multiline = True
        Me.txtInfoCert.Name = "txtInfoCert"
        Me.txtInfoCert.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfoCert.Size = New System.Drawing.Size(500, 38)
        Me.txtInfoCert.TabIndex = 25
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(74, 272)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(63, 26)
        Me.Label40.TabIndex = 26
        Me.Label40.Text = "Informazioni" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aggiuntive"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrdine
        '
        Me.txtOrdine.Location = New System.Drawing.Point(143, 238)
        Me.txtOrdine.Name = "txtOrdine"
        Me.txtOrdine.Size = New System.Drawing.Size(500, 20)
        Me.txtOrdine.TabIndex = 23
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(50, 241)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 13)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "Ordine/Iscrizione"
        '
        'txtTitolo
        '
        Me.txtTitolo.Location = New System.Drawing.Point(143, 206)
        Me.txtTitolo.Name = "txtTitolo"
        Me.txtTitolo.Size = New System.Drawing.Size(500, 20)
        Me.txtTitolo.TabIndex = 22
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(104, 209)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 13)
        Me.Label36.TabIndex = 21
        Me.Label36.Text = "Titolo"
        '
        'txtCertifEmail
        '
        Me.txtCertifEmail.Location = New System.Drawing.Point(143, 142)
        Me.txtCertifEmail.Name = "txtCertifEmail"
        Me.txtCertifEmail.Size = New System.Drawing.Size(500, 20)
        Me.txtCertifEmail.TabIndex = 20
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(102, 145)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(35, 13)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "E-mail"
        '
        'txtCertifIndir
        '
        Me.txtCertifIndir.Location = New System.Drawing.Point(143, 110)
        Me.txtCertifIndir.Name = "txtCertifIndir"
        Me.txtCertifIndir.Size = New System.Drawing.Size(500, 20)
        Me.txtCertifIndir.TabIndex = 19
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(92, 113)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 17
        Me.Label33.Text = "Indirizzo"
        '
        'txtCertifNome
        '
        Me.txtCertifNome.Location = New System.Drawing.Point(143, 46)
        Me.txtCertifNome.Name = "txtCertifNome"
        Me.txtCertifNome.Size = New System.Drawing.Size(244, 20)
        Me.txtCertifNome.TabIndex = 16
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(46, 49)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(91, 13)
        Me.Label34.TabIndex = 15
        Me.Label34.Text = "Nome e cognome"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbtTipoCertSocieta
        '
        Me.rbtTipoCertSocieta.AutoSize = True
        Me.rbtTipoCertSocieta.Location = New System.Drawing.Point(474, 19)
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
        Me.rbtTipoCertTecnico.Location = New System.Drawing.Point(331, 19)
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
        Me.rbtTipoCertEnte.Location = New System.Drawing.Point(143, 19)
        Me.rbtTipoCertEnte.Name = "rbtTipoCertEnte"
        Me.rbtTipoCertEnte.Size = New System.Drawing.Size(145, 17)
        Me.rbtTipoCertEnte.TabIndex = 0
        Me.rbtTipoCertEnte.Tag = "1"
        Me.rbtTipoCertEnte.Text = "Ente/Organismo pubblico"
        Me.rbtTipoCertEnte.UseVisualStyleBackColor = True
        '
        'btnXMLconv
        '
        Me.btnXMLconv.Location = New System.Drawing.Point(778, 755)
        Me.btnXMLconv.Name = "btnXMLconv"
        Me.btnXMLconv.Size = New System.Drawing.Size(80, 40)
        Me.btnXMLconv.TabIndex = 1
        Me.btnXMLconv.Text = "Esporta XML"
        Me.btnXMLconv.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(940, 421)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati generali"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TlpCatasto)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 208)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(915, 207)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dati catastali"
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
        Me.TlpCatasto.Location = New System.Drawing.Point(6, 16)
        Me.TlpCatasto.Name = "TlpCatasto"
        Me.TlpCatasto.RowCount = 5
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlpCatasto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlpCatasto.Size = New System.Drawing.Size(903, 185)
        Me.TlpCatasto.TabIndex = 1
        '
        'Label54
        '
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(3, 160)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(72, 13)
        Me.Label54.TabIndex = 39
        Me.Label54.Text = "Altri subalterni"
        '
        'txtSub1
        '
        Me.txtSub1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub1.Location = New System.Drawing.Point(101, 156)
        Me.txtSub1.Name = "txtSub1"
        Me.txtSub1.Size = New System.Drawing.Size(30, 20)
        Me.txtSub1.TabIndex = 40
        Me.txtSub1.Tag = "1"
        '
        'txtSub2
        '
        Me.txtSub2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub2.Location = New System.Drawing.Point(141, 156)
        Me.txtSub2.Name = "txtSub2"
        Me.txtSub2.Size = New System.Drawing.Size(30, 20)
        Me.txtSub2.TabIndex = 41
        Me.txtSub2.Tag = "2"
        '
        'txtSub3
        '
        Me.txtSub3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub3.Location = New System.Drawing.Point(181, 156)
        Me.txtSub3.Name = "txtSub3"
        Me.txtSub3.Size = New System.Drawing.Size(30, 20)
        Me.txtSub3.TabIndex = 42
        Me.txtSub3.Tag = "3"
        '
        'txtSub4
        '
        Me.txtSub4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub4.Location = New System.Drawing.Point(221, 156)
        Me.txtSub4.Name = "txtSub4"
        Me.txtSub4.Size = New System.Drawing.Size(30, 20)
        Me.txtSub4.TabIndex = 43
        Me.txtSub4.Tag = "4"
        '
        'txtSub5
        '
        Me.txtSub5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub5.Location = New System.Drawing.Point(261, 156)
        Me.txtSub5.Name = "txtSub5"
        Me.txtSub5.Size = New System.Drawing.Size(30, 20)
        Me.txtSub5.TabIndex = 44
        Me.txtSub5.Tag = "5"
        '
        'txtSub6
        '
        Me.txtSub6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub6.Location = New System.Drawing.Point(301, 156)
        Me.txtSub6.Name = "txtSub6"
        Me.txtSub6.Size = New System.Drawing.Size(30, 20)
        Me.txtSub6.TabIndex = 45
        Me.txtSub6.Tag = "6"
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(202, 124)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(13, 13)
        Me.Label47.TabIndex = 26
        Me.Label47.Text = "a"
        '
        'txtSub7
        '
        Me.txtSub7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub7.Location = New System.Drawing.Point(341, 156)
        Me.txtSub7.Name = "txtSub7"
        Me.txtSub7.Size = New System.Drawing.Size(30, 20)
        Me.txtSub7.TabIndex = 46
        Me.txtSub7.Tag = "7"
        '
        'Label52
        '
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(802, 124)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(13, 13)
        Me.Label52.TabIndex = 38
        Me.Label52.Text = "a"
        '
        'txtSubA4
        '
        Me.txtSubA4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubA4.Location = New System.Drawing.Point(821, 121)
        Me.txtSubA4.Name = "txtSubA4"
        Me.txtSubA4.Size = New System.Drawing.Size(34, 20)
        Me.txtSubA4.TabIndex = 16
        Me.txtSubA4.Tag = "4"
        '
        'txtSub8
        '
        Me.txtSub8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub8.Location = New System.Drawing.Point(381, 156)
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
        Me.Label44.Location = New System.Drawing.Point(300, 90)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 13)
        Me.Label44.TabIndex = 20
        Me.Label44.Text = "Foglio"
        '
        'txtSub9
        '
        Me.txtSub9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub9.Location = New System.Drawing.Point(421, 156)
        Me.txtSub9.Name = "txtSub9"
        Me.txtSub9.Size = New System.Drawing.Size(30, 20)
        Me.txtSub9.TabIndex = 48
        Me.txtSub9.Tag = "9"
        '
        'txtSubDa2
        '
        Me.txtSubDa2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubDa2.Location = New System.Drawing.Point(341, 121)
        Me.txtSubDa2.Name = "txtSubDa2"
        Me.txtSubDa2.Size = New System.Drawing.Size(34, 20)
        Me.txtSubDa2.TabIndex = 11
        Me.txtSubDa2.Tag = "2"
        '
        'txtSub10
        '
        Me.txtSub10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub10.Location = New System.Drawing.Point(461, 156)
        Me.txtSub10.Name = "txtSub10"
        Me.txtSub10.Size = New System.Drawing.Size(30, 20)
        Me.txtSub10.TabIndex = 49
        Me.txtSub10.Tag = "10"
        '
        'txtSubDa4
        '
        Me.txtSubDa4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubDa4.Location = New System.Drawing.Point(741, 121)
        Me.txtSubDa4.Name = "txtSubDa4"
        Me.txtSubDa4.Size = New System.Drawing.Size(34, 20)
        Me.txtSubDa4.TabIndex = 15
        Me.txtSubDa4.Tag = "4"
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(716, 124)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(19, 13)
        Me.Label53.TabIndex = 36
        Me.Label53.Text = "da"
        '
        'txtSub11
        '
        Me.txtSub11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub11.Location = New System.Drawing.Point(501, 156)
        Me.txtSub11.Name = "txtSub11"
        Me.txtSub11.Size = New System.Drawing.Size(30, 20)
        Me.txtSub11.TabIndex = 50
        Me.txtSub11.Tag = "11"
        '
        'txtSubA2
        '
        Me.txtSubA2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubA2.Location = New System.Drawing.Point(421, 121)
        Me.txtSubA2.Name = "txtSubA2"
        Me.txtSubA2.Size = New System.Drawing.Size(34, 20)
        Me.txtSubA2.TabIndex = 12
        Me.txtSubA2.Tag = "2"
        '
        'txtSubA1
        '
        Me.txtSubA1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubA1.Location = New System.Drawing.Point(221, 121)
        Me.txtSubA1.Name = "txtSubA1"
        Me.txtSubA1.Size = New System.Drawing.Size(34, 20)
        Me.txtSubA1.TabIndex = 10
        Me.txtSubA1.Tag = "1"
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(316, 124)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(19, 13)
        Me.Label49.TabIndex = 28
        Me.Label49.Text = "da"
        '
        'Label50
        '
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(602, 124)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(13, 13)
        Me.Label50.TabIndex = 34
        Me.Label50.Text = "a"
        '
        'txtSub12
        '
        Me.txtSub12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub12.Location = New System.Drawing.Point(541, 156)
        Me.txtSub12.Name = "txtSub12"
        Me.txtSub12.Size = New System.Drawing.Size(30, 20)
        Me.txtSub12.TabIndex = 51
        Me.txtSub12.Tag = "12"
        '
        'txtSubA3
        '
        Me.txtSubA3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubA3.Location = New System.Drawing.Point(621, 121)
        Me.txtSubA3.Name = "txtSubA3"
        Me.txtSubA3.Size = New System.Drawing.Size(34, 20)
        Me.txtSubA3.TabIndex = 14
        Me.txtSubA3.Tag = "3"
        '
        'txtSub13
        '
        Me.txtSub13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub13.Location = New System.Drawing.Point(581, 156)
        Me.txtSub13.Name = "txtSub13"
        Me.txtSub13.Size = New System.Drawing.Size(30, 20)
        Me.txtSub13.TabIndex = 52
        Me.txtSub13.Tag = "13"
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(402, 124)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(13, 13)
        Me.Label48.TabIndex = 30
        Me.Label48.Text = "a"
        '
        'txtSubDa3
        '
        Me.txtSubDa3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubDa3.Location = New System.Drawing.Point(541, 121)
        Me.txtSubDa3.Name = "txtSubDa3"
        Me.txtSubDa3.Size = New System.Drawing.Size(34, 20)
        Me.txtSubDa3.TabIndex = 13
        Me.txtSubDa3.Tag = "3"
        '
        'txtSub14
        '
        Me.txtSub14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub14.Location = New System.Drawing.Point(621, 156)
        Me.txtSub14.Name = "txtSub14"
        Me.txtSub14.Size = New System.Drawing.Size(30, 20)
        Me.txtSub14.TabIndex = 53
        Me.txtSub14.Tag = "14"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Subalterni"
        '
        'txtSub15
        '
        Me.txtSub15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub15.Location = New System.Drawing.Point(661, 156)
        Me.txtSub15.Name = "txtSub15"
        Me.txtSub15.Size = New System.Drawing.Size(30, 20)
        Me.txtSub15.TabIndex = 54
        Me.txtSub15.Tag = "15"
        '
        'txtSub16
        '
        Me.txtSub16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub16.Location = New System.Drawing.Point(701, 156)
        Me.txtSub16.Name = "txtSub16"
        Me.txtSub16.Size = New System.Drawing.Size(30, 20)
        Me.txtSub16.TabIndex = 55
        Me.txtSub16.Tag = "16"
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(516, 124)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(19, 13)
        Me.Label51.TabIndex = 32
        Me.Label51.Text = "da"
        '
        'txtSubDa1
        '
        Me.txtSubDa1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubDa1.Location = New System.Drawing.Point(141, 121)
        Me.txtSubDa1.Name = "txtSubDa1"
        Me.txtSubDa1.Size = New System.Drawing.Size(34, 20)
        Me.txtSubDa1.TabIndex = 9
        Me.txtSubDa1.Tag = "1"
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(116, 124)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(19, 13)
        Me.Label46.TabIndex = 24
        Me.Label46.Text = "da"
        '
        'txtSub17
        '
        Me.txtSub17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub17.Location = New System.Drawing.Point(741, 156)
        Me.txtSub17.Name = "txtSub17"
        Me.txtSub17.Size = New System.Drawing.Size(30, 20)
        Me.txtSub17.TabIndex = 56
        Me.txtSub17.Tag = "17"
        '
        'txtSub18
        '
        Me.txtSub18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub18.Location = New System.Drawing.Point(781, 156)
        Me.txtSub18.Name = "txtSub18"
        Me.txtSub18.Size = New System.Drawing.Size(30, 20)
        Me.txtSub18.TabIndex = 57
        Me.txtSub18.Tag = "18"
        '
        'txtSub19
        '
        Me.txtSub19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub19.Location = New System.Drawing.Point(821, 156)
        Me.txtSub19.Name = "txtSub19"
        Me.txtSub19.Size = New System.Drawing.Size(30, 20)
        Me.txtSub19.TabIndex = 58
        Me.txtSub19.Tag = "19"
        '
        'txtSub20
        '
        Me.txtSub20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSub20.Location = New System.Drawing.Point(861, 156)
        Me.txtSub20.Name = "txtSub20"
        Me.txtSub20.Size = New System.Drawing.Size(30, 20)
        Me.txtSub20.TabIndex = 59
        Me.txtSub20.Tag = "20"
        '
        'txtFoglio
        '
        Me.txtFoglio.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.txtFoglio, 2)
        Me.txtFoglio.Location = New System.Drawing.Point(341, 87)
        Me.txtFoglio.Name = "txtFoglio"
        Me.txtFoglio.Size = New System.Drawing.Size(74, 20)
        Me.txtFoglio.TabIndex = 7
        Me.txtFoglio.Tag = "1"
        '
        'txtSezione
        '
        Me.txtSezione.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.txtSezione, 2)
        Me.txtSezione.Location = New System.Drawing.Point(181, 87)
        Me.txtSezione.Name = "txtSezione"
        Me.txtSezione.Size = New System.Drawing.Size(74, 20)
        Me.txtSezione.TabIndex = 6
        Me.txtSezione.Tag = "1"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.TlpCatasto.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Location = New System.Drawing.Point(130, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Sezione"
        '
        'txtPart
        '
        Me.txtPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.txtPart, 2)
        Me.txtPart.Location = New System.Drawing.Point(541, 87)
        Me.txtPart.Name = "txtPart"
        Me.txtPart.Size = New System.Drawing.Size(74, 20)
        Me.txtPart.TabIndex = 8
        Me.txtPart.Tag = "1"
        '
        'Label45
        '
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label45.AutoSize = True
        Me.TlpCatasto.SetColumnSpan(Me.Label45, 2)
        Me.Label45.Location = New System.Drawing.Point(485, 90)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(50, 13)
        Me.Label45.TabIndex = 22
        Me.Label45.Text = "Particella"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Comune catastale"
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label18.AutoSize = True
        Me.TlpCatasto.SetColumnSpan(Me.Label18, 3)
        Me.Label18.Location = New System.Drawing.Point(449, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 13)
        Me.Label18.TabIndex = 60
        Me.Label18.Text = "Codice catastale"
        '
        'TxtCodCat
        '
        Me.TxtCodCat.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.TxtCodCat, 2)
        Me.TxtCodCat.Location = New System.Drawing.Point(541, 53)
        Me.TxtCodCat.Name = "TxtCodCat"
        Me.TxtCodCat.Size = New System.Drawing.Size(74, 20)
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
        'TxtComCat
        '
        Me.TxtComCat.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.TxtComCat, 6)
        Me.TxtComCat.Location = New System.Drawing.Point(101, 53)
        Me.TxtComCat.Name = "TxtComCat"
        Me.TxtComCat.Size = New System.Drawing.Size(234, 20)
        Me.TxtComCat.TabIndex = 5
        Me.TxtComCat.Tag = "1"
        '
        'CboCatasto
        '
        Me.CboCatasto.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TlpCatasto.SetColumnSpan(Me.CboCatasto, 6)
        Me.CboCatasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCatasto.FormattingEnabled = True
        Me.CboCatasto.Location = New System.Drawing.Point(101, 12)
        Me.CboCatasto.Name = "CboCatasto"
        Me.CboCatasto.Size = New System.Drawing.Size(234, 21)
        Me.CboCatasto.TabIndex = 63
        '
        'GrpSoprall
        '
        Me.GrpSoprall.Controls.Add(Me.pnlDataSopr)
        Me.GrpSoprall.Controls.Add(Me.rbtSoprallNo)
        Me.GrpSoprall.Controls.Add(Me.rbtSoprallSi)
        Me.GrpSoprall.Controls.Add(Me.Label57)
        Me.GrpSoprall.Location = New System.Drawing.Point(696, 443)
        Me.GrpSoprall.Name = "GrpSoprall"
        Me.GrpSoprall.Size = New System.Drawing.Size(256, 186)
        Me.GrpSoprall.TabIndex = 9
        Me.GrpSoprall.TabStop = False
        Me.GrpSoprall.Text = "Sopralluoghi"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnSalvaCertif)
        Me.GroupBox3.Controls.Add(Me.BtnCaricaCert)
        Me.GroupBox3.Controls.Add(Me.TxtCertifCognome)
        Me.GroupBox3.Controls.Add(Me.txtCertifNome)
        Me.GroupBox3.Controls.Add(Me.TxtCertifDenomin)
        Me.GroupBox3.Controls.Add(Me.rbtTipoCertEnte)
        Me.GroupBox3.Controls.Add(Me.Label59)
        Me.GroupBox3.Controls.Add(Me.rbtTipoCertTecnico)
        Me.GroupBox3.Controls.Add(Me.txtCertifTel)
        Me.GroupBox3.Controls.Add(Me.rbtTipoCertSocieta)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.txtInfoCert)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.txtCertifIndir)
        Me.GroupBox3.Controls.Add(Me.txtOrdine)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.txtCertifEmail)
        Me.GroupBox3.Controls.Add(Me.txtTitolo)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 439)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(671, 365)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Soggetto cerificatore/compilatore"
        '
        'BtnSalvaCertif
        '
        Me.BtnSalvaCertif.Location = New System.Drawing.Point(523, 316)
        Me.BtnSalvaCertif.Name = "BtnSalvaCertif"
        Me.BtnSalvaCertif.Size = New System.Drawing.Size(120, 40)
        Me.BtnSalvaCertif.TabIndex = 38
        Me.BtnSalvaCertif.Text = "Salva come certificatore di default"
        Me.BtnSalvaCertif.UseVisualStyleBackColor = True
        '
        'BtnCaricaCert
        '
        Me.BtnCaricaCert.Location = New System.Drawing.Point(143, 316)
        Me.BtnCaricaCert.Name = "BtnCaricaCert"
        Me.BtnCaricaCert.Size = New System.Drawing.Size(120, 40)
        Me.BtnCaricaCert.TabIndex = 37
        Me.BtnCaricaCert.Text = "Carica certificatore di default"
        Me.BtnCaricaCert.UseVisualStyleBackColor = True
        '
        'DtpEmiss
        '
        Me.DtpEmiss.Location = New System.Drawing.Point(725, 673)
        Me.DtpEmiss.MinDate = New Date(2017, 4, 12, 0, 0, 0, 0)
        Me.DtpEmiss.Name = "DtpEmiss"
        Me.DtpEmiss.Size = New System.Drawing.Size(188, 20)
        Me.DtpEmiss.TabIndex = 25
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(722, 652)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Data di emissione"
        '
        'FrmDatiApeConv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1025, 811)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.DtpEmiss)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnXMLconv)
        Me.Controls.Add(Me.btnAPE)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GrpSoprall)
        Me.Name = "FrmDatiApeConv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati da inserire nell'attestato di prestazione/qualificazione energetica"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDataSopr.ResumeLayout(False)
        Me.pnlDataSopr.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TlpCatasto.ResumeLayout(False)
        Me.TlpCatasto.PerformLayout()
        Me.GrpSoprall.ResumeLayout(False)
        Me.GrpSoprall.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbtCertPropr As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCertNuovo As System.Windows.Forms.RadioButton
    Friend WithEvents txtInterno As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIndir As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPiano As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbtCertRiqual As System.Windows.Forms.RadioButton
    Friend WithEvents btnAPE As System.Windows.Forms.Button
    Friend WithEvents grdRacc As System.Windows.Forms.DataGridView
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtTipoCertEnte As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTipoCertSocieta As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTipoCertTecnico As System.Windows.Forms.RadioButton
    Friend WithEvents txtOrdine As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtTitolo As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtCertifEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtCertifIndir As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCertifNome As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtOggGruppo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOggUnit As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOggEdif As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCertAltro As System.Windows.Forms.TextBox
    Friend WithEvents rbtCertAltro As System.Windows.Forms.RadioButton
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents rbtCertRistrutt As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCertLoc As System.Windows.Forms.RadioButton
    Friend WithEvents btnFoto As System.Windows.Forms.Button
    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents cboClasse As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtEpTot As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents rbtSoprallNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtSoprallSi As System.Windows.Forms.RadioButton
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents btnElimFoto As System.Windows.Forms.Button
    Friend WithEvents txtInfoCert As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtCertifTel As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents btnAQE As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDichEsist As System.Windows.Forms.Label
    Friend WithEvents lblDichNuovo As System.Windows.Forms.Label
    Friend WithEvents cboDichGenere As System.Windows.Forms.ComboBox
    Friend WithEvents txtDichNome As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtStruttura As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCopertura As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GrpSoprall As System.Windows.Forms.GroupBox
    Friend WithEvents txtOmbre As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtVetro As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTelaio As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents cboPropr As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboTipoEdil As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtIDcatast As System.Windows.Forms.TextBox
    Friend WithEvents btnXML As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtCodEdifScol As System.Windows.Forms.TextBox
    Friend WithEvents cboTipoCostr As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents pnlEdifScol As System.Windows.Forms.Panel
    Friend WithEvents btnXMLconv As System.Windows.Forms.Button
    Friend WithEvents dtpSopralluogo As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlDataSopr As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents BtnXMLemilia As System.Windows.Forms.Button
    Friend WithEvents TpgDatiGenER As System.Windows.Forms.TabPage
    Friend WithEvents CboTipoCostrER As System.Windows.Forms.ComboBox
    Friend WithEvents CboTipoEdilER As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CboTipoIntervER As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtProcCalc1 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtProcCalc0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtMetCalc2 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtMetCalc1 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtMetCalc0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtNrCiv As System.Windows.Forms.TextBox
    Friend WithEvents TxtInternoER As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TxtIndirER As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtPianoER As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents NrPianiFT As System.Windows.Forms.NumericUpDown
    Friend WithEvents NrPianiTot As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblComune As System.Windows.Forms.Label
    Friend WithEvents TxtCap As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TxtCertifCognome As System.Windows.Forms.TextBox
    Friend WithEvents TxtCertifDenomin As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNrUI As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BtnSalvaCertif As System.Windows.Forms.Button
    Friend WithEvents BtnCaricaCert As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TlpCatasto As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtSub1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub6 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtSub7 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtSubA4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub8 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtSub9 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubDa2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub10 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubDa4 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtSub11 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubA1 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtSub12 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubA3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub13 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtSubDa3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub14 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSub15 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub16 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtSubDa1 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtSub17 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub18 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub19 As System.Windows.Forms.TextBox
    Friend WithEvents txtSub20 As System.Windows.Forms.TextBox
    Friend WithEvents txtFoglio As System.Windows.Forms.TextBox
    Friend WithEvents txtSezione As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPart As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtCodCat As System.Windows.Forms.TextBox
    Friend WithEvents BtnElimCatasto As System.Windows.Forms.Button
    Friend WithEvents TxtComCat As System.Windows.Forms.TextBox
    Friend WithEvents CboCatasto As System.Windows.Forms.ComboBox
    Friend WithEvents DtpEmiss As DateTimePicker
    Friend WithEvents Label15 As Label
End Class
