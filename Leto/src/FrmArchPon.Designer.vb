<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArchPon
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmArchPon))
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtPsiP = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtDescrPon = New System.Windows.Forms.TextBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.GrpDato = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.rbtDatoCert = New System.Windows.Forms.RadioButton()
        Me.rbtDatoCalc = New System.Windows.Forms.RadioButton()
        Me.grpDatoCalc = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grpPsi = New System.Windows.Forms.GroupBox()
        Me.rbtPsiE = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rbtPsiI = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPsi = New System.Windows.Forms.Label()
        Me.pnlFattRip = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFattRip = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkRipart = New System.Windows.Forms.CheckBox()
        Me.cboCat = New System.Windows.Forms.ComboBox()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdPon = New System.Windows.Forms.DataGridView()
        Me.colCat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPsiI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPsiE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpDatoNoto = New System.Windows.Forms.GroupBox()
        Me.LblPsiRif = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboCatDN = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GrpDato.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDatoCalc.SuspendLayout()
        Me.grpPsi.SuspendLayout()
        Me.pnlFattRip.SuspendLayout()
        CType(Me.grdPon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDatoNoto.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(45, 91)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(62, 13)
        Me.Label70.TabIndex = 24
        Me.Label70.Text = "Descrizione"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(336, 153)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(38, 13)
        Me.Label61.TabIndex = 3
        Me.Label61.Text = "W/mK"
        '
        'txtPsiP
        '
        Me.txtPsiP.Location = New System.Drawing.Point(280, 149)
        Me.txtPsiP.Name = "txtPsiP"
        Me.txtPsiP.Size = New System.Drawing.Size(50, 20)
        Me.txtPsiP.TabIndex = 2
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(173, 153)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(101, 13)
        Me.Label60.TabIndex = 1
        Me.Label60.Text = "Trasmittanza lineare"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescrPon
        '
        Me.txtDescrPon.Location = New System.Drawing.Point(113, 87)
        Me.txtDescrPon.Name = "txtDescrPon"
        Me.txtDescrPon.Size = New System.Drawing.Size(392, 20)
        Me.txtDescrPon.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(542, 28)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 46
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(456, 28)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 45
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GrpDato
        '
        Me.GrpDato.Controls.Add(Me.PictureBox1)
        Me.GrpDato.Controls.Add(Me.rbtDatoCert)
        Me.GrpDato.Controls.Add(Me.rbtDatoCalc)
        Me.GrpDato.ForeColor = System.Drawing.Color.Black
        Me.GrpDato.Location = New System.Drawing.Point(12, 12)
        Me.GrpDato.Name = "GrpDato"
        Me.GrpDato.Size = New System.Drawing.Size(389, 65)
        Me.GrpDato.TabIndex = 47
        Me.GrpDato.TabStop = False
        Me.GrpDato.Text = "Valutazione della trasmittanza lineare"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Leto.My.Resources.Resources.iconaIris
        Me.PictureBox1.Location = New System.Drawing.Point(304, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'rbtDatoCert
        '
        Me.rbtDatoCert.AutoSize = True
        Me.rbtDatoCert.Location = New System.Drawing.Point(44, 28)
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
        Me.rbtDatoCalc.Location = New System.Drawing.Point(147, 21)
        Me.rbtDatoCalc.Name = "rbtDatoCalc"
        Me.rbtDatoCalc.Size = New System.Drawing.Size(151, 30)
        Me.rbtDatoCalc.TabIndex = 2
        Me.rbtDatoCalc.Tag = ""
        Me.rbtDatoCalc.Text = "Ponte termico precalcolato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(software IRIS)"
        Me.rbtDatoCalc.UseVisualStyleBackColor = True
        '
        'grpDatoCalc
        '
        Me.grpDatoCalc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpDatoCalc.Controls.Add(Me.Label7)
        Me.grpDatoCalc.Controls.Add(Me.grpPsi)
        Me.grpDatoCalc.Controls.Add(Me.pnlFattRip)
        Me.grpDatoCalc.Controls.Add(Me.chkRipart)
        Me.grpDatoCalc.Controls.Add(Me.cboCat)
        Me.grpDatoCalc.Controls.Add(Me.txtFiltro)
        Me.grpDatoCalc.Controls.Add(Me.Label1)
        Me.grpDatoCalc.Controls.Add(Me.grdPon)
        Me.grpDatoCalc.Location = New System.Drawing.Point(12, 87)
        Me.grpDatoCalc.Name = "grpDatoCalc"
        Me.grpDatoCalc.Size = New System.Drawing.Size(610, 451)
        Me.grpDatoCalc.TabIndex = 48
        Me.grpDatoCalc.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Tipo"
        '
        'grpPsi
        '
        Me.grpPsi.Controls.Add(Me.rbtPsiE)
        Me.grpPsi.Controls.Add(Me.Label6)
        Me.grpPsi.Controls.Add(Me.rbtPsiI)
        Me.grpPsi.Controls.Add(Me.Label2)
        Me.grpPsi.Controls.Add(Me.lblPsi)
        Me.grpPsi.ForeColor = System.Drawing.Color.Black
        Me.grpPsi.Location = New System.Drawing.Point(11, 316)
        Me.grpPsi.Name = "grpPsi"
        Me.grpPsi.Size = New System.Drawing.Size(593, 65)
        Me.grpPsi.TabIndex = 48
        Me.grpPsi.TabStop = False
        Me.grpPsi.Text = "Trasmittanza lineare"
        '
        'rbtPsiE
        '
        Me.rbtPsiE.AutoSize = True
        Me.rbtPsiE.Checked = True
        Me.rbtPsiE.Location = New System.Drawing.Point(33, 29)
        Me.rbtPsiE.Name = "rbtPsiE"
        Me.rbtPsiE.Size = New System.Drawing.Size(174, 17)
        Me.rbtPsiE.TabIndex = 0
        Me.rbtPsiE.TabStop = True
        Me.rbtPsiE.Tag = ""
        Me.rbtPsiE.Text = "Usa coefficiente lineare esterno"
        Me.rbtPsiE.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(437, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Ψ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbtPsiI
        '
        Me.rbtPsiI.AutoSize = True
        Me.rbtPsiI.Location = New System.Drawing.Point(226, 29)
        Me.rbtPsiI.Name = "rbtPsiI"
        Me.rbtPsiI.Size = New System.Drawing.Size(171, 17)
        Me.rbtPsiI.TabIndex = 1
        Me.rbtPsiI.Tag = ""
        Me.rbtPsiI.Text = "Usa coefficiente lineare interno"
        Me.rbtPsiI.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(514, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "W/mK"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPsi
        '
        Me.lblPsi.BackColor = System.Drawing.SystemColors.Control
        Me.lblPsi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPsi.Location = New System.Drawing.Point(458, 27)
        Me.lblPsi.Name = "lblPsi"
        Me.lblPsi.Size = New System.Drawing.Size(50, 20)
        Me.lblPsi.TabIndex = 21
        Me.lblPsi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFattRip
        '
        Me.pnlFattRip.Controls.Add(Me.Label4)
        Me.pnlFattRip.Controls.Add(Me.txtFattRip)
        Me.pnlFattRip.Controls.Add(Me.Label5)
        Me.pnlFattRip.Location = New System.Drawing.Point(315, 401)
        Me.pnlFattRip.Name = "pnlFattRip"
        Me.pnlFattRip.Size = New System.Drawing.Size(268, 44)
        Me.pnlFattRip.TabIndex = 26
        Me.pnlFattRip.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(210, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFattRip
        '
        Me.txtFattRip.Location = New System.Drawing.Point(154, 9)
        Me.txtFattRip.Name = "txtFattRip"
        Me.txtFattRip.Size = New System.Drawing.Size(50, 20)
        Me.txtFattRip.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Percentuale da attribuire"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRipart
        '
        Me.chkRipart.AutoSize = True
        Me.chkRipart.Location = New System.Drawing.Point(44, 412)
        Me.chkRipart.Name = "chkRipart"
        Me.chkRipart.Size = New System.Drawing.Size(128, 17)
        Me.chkRipart.TabIndex = 22
        Me.chkRipart.Text = "Ponte termico ripartito"
        Me.chkRipart.UseVisualStyleBackColor = True
        '
        'cboCat
        '
        Me.cboCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCat.FormattingEnabled = True
        Me.cboCat.Location = New System.Drawing.Point(11, 31)
        Me.cboCat.Name = "cboCat"
        Me.cboCat.Size = New System.Drawing.Size(215, 21)
        Me.cboCat.TabIndex = 15
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(246, 31)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(358, 20)
        Me.txtFiltro.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(243, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Cerca"
        '
        'grdPon
        '
        Me.grdPon.AllowUserToAddRows = False
        Me.grdPon.AllowUserToDeleteRows = False
        Me.grdPon.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdPon.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdPon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdPon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCat, Me.colDescr, Me.colPsiI, Me.colPsiE})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdPon.DefaultCellStyle = DataGridViewCellStyle7
        Me.grdPon.Location = New System.Drawing.Point(11, 70)
        Me.grdPon.Name = "grdPon"
        Me.grdPon.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPon.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdPon.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdPon.Size = New System.Drawing.Size(593, 240)
        Me.grdPon.TabIndex = 12
        '
        'colCat
        '
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCat.DefaultCellStyle = DataGridViewCellStyle9
        Me.colCat.HeaderText = "Tipo"
        Me.colCat.Name = "colCat"
        Me.colCat.ReadOnly = True
        Me.colCat.Width = 80
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDescr.DefaultCellStyle = DataGridViewCellStyle10
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        '
        'colPsiI
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N3"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.colPsiI.DefaultCellStyle = DataGridViewCellStyle11
        Me.colPsiI.HeaderText = "Ψi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.colPsiI.Name = "colPsiI"
        Me.colPsiI.ReadOnly = True
        Me.colPsiI.Width = 65
        '
        'colPsiE
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N3"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.colPsiE.DefaultCellStyle = DataGridViewCellStyle12
        Me.colPsiE.HeaderText = "Ψe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.colPsiE.Name = "colPsiE"
        Me.colPsiE.ReadOnly = True
        Me.colPsiE.Width = 65
        '
        'grpDatoNoto
        '
        Me.grpDatoNoto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpDatoNoto.Controls.Add(Me.LblPsiRif)
        Me.grpDatoNoto.Controls.Add(Me.Label8)
        Me.grpDatoNoto.Controls.Add(Me.Label9)
        Me.grpDatoNoto.Controls.Add(Me.Label3)
        Me.grpDatoNoto.Controls.Add(Me.CboCatDN)
        Me.grpDatoNoto.Controls.Add(Me.txtDescrPon)
        Me.grpDatoNoto.Controls.Add(Me.Label70)
        Me.grpDatoNoto.Controls.Add(Me.Label61)
        Me.grpDatoNoto.Controls.Add(Me.txtPsiP)
        Me.grpDatoNoto.Controls.Add(Me.Label60)
        Me.grpDatoNoto.Location = New System.Drawing.Point(12, 87)
        Me.grpDatoNoto.Name = "grpDatoNoto"
        Me.grpDatoNoto.Size = New System.Drawing.Size(610, 451)
        Me.grpDatoNoto.TabIndex = 49
        Me.grpDatoNoto.TabStop = False
        '
        'LblPsiRif
        '
        Me.LblPsiRif.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPsiRif.Location = New System.Drawing.Point(280, 198)
        Me.LblPsiRif.Name = "LblPsiRif"
        Me.LblPsiRif.Size = New System.Drawing.Size(50, 20)
        Me.LblPsiRif.TabIndex = 31
        Me.LblPsiRif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(336, 202)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "W/mK"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(145, 194)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 26)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Trasmittanza lineare" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "edificio di riferimento 2026"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(79, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Tipo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CboCatDN
        '
        Me.CboCatDN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCatDN.FormattingEnabled = True
        Me.CboCatDN.Location = New System.Drawing.Point(113, 38)
        Me.CboCatDN.Name = "CboCatDN"
        Me.CboCatDN.Size = New System.Drawing.Size(215, 21)
        Me.CboCatDN.TabIndex = 26
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(12, 87)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(610, 451)
        Me.Panel1.TabIndex = 50
        '
        'FrmArchPon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(634, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.GrpDato)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpDatoCalc)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpDatoNoto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmArchPon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ponte termico"
        Me.GrpDato.ResumeLayout(False)
        Me.GrpDato.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDatoCalc.ResumeLayout(False)
        Me.grpDatoCalc.PerformLayout()
        Me.grpPsi.ResumeLayout(False)
        Me.grpPsi.PerformLayout()
        Me.pnlFattRip.ResumeLayout(False)
        Me.pnlFattRip.PerformLayout()
        CType(Me.grdPon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDatoNoto.ResumeLayout(False)
        Me.grpDatoNoto.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtPsiP As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtDescrPon As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GrpDato As System.Windows.Forms.GroupBox
    Friend WithEvents rbtDatoCert As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDatoCalc As System.Windows.Forms.RadioButton
    Friend WithEvents grpDatoCalc As System.Windows.Forms.GroupBox
    Friend WithEvents cboCat As System.Windows.Forms.ComboBox
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdPon As System.Windows.Forms.DataGridView
    Friend WithEvents grpDatoNoto As System.Windows.Forms.GroupBox
    Friend WithEvents rbtPsiE As System.Windows.Forms.RadioButton
    Friend WithEvents rbtPsiI As System.Windows.Forms.RadioButton
    Friend WithEvents lblPsi As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFattRip As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkRipart As System.Windows.Forms.CheckBox
    Friend WithEvents pnlFattRip As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpPsi As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboCatDN As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblPsiRif As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents colCat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPsiI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPsiE As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
