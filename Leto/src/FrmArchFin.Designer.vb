<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArchFin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmArchFin))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.lblUcorr = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblUshut = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtDeltaR = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cboPerm = New System.Windows.Forms.ComboBox()
        Me.cboChius = New System.Windows.Forms.ComboBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.GrpDato = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.rbtDatoSempl = New System.Windows.Forms.RadioButton()
        Me.rbtDatoCert = New System.Windows.Forms.RadioButton()
        Me.rbtDatoCalc = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtQ = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CboQ = New System.Windows.Forms.ComboBox()
        Me.grp11300 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblGglSh = New System.Windows.Forms.Label()
        Me.grpBesterna = New System.Windows.Forms.GroupBox()
        Me.rbtTendaEst = New System.Windows.Forms.RadioButton()
        Me.rbtTendaInt = New System.Windows.Forms.RadioButton()
        Me.txtRid = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cboTrasm = New System.Windows.Forms.ComboBox()
        Me.cboTenda = New System.Windows.Forms.ComboBox()
        Me.grpDatoCert = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboNrVetri = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtFf = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtEps = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.txtUw = New System.Windows.Forms.TextBox()
        Me.txtG = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.grdFin = New System.Windows.Forms.DataGridView()
        Me.colDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGgln = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpDatoSempl = New System.Windows.Forms.GroupBox()
        Me.grpTel = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtUf = New System.Windows.Forms.TextBox()
        Me.cboTelaio = New System.Windows.Forms.ComboBox()
        Me.cboTipoTelPvc = New System.Windows.Forms.ComboBox()
        Me.cboTipoTelLegno = New System.Windows.Forms.ComboBox()
        Me.cboTipoTelMet = New System.Windows.Forms.ComboBox()
        Me.grpTrasp = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkEmiss = New System.Windows.Forms.CheckBox()
        Me.pnlSpess = New System.Windows.Forms.Panel()
        Me.cboSpessF = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtUg = New System.Windows.Forms.TextBox()
        Me.grpGas = New System.Windows.Forms.GroupBox()
        Me.cboGas = New System.Windows.Forms.ComboBox()
        Me.grpEmiss = New System.Windows.Forms.GroupBox()
        Me.cboEmiss = New System.Windows.Forms.ComboBox()
        Me.grpGiunto = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtLg = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtPsi = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2.SuspendLayout()
        Me.GrpDato.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.grp11300.SuspendLayout()
        Me.grpBesterna.SuspendLayout()
        Me.grpDatoCert.SuspendLayout()
        CType(Me.grdFin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDatoSempl.SuspendLayout()
        Me.grpTel.SuspendLayout()
        Me.grpTrasp.SuspendLayout()
        Me.pnlSpess.SuspendLayout()
        Me.grpGas.SuspendLayout()
        Me.grpEmiss.SuspendLayout()
        Me.grpGiunto.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.lblUcorr)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.lblUshut)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.txtDeltaR)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.cboPerm)
        Me.GroupBox2.Controls.Add(Me.cboChius)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(691, 87)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(450, 139)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Chiusure oscuranti"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(302, 110)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(21, 12)
        Me.Label26.TabIndex = 117
        Me.Label26.Text = "corr"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(292, 105)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(15, 13)
        Me.Label27.TabIndex = 116
        Me.Label27.Text = "U"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(90, 110)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(23, 12)
        Me.Label24.TabIndex = 115
        Me.Label24.Text = "shut"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(80, 105)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(15, 13)
        Me.Label25.TabIndex = 114
        Me.Label25.Text = "U"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(385, 105)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 13)
        Me.Label56.TabIndex = 11
        Me.Label56.Text = "W/m²K"
        '
        'lblUcorr
        '
        Me.lblUcorr.BackColor = System.Drawing.SystemColors.Control
        Me.lblUcorr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUcorr.Location = New System.Drawing.Point(329, 101)
        Me.lblUcorr.Name = "lblUcorr"
        Me.lblUcorr.Size = New System.Drawing.Size(50, 20)
        Me.lblUcorr.TabIndex = 4
        Me.lblUcorr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(175, 105)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(41, 13)
        Me.Label55.TabIndex = 8
        Me.Label55.Text = "W/m²K"
        '
        'lblUshut
        '
        Me.lblUshut.BackColor = System.Drawing.SystemColors.Control
        Me.lblUshut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUshut.Location = New System.Drawing.Point(119, 101)
        Me.lblUshut.Name = "lblUshut"
        Me.lblUshut.Size = New System.Drawing.Size(50, 20)
        Me.lblUshut.TabIndex = 3
        Me.lblUshut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(385, 63)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(41, 13)
        Me.Label53.TabIndex = 5
        Me.Label53.Text = "m²K/W"
        '
        'txtDeltaR
        '
        Me.txtDeltaR.Location = New System.Drawing.Point(327, 59)
        Me.txtDeltaR.Name = "txtDeltaR"
        Me.txtDeltaR.Size = New System.Drawing.Size(50, 20)
        Me.txtDeltaR.TabIndex = 2
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(299, 63)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(22, 13)
        Me.Label52.TabIndex = 3
        Me.Label52.Text = "ΔR"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(17, 63)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(96, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Permeabilità all'aria"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPerm
        '
        Me.cboPerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPerm.FormattingEnabled = True
        Me.cboPerm.Items.AddRange(New Object() {"Alta", "Media", "Bassa"})
        Me.cboPerm.Location = New System.Drawing.Point(119, 59)
        Me.cboPerm.Name = "cboPerm"
        Me.cboPerm.Size = New System.Drawing.Size(70, 21)
        Me.cboPerm.TabIndex = 1
        '
        'cboChius
        '
        Me.cboChius.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChius.FormattingEnabled = True
        Me.cboChius.Items.AddRange(New Object() {"Nessuna chiusura oscurante", "Chiusure avvolgibili in alluminio", "Chiusure avvolgibili in legno e plastica senza riempimento in schiuma", "Chiusure avvolgibili in plastica con riempimento in schiuma", "Chiusure in legno da 25 mm a 30 mm di spessore"})
        Me.cboChius.Location = New System.Drawing.Point(20, 18)
        Me.cboChius.Name = "cboChius"
        Me.cboChius.Size = New System.Drawing.Size(407, 21)
        Me.cboChius.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(1061, 28)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 44
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(975, 28)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 43
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GrpDato
        '
        Me.GrpDato.Controls.Add(Me.PictureBox1)
        Me.GrpDato.Controls.Add(Me.rbtDatoSempl)
        Me.GrpDato.Controls.Add(Me.rbtDatoCert)
        Me.GrpDato.Controls.Add(Me.rbtDatoCalc)
        Me.GrpDato.ForeColor = System.Drawing.Color.Black
        Me.GrpDato.Location = New System.Drawing.Point(12, 12)
        Me.GrpDato.Name = "GrpDato"
        Me.GrpDato.Size = New System.Drawing.Size(658, 65)
        Me.GrpDato.TabIndex = 0
        Me.GrpDato.TabStop = False
        Me.GrpDato.Text = "Valutazione della trasmittanza"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Leto.My.Resources.Resources.iconaApollo
        Me.PictureBox1.Location = New System.Drawing.Point(526, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        'rbtDatoSempl
        '
        Me.rbtDatoSempl.AutoSize = True
        Me.rbtDatoSempl.Location = New System.Drawing.Point(203, 28)
        Me.rbtDatoSempl.Name = "rbtDatoSempl"
        Me.rbtDatoSempl.Size = New System.Drawing.Size(138, 17)
        Me.rbtDatoSempl.TabIndex = 1
        Me.rbtDatoSempl.Tag = ""
        Me.rbtDatoSempl.Text = "Valutazione semplificata"
        Me.rbtDatoSempl.UseVisualStyleBackColor = True
        '
        'rbtDatoCert
        '
        Me.rbtDatoCert.AutoSize = True
        Me.rbtDatoCert.Location = New System.Drawing.Point(92, 28)
        Me.rbtDatoCert.Name = "rbtDatoCert"
        Me.rbtDatoCert.Size = New System.Drawing.Size(72, 17)
        Me.rbtDatoCert.TabIndex = 0
        Me.rbtDatoCert.Tag = ""
        Me.rbtDatoCert.Text = "Dato noto"
        Me.rbtDatoCert.UseVisualStyleBackColor = True
        '
        'rbtDatoCalc
        '
        Me.rbtDatoCalc.AutoSize = True
        Me.rbtDatoCalc.Location = New System.Drawing.Point(380, 21)
        Me.rbtDatoCalc.Name = "rbtDatoCalc"
        Me.rbtDatoCalc.Size = New System.Drawing.Size(140, 30)
        Me.rbtDatoCalc.TabIndex = 2
        Me.rbtDatoCalc.Tag = ""
        Me.rbtDatoCalc.Text = "Serramento precalcolato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(software APOLLO)"
        Me.rbtDatoCalc.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxtQ)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.CboQ)
        Me.GroupBox3.Location = New System.Drawing.Point(691, 405)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(284, 113)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Rivestimento del vetro"
        '
        'TxtQ
        '
        Me.TxtQ.Location = New System.Drawing.Point(191, 75)
        Me.TxtQ.Name = "TxtQ"
        Me.TxtQ.Size = New System.Drawing.Size(58, 20)
        Me.TxtQ.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(113, 79)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Coefficiente q"
        '
        'CboQ
        '
        Me.CboQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboQ.FormattingEnabled = True
        Me.CboQ.Items.AddRange(New Object() {"Assorbente elettrocromico", "Doppio argento", "Assorbente, vetro ""grigio"" o ""verde""", "Argento singolo (spesso o sottile)", "SnO_2, SnO_2 / SiO_2", "Vetro antiriflesso (SiO)", "Vetro trasparente", "a-Si / SiO_2", "Ossido di titanio", "Nitruro di titanio (TiN)", "Acciaio inossidabile (SS)", "TiN / SS"})
        Me.CboQ.Location = New System.Drawing.Point(35, 33)
        Me.CboQ.Name = "CboQ"
        Me.CboQ.Size = New System.Drawing.Size(214, 21)
        Me.CboQ.TabIndex = 0
        '
        'grp11300
        '
        Me.grp11300.Controls.Add(Me.Label3)
        Me.grp11300.Controls.Add(Me.Label4)
        Me.grp11300.Controls.Add(Me.lblGglSh)
        Me.grp11300.Controls.Add(Me.grpBesterna)
        Me.grp11300.Controls.Add(Me.txtRid)
        Me.grp11300.Controls.Add(Me.Label58)
        Me.grp11300.Controls.Add(Me.Label59)
        Me.grp11300.Controls.Add(Me.cboTrasm)
        Me.grp11300.Controls.Add(Me.cboTenda)
        Me.grp11300.ForeColor = System.Drawing.Color.Black
        Me.grp11300.Location = New System.Drawing.Point(691, 236)
        Me.grp11300.Name = "grp11300"
        Me.grp11300.Size = New System.Drawing.Size(450, 157)
        Me.grp11300.TabIndex = 3
        Me.grp11300.TabStop = False
        Me.grp11300.Text = "Schermature mobili"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(329, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 12)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "gl+sh"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(319, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "g"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGglSh
        '
        Me.lblGglSh.BackColor = System.Drawing.SystemColors.Control
        Me.lblGglSh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGglSh.Location = New System.Drawing.Point(362, 111)
        Me.lblGglSh.Name = "lblGglSh"
        Me.lblGglSh.Size = New System.Drawing.Size(50, 20)
        Me.lblGglSh.TabIndex = 118
        Me.lblGglSh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpBesterna
        '
        Me.grpBesterna.Controls.Add(Me.rbtTendaEst)
        Me.grpBesterna.Controls.Add(Me.rbtTendaInt)
        Me.grpBesterna.Location = New System.Drawing.Point(167, 63)
        Me.grpBesterna.Name = "grpBesterna"
        Me.grpBesterna.Size = New System.Drawing.Size(117, 68)
        Me.grpBesterna.TabIndex = 2
        Me.grpBesterna.TabStop = False
        Me.grpBesterna.Text = "Posizione"
        '
        'rbtTendaEst
        '
        Me.rbtTendaEst.AutoSize = True
        Me.rbtTendaEst.Location = New System.Drawing.Point(24, 40)
        Me.rbtTendaEst.Name = "rbtTendaEst"
        Me.rbtTendaEst.Size = New System.Drawing.Size(61, 17)
        Me.rbtTendaEst.TabIndex = 1
        Me.rbtTendaEst.Tag = ""
        Me.rbtTendaEst.Text = "Esterna"
        Me.rbtTendaEst.UseVisualStyleBackColor = True
        '
        'rbtTendaInt
        '
        Me.rbtTendaInt.AutoSize = True
        Me.rbtTendaInt.Location = New System.Drawing.Point(24, 17)
        Me.rbtTendaInt.Name = "rbtTendaInt"
        Me.rbtTendaInt.Size = New System.Drawing.Size(58, 17)
        Me.rbtTendaInt.TabIndex = 0
        Me.rbtTendaInt.Tag = ""
        Me.rbtTendaInt.Text = "Interna"
        Me.rbtTendaInt.UseVisualStyleBackColor = True
        '
        'txtRid
        '
        Me.txtRid.Location = New System.Drawing.Point(362, 79)
        Me.txtRid.Name = "txtRid"
        Me.txtRid.Size = New System.Drawing.Size(50, 20)
        Me.txtRid.TabIndex = 3
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(310, 63)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(96, 13)
        Me.Label58.TabIndex = 8
        Me.Label58.Text = "Fattore di riduzione"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(33, 63)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(68, 13)
        Me.Label59.TabIndex = 7
        Me.Label59.Text = "Trasmissione"
        '
        'cboTrasm
        '
        Me.cboTrasm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTrasm.FormattingEnabled = True
        Me.cboTrasm.Items.AddRange(New Object() {"Bassa", "Media", "Alta"})
        Me.cboTrasm.Location = New System.Drawing.Point(55, 79)
        Me.cboTrasm.Name = "cboTrasm"
        Me.cboTrasm.Size = New System.Drawing.Size(70, 21)
        Me.cboTrasm.TabIndex = 1
        '
        'cboTenda
        '
        Me.cboTenda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTenda.FormattingEnabled = True
        Me.cboTenda.Items.AddRange(New Object() {"Nessuna tenda", "Veneziane bianche", "Tende bianche", "Tessuti colorati", "Tessuti rivestiti di alluminio"})
        Me.cboTenda.Location = New System.Drawing.Point(19, 25)
        Me.cboTenda.Name = "cboTenda"
        Me.cboTenda.Size = New System.Drawing.Size(407, 21)
        Me.cboTenda.TabIndex = 0
        '
        'grpDatoCert
        '
        Me.grpDatoCert.Controls.Add(Me.Label1)
        Me.grpDatoCert.Controls.Add(Me.Label2)
        Me.grpDatoCert.Controls.Add(Me.cboNrVetri)
        Me.grpDatoCert.Controls.Add(Me.Label15)
        Me.grpDatoCert.Controls.Add(Me.Label16)
        Me.grpDatoCert.Controls.Add(Me.txtArea)
        Me.grpDatoCert.Controls.Add(Me.Label17)
        Me.grpDatoCert.Controls.Add(Me.txtFf)
        Me.grpDatoCert.Controls.Add(Me.Label18)
        Me.grpDatoCert.Controls.Add(Me.txtEps)
        Me.grpDatoCert.Controls.Add(Me.Label20)
        Me.grpDatoCert.Controls.Add(Me.Label19)
        Me.grpDatoCert.Controls.Add(Me.Label21)
        Me.grpDatoCert.Controls.Add(Me.txtDescr)
        Me.grpDatoCert.Controls.Add(Me.txtUw)
        Me.grpDatoCert.Controls.Add(Me.txtG)
        Me.grpDatoCert.Controls.Add(Me.Label22)
        Me.grpDatoCert.Location = New System.Drawing.Point(12, 87)
        Me.grpDatoCert.Name = "grpDatoCert"
        Me.grpDatoCert.Size = New System.Drawing.Size(658, 139)
        Me.grpDatoCert.TabIndex = 1
        Me.grpDatoCert.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(556, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 12)
        Me.Label1.TabIndex = 133
        Me.Label1.Text = "gl,n"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(546, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "g"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboNrVetri
        '
        Me.cboNrVetri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNrVetri.FormattingEnabled = True
        Me.cboNrVetri.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cboNrVetri.Location = New System.Drawing.Point(335, 58)
        Me.cboNrVetri.Name = "cboNrVetri"
        Me.cboNrVetri.Size = New System.Drawing.Size(50, 21)
        Me.cboNrVetri.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(251, 62)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 13)
        Me.Label15.TabIndex = 116
        Me.Label15.Text = "Numero di vetri"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(148, 62)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(18, 13)
        Me.Label16.TabIndex = 131
        Me.Label16.Text = "m²"
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(92, 58)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(50, 20)
        Me.txtArea.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(57, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 129
        Me.Label17.Text = "Area"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFf
        '
        Me.txtFf.Location = New System.Drawing.Point(584, 58)
        Me.txtFf.Name = "txtFf"
        Me.txtFf.Size = New System.Drawing.Size(50, 20)
        Me.txtFf.TabIndex = 3
        Me.txtFf.Text = "0,8"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(510, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 127
        Me.Label18.Text = "Fattore telaio"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEps
        '
        Me.txtEps.Location = New System.Drawing.Point(92, 100)
        Me.txtEps.Name = "txtEps"
        Me.txtEps.Size = New System.Drawing.Size(50, 20)
        Me.txtEps.TabIndex = 4
        Me.txtEps.Text = "0,837"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(391, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 13)
        Me.Label20.TabIndex = 122
        Me.Label20.Text = "W/m²K"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(33, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 13)
        Me.Label19.TabIndex = 125
        Me.Label19.Text = "Emissività"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(262, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 13)
        Me.Label21.TabIndex = 120
        Me.Label21.Text = "Trasmittanza"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(92, 18)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(542, 20)
        Me.txtDescr.TabIndex = 0
        '
        'txtUw
        '
        Me.txtUw.Location = New System.Drawing.Point(335, 100)
        Me.txtUw.Name = "txtUw"
        Me.txtUw.Size = New System.Drawing.Size(50, 20)
        Me.txtUw.TabIndex = 5
        '
        'txtG
        '
        Me.txtG.Location = New System.Drawing.Point(584, 100)
        Me.txtG.Name = "txtG"
        Me.txtG.Size = New System.Drawing.Size(50, 20)
        Me.txtG.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(24, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 13)
        Me.Label22.TabIndex = 119
        Me.Label22.Text = "Descrizione"
        '
        'grdFin
        '
        Me.grdFin.AllowUserToAddRows = False
        Me.grdFin.AllowUserToDeleteRows = False
        Me.grdFin.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdFin.CausesValidation = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdFin.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdFin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdFin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDescr, Me.colUw, Me.colAw, Me.colGgln})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdFin.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdFin.Location = New System.Drawing.Point(12, 242)
        Me.grdFin.Name = "grdFin"
        Me.grdFin.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdFin.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdFin.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdFin.Size = New System.Drawing.Size(658, 298)
        Me.grdFin.TabIndex = 2
        Me.grdFin.TabStop = False
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        '
        'colUw
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N3"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.colUw.DefaultCellStyle = DataGridViewCellStyle2
        Me.colUw.HeaderText = "Uw" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.colUw.Name = "colUw"
        Me.colUw.ReadOnly = True
        Me.colUw.Width = 65
        '
        'colAw
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        Me.colAw.DefaultCellStyle = DataGridViewCellStyle3
        Me.colAw.HeaderText = "Aw" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²]"
        Me.colAw.Name = "colAw"
        Me.colAw.ReadOnly = True
        Me.colAw.Width = 65
        '
        'colGgln
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N3"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.colGgln.DefaultCellStyle = DataGridViewCellStyle6
        Me.colGgln.HeaderText = "g_gl,n" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.colGgln.Name = "colGgln"
        Me.colGgln.ReadOnly = True
        Me.colGgln.Width = 65
        '
        'grpDatoSempl
        '
        Me.grpDatoSempl.Controls.Add(Me.grpTel)
        Me.grpDatoSempl.Controls.Add(Me.grpTrasp)
        Me.grpDatoSempl.Controls.Add(Me.grpGiunto)
        Me.grpDatoSempl.ForeColor = System.Drawing.Color.Black
        Me.grpDatoSempl.Location = New System.Drawing.Point(12, 236)
        Me.grpDatoSempl.Name = "grpDatoSempl"
        Me.grpDatoSempl.Size = New System.Drawing.Size(658, 304)
        Me.grpDatoSempl.TabIndex = 1
        Me.grpDatoSempl.TabStop = False
        '
        'grpTel
        '
        Me.grpTel.Controls.Add(Me.Label30)
        Me.grpTel.Controls.Add(Me.Label31)
        Me.grpTel.Controls.Add(Me.Label44)
        Me.grpTel.Controls.Add(Me.txtUf)
        Me.grpTel.Controls.Add(Me.cboTelaio)
        Me.grpTel.Controls.Add(Me.cboTipoTelPvc)
        Me.grpTel.Controls.Add(Me.cboTipoTelLegno)
        Me.grpTel.Controls.Add(Me.cboTipoTelMet)
        Me.grpTel.ForeColor = System.Drawing.Color.Black
        Me.grpTel.Location = New System.Drawing.Point(14, 115)
        Me.grpTel.Name = "grpTel"
        Me.grpTel.Size = New System.Drawing.Size(632, 88)
        Me.grpTel.TabIndex = 1
        Me.grpTel.TabStop = False
        Me.grpTel.Text = "Telaio"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(511, 34)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(8, 12)
        Me.Label30.TabIndex = 119
        Me.Label30.Text = "f"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(501, 29)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(15, 13)
        Me.Label31.TabIndex = 118
        Me.Label31.Text = "U"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(579, 29)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(41, 13)
        Me.Label44.TabIndex = 12
        Me.Label44.Text = "W/m²K"
        '
        'txtUf
        '
        Me.txtUf.Location = New System.Drawing.Point(527, 25)
        Me.txtUf.Name = "txtUf"
        Me.txtUf.Size = New System.Drawing.Size(50, 20)
        Me.txtUf.TabIndex = 2
        '
        'cboTelaio
        '
        Me.cboTelaio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTelaio.FormattingEnabled = True
        Me.cboTelaio.Items.AddRange(New Object() {"Poliuretano con anima di metallo e spessore di PUR ≥ 5 mm", "PVC - profilo vuoto", "Legno duro (rovere, mogano, iroko)", "Legno tenero (pino, abete, larice, douglas, hemlock)", "Metallo senza taglio termico", "Metallo con taglio termico"})
        Me.cboTelaio.Location = New System.Drawing.Point(15, 25)
        Me.cboTelaio.Name = "cboTelaio"
        Me.cboTelaio.Size = New System.Drawing.Size(337, 21)
        Me.cboTelaio.TabIndex = 0
        '
        'cboTipoTelPvc
        '
        Me.cboTipoTelPvc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoTelPvc.FormattingEnabled = True
        Me.cboTipoTelPvc.Items.AddRange(New Object() {"con due camere cave", "con tre camere cave", "con cinque camere cave", "con sei camere cave"})
        Me.cboTipoTelPvc.Location = New System.Drawing.Point(15, 54)
        Me.cboTipoTelPvc.Name = "cboTipoTelPvc"
        Me.cboTipoTelPvc.Size = New System.Drawing.Size(337, 21)
        Me.cboTipoTelPvc.TabIndex = 1
        Me.cboTipoTelPvc.Visible = False
        '
        'cboTipoTelLegno
        '
        Me.cboTipoTelLegno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoTelLegno.FormattingEnabled = True
        Me.cboTipoTelLegno.Items.AddRange(New Object() {"spessore 50 mm", "spessore 60 mm", "spessore 70 mm", "spessore 90 mm"})
        Me.cboTipoTelLegno.Location = New System.Drawing.Point(15, 54)
        Me.cboTipoTelLegno.Name = "cboTipoTelLegno"
        Me.cboTipoTelLegno.Size = New System.Drawing.Size(337, 21)
        Me.cboTipoTelLegno.TabIndex = 1
        Me.cboTipoTelLegno.Visible = False
        '
        'cboTipoTelMet
        '
        Me.cboTipoTelMet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoTelMet.FormattingEnabled = True
        Me.cboTipoTelMet.Items.AddRange(New Object() {"dimensione sezione: 45-55mm, lunghezza barrette taglio termico: 14-16mm", "dimensione sezione: 60-70mm, lunghezza barrette taglio termico: 22-28mm", "dimensione sezione: 70-75mm, lunghezza barrette taglio termico: 30-36mm", "dimensione sezione: 70-75mm, lunghezza barrette taglio termico: 36-42mm, riempimento della cavità tramita schiuma", "dimensione sezione: 90mm, lunghezza barrette taglio termico: 52-58mm, riempimento della cavità tramita schiuma"})
        Me.cboTipoTelMet.Location = New System.Drawing.Point(15, 54)
        Me.cboTipoTelMet.Name = "cboTipoTelMet"
        Me.cboTipoTelMet.Size = New System.Drawing.Size(562, 21)
        Me.cboTipoTelMet.TabIndex = 1
        Me.cboTipoTelMet.Visible = False
        '
        'grpTrasp
        '
        Me.grpTrasp.Controls.Add(Me.Label28)
        Me.grpTrasp.Controls.Add(Me.Label29)
        Me.grpTrasp.Controls.Add(Me.chkEmiss)
        Me.grpTrasp.Controls.Add(Me.pnlSpess)
        Me.grpTrasp.Controls.Add(Me.Label43)
        Me.grpTrasp.Controls.Add(Me.txtUg)
        Me.grpTrasp.Controls.Add(Me.grpGas)
        Me.grpTrasp.Controls.Add(Me.grpEmiss)
        Me.grpTrasp.ForeColor = System.Drawing.Color.Black
        Me.grpTrasp.Location = New System.Drawing.Point(14, 16)
        Me.grpTrasp.Name = "grpTrasp"
        Me.grpTrasp.Size = New System.Drawing.Size(632, 87)
        Me.grpTrasp.TabIndex = 0
        Me.grpTrasp.TabStop = False
        Me.grpTrasp.Text = "Vetro"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(511, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(10, 12)
        Me.Label28.TabIndex = 117
        Me.Label28.Text = "g"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(501, 45)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 13)
        Me.Label29.TabIndex = 116
        Me.Label29.Text = "U"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkEmiss
        '
        Me.chkEmiss.AutoSize = True
        Me.chkEmiss.Location = New System.Drawing.Point(350, 15)
        Me.chkEmiss.Name = "chkEmiss"
        Me.chkEmiss.Size = New System.Drawing.Size(125, 17)
        Me.chkEmiss.TabIndex = 2
        Me.chkEmiss.Text = "Vetro basso emissivo"
        Me.chkEmiss.UseVisualStyleBackColor = True
        '
        'pnlSpess
        '
        Me.pnlSpess.Controls.Add(Me.cboSpessF)
        Me.pnlSpess.Controls.Add(Me.Label36)
        Me.pnlSpess.Controls.Add(Me.Label41)
        Me.pnlSpess.Location = New System.Drawing.Point(10, 38)
        Me.pnlSpess.Name = "pnlSpess"
        Me.pnlSpess.Size = New System.Drawing.Size(174, 28)
        Me.pnlSpess.TabIndex = 0
        Me.pnlSpess.Visible = False
        '
        'cboSpessF
        '
        Me.cboSpessF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpessF.FormattingEnabled = True
        Me.cboSpessF.Location = New System.Drawing.Point(60, 3)
        Me.cboSpessF.Name = "cboSpessF"
        Me.cboSpessF.Size = New System.Drawing.Size(81, 21)
        Me.cboSpessF.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Spessore"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(147, 6)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(23, 13)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "mm"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(579, 45)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 13)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "W/m²K"
        '
        'txtUg
        '
        Me.txtUg.Location = New System.Drawing.Point(527, 41)
        Me.txtUg.Name = "txtUg"
        Me.txtUg.Size = New System.Drawing.Size(50, 20)
        Me.txtUg.TabIndex = 4
        '
        'grpGas
        '
        Me.grpGas.Controls.Add(Me.cboGas)
        Me.grpGas.ForeColor = System.Drawing.Color.Black
        Me.grpGas.Location = New System.Drawing.Point(193, 16)
        Me.grpGas.Name = "grpGas"
        Me.grpGas.Size = New System.Drawing.Size(137, 55)
        Me.grpGas.TabIndex = 1
        Me.grpGas.TabStop = False
        Me.grpGas.Text = "Gas nell'intercapedine"
        Me.grpGas.Visible = False
        '
        'cboGas
        '
        Me.cboGas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGas.FormattingEnabled = True
        Me.cboGas.Items.AddRange(New Object() {"Aria", "Argon", "Krypton", "SF6", "Xenon"})
        Me.cboGas.Location = New System.Drawing.Point(37, 25)
        Me.cboGas.Name = "cboGas"
        Me.cboGas.Size = New System.Drawing.Size(63, 21)
        Me.cboGas.TabIndex = 0
        '
        'grpEmiss
        '
        Me.grpEmiss.Controls.Add(Me.cboEmiss)
        Me.grpEmiss.Location = New System.Drawing.Point(344, 16)
        Me.grpEmiss.Name = "grpEmiss"
        Me.grpEmiss.Size = New System.Drawing.Size(137, 55)
        Me.grpEmiss.TabIndex = 2
        Me.grpEmiss.TabStop = False
        Me.grpEmiss.Visible = False
        '
        'cboEmiss
        '
        Me.cboEmiss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmiss.FormattingEnabled = True
        Me.cboEmiss.Items.AddRange(New Object() {"≤ 0,20", "≤ 0,15", "≤ 0,10", "≤ 0,05"})
        Me.cboEmiss.Location = New System.Drawing.Point(37, 25)
        Me.cboEmiss.Name = "cboEmiss"
        Me.cboEmiss.Size = New System.Drawing.Size(62, 21)
        Me.cboEmiss.TabIndex = 7
        '
        'grpGiunto
        '
        Me.grpGiunto.Controls.Add(Me.Label35)
        Me.grpGiunto.Controls.Add(Me.Label37)
        Me.grpGiunto.Controls.Add(Me.Label38)
        Me.grpGiunto.Controls.Add(Me.Label32)
        Me.grpGiunto.Controls.Add(Me.Label33)
        Me.grpGiunto.Controls.Add(Me.Label34)
        Me.grpGiunto.Controls.Add(Me.Label49)
        Me.grpGiunto.Controls.Add(Me.txtLg)
        Me.grpGiunto.Controls.Add(Me.Label47)
        Me.grpGiunto.Controls.Add(Me.txtPsi)
        Me.grpGiunto.ForeColor = System.Drawing.Color.Black
        Me.grpGiunto.Location = New System.Drawing.Point(14, 215)
        Me.grpGiunto.Name = "grpGiunto"
        Me.grpGiunto.Size = New System.Drawing.Size(632, 67)
        Me.grpGiunto.TabIndex = 2
        Me.grpGiunto.TabStop = False
        Me.grpGiunto.Text = "Giunzione vetro/telaio"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(511, 38)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(10, 12)
        Me.Label35.TabIndex = 118
        Me.Label35.Text = "g"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(501, 33)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(15, 13)
        Me.Label37.TabIndex = 117
        Me.Label37.Text = "Ψ"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(394, 33)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(101, 13)
        Me.Label38.TabIndex = 116
        Me.Label38.Text = "Trasmittanza lineare"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(210, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(10, 12)
        Me.Label32.TabIndex = 115
        Me.Label32.Text = "g"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(200, 33)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 13)
        Me.Label33.TabIndex = 114
        Me.Label33.Text = "L"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(135, 33)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 13)
        Me.Label34.TabIndex = 113
        Me.Label34.Text = "Lunghezza"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(282, 33)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(15, 13)
        Me.Label49.TabIndex = 18
        Me.Label49.Text = "m"
        '
        'txtLg
        '
        Me.txtLg.Location = New System.Drawing.Point(226, 29)
        Me.txtLg.Name = "txtLg"
        Me.txtLg.Size = New System.Drawing.Size(50, 20)
        Me.txtLg.TabIndex = 0
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(579, 33)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(38, 13)
        Me.Label47.TabIndex = 15
        Me.Label47.Text = "W/mK"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPsi
        '
        Me.txtPsi.Location = New System.Drawing.Point(527, 29)
        Me.txtPsi.Name = "txtPsi"
        Me.txtPsi.Size = New System.Drawing.Size(50, 20)
        Me.txtPsi.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(12, 242)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(658, 298)
        Me.Panel1.TabIndex = 0
        '
        'FrmArchFin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1157, 558)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp11300)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GrpDato)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grdFin)
        Me.Controls.Add(Me.grpDatoCert)
        Me.Controls.Add(Me.grpDatoSempl)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmArchFin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elemento trasparente"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GrpDato.ResumeLayout(False)
        Me.GrpDato.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grp11300.ResumeLayout(False)
        Me.grp11300.PerformLayout()
        Me.grpBesterna.ResumeLayout(False)
        Me.grpBesterna.PerformLayout()
        Me.grpDatoCert.ResumeLayout(False)
        Me.grpDatoCert.PerformLayout()
        CType(Me.grdFin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDatoSempl.ResumeLayout(False)
        Me.grpTel.ResumeLayout(False)
        Me.grpTel.PerformLayout()
        Me.grpTrasp.ResumeLayout(False)
        Me.grpTrasp.PerformLayout()
        Me.pnlSpess.ResumeLayout(False)
        Me.pnlSpess.PerformLayout()
        Me.grpGas.ResumeLayout(False)
        Me.grpEmiss.ResumeLayout(False)
        Me.grpGiunto.ResumeLayout(False)
        Me.grpGiunto.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents lblUcorr As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents lblUshut As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtDeltaR As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cboPerm As System.Windows.Forms.ComboBox
    Friend WithEvents cboChius As System.Windows.Forms.ComboBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GrpDato As System.Windows.Forms.GroupBox
    Friend WithEvents rbtDatoSempl As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDatoCert As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDatoCalc As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtQ As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CboQ As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents grp11300 As System.Windows.Forms.GroupBox
    Friend WithEvents grpBesterna As System.Windows.Forms.GroupBox
    Friend WithEvents rbtTendaEst As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTendaInt As System.Windows.Forms.RadioButton
    Friend WithEvents txtRid As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents cboTrasm As System.Windows.Forms.ComboBox
    Friend WithEvents cboTenda As System.Windows.Forms.ComboBox
    Friend WithEvents grpDatoCert As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboNrVetri As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtFf As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtEps As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents txtG As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtUw As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents grdFin As System.Windows.Forms.DataGridView
    Friend WithEvents grpDatoSempl As System.Windows.Forms.GroupBox
    Friend WithEvents grpTel As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtUf As System.Windows.Forms.TextBox
    Friend WithEvents cboTelaio As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipoTelLegno As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipoTelMet As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipoTelPvc As System.Windows.Forms.ComboBox
    Friend WithEvents grpTrasp As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents chkEmiss As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSpess As System.Windows.Forms.Panel
    Friend WithEvents cboSpessF As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtUg As System.Windows.Forms.TextBox
    Friend WithEvents grpGas As System.Windows.Forms.GroupBox
    Friend WithEvents cboGas As System.Windows.Forms.ComboBox
    Friend WithEvents grpEmiss As System.Windows.Forms.GroupBox
    Friend WithEvents cboEmiss As System.Windows.Forms.ComboBox
    Friend WithEvents grpGiunto As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtLg As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtPsi As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblGglSh As System.Windows.Forms.Label
    Friend WithEvents colDescr As DataGridViewTextBoxColumn
    Friend WithEvents colUw As DataGridViewTextBoxColumn
    Friend WithEvents colAw As DataGridViewTextBoxColumn
    Friend WithEvents colGgln As DataGridViewTextBoxColumn
End Class
