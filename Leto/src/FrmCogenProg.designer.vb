<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCogenProg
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
    'Non modificarla finestra del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCogenProg))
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
        Me.grpAcc = New System.Windows.Forms.GroupBox()
        Me.lblAccum = New System.Windows.Forms.Label()
        Me.txtCatasto = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdThetR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCalc2.SuspendLayout()
        Me.grpAcc.SuspendLayout()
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
        'chkBaccInerz
        '
        Me.chkBaccInerz.AutoSize = True
        Me.chkBaccInerz.Location = New System.Drawing.Point(850, 159)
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
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(970, 14)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 104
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
        Me.grpCalc2.Location = New System.Drawing.Point(26, 159)
        Me.grpCalc2.Name = "grpCalc2"
        Me.grpCalc2.Size = New System.Drawing.Size(811, 77)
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
        Me.grpAcc.Location = New System.Drawing.Point(843, 160)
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
        'FrmCogenProg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1064, 613)
        Me.ControlBox = False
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
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmCogenProg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cogenerazione"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grdThetR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCalc2.ResumeLayout(False)
        Me.grpCalc2.PerformLayout()
        Me.grpAcc.ResumeLayout(False)
        Me.grpAcc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtTipoCalc2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTipoCalc1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPhiElNom As System.Windows.Forms.TextBox
    Friend WithEvents lblPhiEl As System.Windows.Forms.Label
    Friend WithEvents txtEtaTer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEtaEl As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPhiPnom As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPhiTerNom As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVol As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkBaccInerz As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents grdThetR As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTmax As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnAnn As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblEta As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents cboCombust As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtWaux As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents grpCalc2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents txtFCmin As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents grpAcc As System.Windows.Forms.GroupBox
    Friend WithEvents txtNrUnit As System.Windows.Forms.TextBox
    Friend WithEvents lblAccum As System.Windows.Forms.Label
    Friend WithEvents txtCatasto As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtAnno As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
End Class
