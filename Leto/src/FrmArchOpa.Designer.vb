<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArchOpa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmArchOpa))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GrpDato = New System.Windows.Forms.GroupBox()
        Me.btnStrat = New System.Windows.Forms.Button()
        Me.rbtDatoMis = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.rbtDatoTr = New System.Windows.Forms.RadioButton()
        Me.rbtDatoCalc = New System.Windows.Forms.RadioButton()
        Me.grpSupEst = New System.Windows.Forms.GroupBox()
        Me.txtEps = New System.Windows.Forms.TextBox()
        Me.grpColore = New System.Windows.Forms.GroupBox()
        Me.rbtColMedio = New System.Windows.Forms.RadioButton()
        Me.rbtColChiaro = New System.Windows.Forms.RadioButton()
        Me.rbtColScuro = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAlpha = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkSupEst = New System.Windows.Forms.CheckBox()
        Me.grpDatoCalc = New System.Windows.Forms.GroupBox()
        Me.grdMat = New System.Windows.Forms.DataGridView()
        Me.grdPareti = New System.Windows.Forms.DataGridView()
        Me.picGraf = New System.Windows.Forms.PictureBox()
        Me.cboOrient = New System.Windows.Forms.ComboBox()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.grpDatoMis = New System.Windows.Forms.GroupBox()
        Me.pnlYie = New System.Windows.Forms.Panel()
        Me.txtYie = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.pnlChi = New System.Windows.Forms.Panel()
        Me.TxtChiInt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grpOrient = New System.Windows.Forms.GroupBox()
        Me.chkChius = New System.Windows.Forms.CheckBox()
        Me.rbtOrientPav = New System.Windows.Forms.RadioButton()
        Me.rbtOrientOrizz = New System.Windows.Forms.RadioButton()
        Me.rbtOrientVert = New System.Windows.Forms.RadioButton()
        Me.txtSpess = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtU = New System.Windows.Forms.TextBox()
        Me.txtDescrOpa = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlIncl = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtIncl = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.colDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSpess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMassaSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpDato.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSupEst.SuspendLayout()
        Me.grpColore.SuspendLayout()
        Me.grpDatoCalc.SuspendLayout()
        CType(Me.grdMat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPareti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGraf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDatoMis.SuspendLayout()
        Me.pnlYie.SuspendLayout()
        Me.pnlChi.SuspendLayout()
        Me.grpOrient.SuspendLayout()
        Me.pnlIncl.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpDato
        '
        Me.GrpDato.Controls.Add(Me.btnStrat)
        Me.GrpDato.Controls.Add(Me.rbtDatoMis)
        Me.GrpDato.Controls.Add(Me.PictureBox1)
        Me.GrpDato.Controls.Add(Me.rbtDatoTr)
        Me.GrpDato.Controls.Add(Me.rbtDatoCalc)
        Me.GrpDato.ForeColor = System.Drawing.Color.Black
        Me.GrpDato.Location = New System.Drawing.Point(12, 12)
        Me.GrpDato.Name = "GrpDato"
        Me.GrpDato.Size = New System.Drawing.Size(738, 63)
        Me.GrpDato.TabIndex = 18
        Me.GrpDato.TabStop = False
        Me.GrpDato.Text = "Provenienza del dato"
        '
        'btnStrat
        '
        Me.btnStrat.Location = New System.Drawing.Point(648, 16)
        Me.btnStrat.Name = "btnStrat"
        Me.btnStrat.Size = New System.Drawing.Size(80, 40)
        Me.btnStrat.TabIndex = 109
        Me.btnStrat.Text = "Stratigrafia"
        Me.btnStrat.UseVisualStyleBackColor = True
        '
        'rbtDatoMis
        '
        Me.rbtDatoMis.AutoSize = True
        Me.rbtDatoMis.Location = New System.Drawing.Point(39, 28)
        Me.rbtDatoMis.Name = "rbtDatoMis"
        Me.rbtDatoMis.Size = New System.Drawing.Size(72, 17)
        Me.rbtDatoMis.TabIndex = 0
        Me.rbtDatoMis.Tag = ""
        Me.rbtDatoMis.Text = "Dato noto"
        Me.rbtDatoMis.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.iconaPan
        Me.PictureBox1.Location = New System.Drawing.Point(416, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'rbtDatoTr
        '
        Me.rbtDatoTr.AutoSize = True
        Me.rbtDatoTr.Location = New System.Drawing.Point(159, 28)
        Me.rbtDatoTr.Name = "rbtDatoTr"
        Me.rbtDatoTr.Size = New System.Drawing.Size(95, 17)
        Me.rbtDatoTr.TabIndex = 1
        Me.rbtDatoTr.Text = "UNI TR 11552"
        Me.rbtDatoTr.UseVisualStyleBackColor = True
        '
        'rbtDatoCalc
        '
        Me.rbtDatoCalc.AutoSize = True
        Me.rbtDatoCalc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtDatoCalc.Location = New System.Drawing.Point(302, 21)
        Me.rbtDatoCalc.Name = "rbtDatoCalc"
        Me.rbtDatoCalc.Size = New System.Drawing.Size(108, 30)
        Me.rbtDatoCalc.TabIndex = 2
        Me.rbtDatoCalc.Text = "Stratigrafia utente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(software PAN)"
        Me.rbtDatoCalc.UseVisualStyleBackColor = True
        '
        'grpSupEst
        '
        Me.grpSupEst.Controls.Add(Me.txtEps)
        Me.grpSupEst.Controls.Add(Me.grpColore)
        Me.grpSupEst.Controls.Add(Me.Label19)
        Me.grpSupEst.Controls.Add(Me.Label20)
        Me.grpSupEst.Controls.Add(Me.txtAlpha)
        Me.grpSupEst.Controls.Add(Me.Label17)
        Me.grpSupEst.Controls.Add(Me.Label18)
        Me.grpSupEst.ForeColor = System.Drawing.Color.Black
        Me.grpSupEst.Location = New System.Drawing.Point(767, 85)
        Me.grpSupEst.Name = "grpSupEst"
        Me.grpSupEst.Size = New System.Drawing.Size(252, 161)
        Me.grpSupEst.TabIndex = 24
        Me.grpSupEst.TabStop = False
        Me.grpSupEst.Visible = False
        '
        'txtEps
        '
        Me.txtEps.Location = New System.Drawing.Point(178, 128)
        Me.txtEps.Name = "txtEps"
        Me.txtEps.Size = New System.Drawing.Size(50, 20)
        Me.txtEps.TabIndex = 8
        '
        'grpColore
        '
        Me.grpColore.Controls.Add(Me.rbtColMedio)
        Me.grpColore.Controls.Add(Me.rbtColChiaro)
        Me.grpColore.Controls.Add(Me.rbtColScuro)
        Me.grpColore.ForeColor = System.Drawing.Color.Black
        Me.grpColore.Location = New System.Drawing.Point(18, 21)
        Me.grpColore.Name = "grpColore"
        Me.grpColore.Size = New System.Drawing.Size(210, 51)
        Me.grpColore.TabIndex = 0
        Me.grpColore.TabStop = False
        Me.grpColore.Text = "Colore"
        '
        'rbtColMedio
        '
        Me.rbtColMedio.AutoSize = True
        Me.rbtColMedio.Location = New System.Drawing.Point(80, 23)
        Me.rbtColMedio.Name = "rbtColMedio"
        Me.rbtColMedio.Size = New System.Drawing.Size(53, 17)
        Me.rbtColMedio.TabIndex = 2
        Me.rbtColMedio.Tag = ""
        Me.rbtColMedio.Text = "medio"
        Me.rbtColMedio.UseVisualStyleBackColor = True
        '
        'rbtColChiaro
        '
        Me.rbtColChiaro.AutoSize = True
        Me.rbtColChiaro.Location = New System.Drawing.Point(12, 23)
        Me.rbtColChiaro.Name = "rbtColChiaro"
        Me.rbtColChiaro.Size = New System.Drawing.Size(54, 17)
        Me.rbtColChiaro.TabIndex = 1
        Me.rbtColChiaro.Tag = ""
        Me.rbtColChiaro.Text = "chiaro"
        Me.rbtColChiaro.UseVisualStyleBackColor = True
        '
        'rbtColScuro
        '
        Me.rbtColScuro.AutoSize = True
        Me.rbtColScuro.Location = New System.Drawing.Point(147, 23)
        Me.rbtColScuro.Name = "rbtColScuro"
        Me.rbtColScuro.Size = New System.Drawing.Size(51, 17)
        Me.rbtColScuro.TabIndex = 3
        Me.rbtColScuro.Tag = ""
        Me.rbtColScuro.Text = "scuro"
        Me.rbtColScuro.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(15, 122)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(136, 32)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Emissività relativa alla radiazione termica"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label20.Location = New System.Drawing.Point(157, 131)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 15)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "e"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAlpha
        '
        Me.txtAlpha.Location = New System.Drawing.Point(178, 92)
        Me.txtAlpha.Name = "txtAlpha"
        Me.txtAlpha.Size = New System.Drawing.Size(50, 20)
        Me.txtAlpha.TabIndex = 5
        Me.txtAlpha.Text = "0.0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label17.Location = New System.Drawing.Point(157, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 15)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "a"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(41, 86)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(110, 32)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Fattore di assorbimento solare"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSupEst
        '
        Me.chkSupEst.AutoSize = True
        Me.chkSupEst.Location = New System.Drawing.Point(777, 85)
        Me.chkSupEst.Name = "chkSupEst"
        Me.chkSupEst.Size = New System.Drawing.Size(111, 17)
        Me.chkSupEst.TabIndex = 32
        Me.chkSupEst.Text = "Superficie esterna"
        Me.chkSupEst.UseVisualStyleBackColor = True
        '
        'grpDatoCalc
        '
        Me.grpDatoCalc.Controls.Add(Me.grdMat)
        Me.grpDatoCalc.Controls.Add(Me.grdPareti)
        Me.grpDatoCalc.Controls.Add(Me.picGraf)
        Me.grpDatoCalc.Controls.Add(Me.cboOrient)
        Me.grpDatoCalc.Controls.Add(Me.txtFiltro)
        Me.grpDatoCalc.Controls.Add(Me.Label21)
        Me.grpDatoCalc.Location = New System.Drawing.Point(12, 85)
        Me.grpDatoCalc.Name = "grpDatoCalc"
        Me.grpDatoCalc.Size = New System.Drawing.Size(738, 550)
        Me.grpDatoCalc.TabIndex = 28
        Me.grpDatoCalc.TabStop = False
        '
        'grdMat
        '
        Me.grdMat.AllowUserToAddRows = False
        Me.grdMat.AllowUserToDeleteRows = False
        Me.grdMat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMat.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdMat.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdMat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMat.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdMat.Location = New System.Drawing.Point(213, 339)
        Me.grdMat.Name = "grdMat"
        Me.grdMat.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMat.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdMat.RowHeadersWidth = 60
        Me.grdMat.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdMat.Size = New System.Drawing.Size(515, 203)
        Me.grdMat.TabIndex = 107
        '
        'grdPareti
        '
        Me.grdPareti.AllowUserToAddRows = False
        Me.grdPareti.AllowUserToDeleteRows = False
        Me.grdPareti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPareti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdPareti.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdPareti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdPareti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPareti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDescr, Me.colSpess, Me.colMassaSup, Me.colU})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPareti.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdPareti.Location = New System.Drawing.Point(8, 44)
        Me.grdPareti.Name = "grdPareti"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPareti.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdPareti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdPareti.Size = New System.Drawing.Size(720, 289)
        Me.grdPareti.TabIndex = 106
        '
        'picGraf
        '
        Me.picGraf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraf.Location = New System.Drawing.Point(8, 339)
        Me.picGraf.Name = "picGraf"
        Me.picGraf.Size = New System.Drawing.Size(199, 203)
        Me.picGraf.TabIndex = 105
        Me.picGraf.TabStop = False
        '
        'cboOrient
        '
        Me.cboOrient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrient.FormattingEnabled = True
        Me.cboOrient.Items.AddRange(New Object() {"Soffitti", "Pareti", "Pavimenti", "Tutti gli elementi"})
        Me.cboOrient.Location = New System.Drawing.Point(8, 17)
        Me.cboOrient.Name = "cboOrient"
        Me.cboOrient.Size = New System.Drawing.Size(103, 21)
        Me.cboOrient.TabIndex = 33
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(182, 17)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(274, 20)
        Me.txtFiltro.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(141, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Cerca"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(853, 28)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 29
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(939, 28)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 30
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'grpDatoMis
        '
        Me.grpDatoMis.Controls.Add(Me.pnlYie)
        Me.grpDatoMis.Controls.Add(Me.pnlChi)
        Me.grpDatoMis.Controls.Add(Me.grpOrient)
        Me.grpDatoMis.Controls.Add(Me.txtSpess)
        Me.grpDatoMis.Controls.Add(Me.Label15)
        Me.grpDatoMis.Controls.Add(Me.Label16)
        Me.grpDatoMis.Controls.Add(Me.txtU)
        Me.grpDatoMis.Controls.Add(Me.txtDescrOpa)
        Me.grpDatoMis.Controls.Add(Me.Label6)
        Me.grpDatoMis.Controls.Add(Me.Label9)
        Me.grpDatoMis.Controls.Add(Me.Label12)
        Me.grpDatoMis.Location = New System.Drawing.Point(12, 85)
        Me.grpDatoMis.Name = "grpDatoMis"
        Me.grpDatoMis.Size = New System.Drawing.Size(738, 550)
        Me.grpDatoMis.TabIndex = 106
        Me.grpDatoMis.TabStop = False
        '
        'pnlYie
        '
        Me.pnlYie.Controls.Add(Me.txtYie)
        Me.pnlYie.Controls.Add(Me.Label22)
        Me.pnlYie.Controls.Add(Me.Label23)
        Me.pnlYie.Location = New System.Drawing.Point(142, 293)
        Me.pnlYie.Name = "pnlYie"
        Me.pnlYie.Size = New System.Drawing.Size(240, 40)
        Me.pnlYie.TabIndex = 34
        Me.pnlYie.Visible = False
        '
        'txtYie
        '
        Me.txtYie.Location = New System.Drawing.Point(132, 4)
        Me.txtYie.Name = "txtYie"
        Me.txtYie.Size = New System.Drawing.Size(50, 20)
        Me.txtYie.TabIndex = 20
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(188, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 13)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "W/m²K"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(18, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(108, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Tramittanza periodica"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlChi
        '
        Me.pnlChi.Controls.Add(Me.TxtChiInt)
        Me.pnlChi.Controls.Add(Me.Label8)
        Me.pnlChi.Controls.Add(Me.Label10)
        Me.pnlChi.Location = New System.Drawing.Point(139, 251)
        Me.pnlChi.Name = "pnlChi"
        Me.pnlChi.Size = New System.Drawing.Size(244, 35)
        Me.pnlChi.TabIndex = 33
        '
        'TxtChiInt
        '
        Me.TxtChiInt.Location = New System.Drawing.Point(135, 7)
        Me.TxtChiInt.Name = "TxtChiInt"
        Me.TxtChiInt.Size = New System.Drawing.Size(50, 20)
        Me.TxtChiInt.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(191, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "kJ/m²K"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Capacità termica interna"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpOrient
        '
        Me.grpOrient.Controls.Add(Me.chkChius)
        Me.grpOrient.Controls.Add(Me.rbtOrientPav)
        Me.grpOrient.Controls.Add(Me.rbtOrientOrizz)
        Me.grpOrient.Controls.Add(Me.rbtOrientVert)
        Me.grpOrient.Location = New System.Drawing.Point(129, 19)
        Me.grpOrient.Name = "grpOrient"
        Me.grpOrient.Size = New System.Drawing.Size(392, 99)
        Me.grpOrient.TabIndex = 32
        Me.grpOrient.TabStop = False
        Me.grpOrient.Text = "Tipo"
        '
        'chkChius
        '
        Me.chkChius.AutoSize = True
        Me.chkChius.Location = New System.Drawing.Point(64, 62)
        Me.chkChius.Name = "chkChius"
        Me.chkChius.Size = New System.Drawing.Size(202, 17)
        Me.chkChius.TabIndex = 3
        Me.chkChius.Text = "Chiusura tecnica opaca / Cassonetto"
        Me.chkChius.UseVisualStyleBackColor = True
        '
        'rbtOrientPav
        '
        Me.rbtOrientPav.AutoSize = True
        Me.rbtOrientPav.Location = New System.Drawing.Point(224, 25)
        Me.rbtOrientPav.Name = "rbtOrientPav"
        Me.rbtOrientPav.Size = New System.Drawing.Size(75, 17)
        Me.rbtOrientPav.TabIndex = 2
        Me.rbtOrientPav.TabStop = True
        Me.rbtOrientPav.Tag = "-1"
        Me.rbtOrientPav.Text = "Pavimento"
        Me.rbtOrientPav.UseVisualStyleBackColor = True
        '
        'rbtOrientOrizz
        '
        Me.rbtOrientOrizz.AutoSize = True
        Me.rbtOrientOrizz.Location = New System.Drawing.Point(64, 25)
        Me.rbtOrientOrizz.Name = "rbtOrientOrizz"
        Me.rbtOrientOrizz.Size = New System.Drawing.Size(58, 17)
        Me.rbtOrientOrizz.TabIndex = 0
        Me.rbtOrientOrizz.TabStop = True
        Me.rbtOrientOrizz.Tag = "0"
        Me.rbtOrientOrizz.Text = "Soffitto"
        Me.rbtOrientOrizz.UseVisualStyleBackColor = True
        '
        'rbtOrientVert
        '
        Me.rbtOrientVert.AutoSize = True
        Me.rbtOrientVert.Location = New System.Drawing.Point(145, 25)
        Me.rbtOrientVert.Name = "rbtOrientVert"
        Me.rbtOrientVert.Size = New System.Drawing.Size(56, 17)
        Me.rbtOrientVert.TabIndex = 1
        Me.rbtOrientVert.TabStop = True
        Me.rbtOrientVert.Tag = "1"
        Me.rbtOrientVert.Text = "Parete"
        Me.rbtOrientVert.UseVisualStyleBackColor = True
        '
        'txtSpess
        '
        Me.txtSpess.Location = New System.Drawing.Point(274, 219)
        Me.txtSpess.Name = "txtSpess"
        Me.txtSpess.Size = New System.Drawing.Size(50, 20)
        Me.txtSpess.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(330, 223)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "m"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(217, 223)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Spessore"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtU
        '
        Me.txtU.Location = New System.Drawing.Point(274, 180)
        Me.txtU.Name = "txtU"
        Me.txtU.Size = New System.Drawing.Size(50, 20)
        Me.txtU.TabIndex = 17
        '
        'txtDescrOpa
        '
        Me.txtDescrOpa.Location = New System.Drawing.Point(129, 141)
        Me.txtDescrOpa.Name = "txtDescrOpa"
        Me.txtDescrOpa.Size = New System.Drawing.Size(392, 20)
        Me.txtDescrOpa.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(330, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "W/m²K"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(201, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Trasmittanza"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(61, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Descrizione"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(12, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(738, 550)
        Me.Panel1.TabIndex = 107
        '
        'pnlIncl
        '
        Me.pnlIncl.Controls.Add(Me.Label13)
        Me.pnlIncl.Controls.Add(Me.txtIncl)
        Me.pnlIncl.Controls.Add(Me.Label11)
        Me.pnlIncl.Location = New System.Drawing.Point(767, 252)
        Me.pnlIncl.Name = "pnlIncl"
        Me.pnlIncl.Size = New System.Drawing.Size(252, 43)
        Me.pnlIncl.TabIndex = 108
        Me.pnlIncl.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(234, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "°"
        '
        'txtIncl
        '
        Me.txtIncl.Location = New System.Drawing.Point(178, 14)
        Me.txtIncl.Name = "txtIncl"
        Me.txtIncl.Size = New System.Drawing.Size(50, 20)
        Me.txtIncl.TabIndex = 1
        Me.txtIncl.Text = "30"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(57, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 28)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Inclinazione rispetto all'orizzontale"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        '
        'colSpess
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N3"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.colSpess.DefaultCellStyle = DataGridViewCellStyle5
        Me.colSpess.HeaderText = "s           [m]"
        Me.colSpess.Name = "colSpess"
        Me.colSpess.ReadOnly = True
        Me.colSpess.Width = 70
        '
        'colMassaSup
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N1"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.colMassaSup.DefaultCellStyle = DataGridViewCellStyle6
        Me.colMassaSup.HeaderText = "mₛ         [kg/m²]"
        Me.colMassaSup.Name = "colMassaSup"
        Me.colMassaSup.ReadOnly = True
        Me.colMassaSup.Width = 70
        '
        'colU
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.colU.DefaultCellStyle = DataGridViewCellStyle7
        Me.colU.HeaderText = "U        [W/m²K]"
        Me.colU.Name = "colU"
        Me.colU.ReadOnly = True
        Me.colU.Width = 70
        '
        'Column5
        '
        Me.Column5.HeaderText = "Tipo"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N3"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn6.HeaderText = "s            [m]"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 65
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N1"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn7.HeaderText = "mₛ     [kg/m²]"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 65
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N3"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn8.HeaderText = "R      [m²K/W]"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 65
        '
        'FrmArchOpa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1031, 643)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlIncl)
        Me.Controls.Add(Me.chkSupEst)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.grpSupEst)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GrpDato)
        Me.Controls.Add(Me.grpDatoCalc)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpDatoMis)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmArchOpa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elemento opaco"
        Me.GrpDato.ResumeLayout(False)
        Me.GrpDato.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSupEst.ResumeLayout(False)
        Me.grpSupEst.PerformLayout()
        Me.grpColore.ResumeLayout(False)
        Me.grpColore.PerformLayout()
        Me.grpDatoCalc.ResumeLayout(False)
        Me.grpDatoCalc.PerformLayout()
        CType(Me.grdMat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPareti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGraf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDatoMis.ResumeLayout(False)
        Me.grpDatoMis.PerformLayout()
        Me.pnlYie.ResumeLayout(False)
        Me.pnlYie.PerformLayout()
        Me.pnlChi.ResumeLayout(False)
        Me.pnlChi.PerformLayout()
        Me.grpOrient.ResumeLayout(False)
        Me.grpOrient.PerformLayout()
        Me.pnlIncl.ResumeLayout(False)
        Me.pnlIncl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents GrpDato As GroupBox
    Friend WithEvents rbtDatoCalc As RadioButton
    Friend WithEvents grpSupEst As GroupBox
    Friend WithEvents txtEps As TextBox
    Friend WithEvents grpColore As GroupBox
    Friend WithEvents rbtColMedio As RadioButton
    Friend WithEvents rbtColChiaro As RadioButton
    Friend WithEvents rbtColScuro As RadioButton
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtAlpha As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents grpDatoCalc As GroupBox
    Friend WithEvents btnOK As Button
    Friend WithEvents btnAnnulla As Button
    Friend WithEvents chkSupEst As CheckBox
    Friend WithEvents rbtDatoTr As RadioButton
    Friend WithEvents txtFiltro As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cboOrient As ComboBox
    Friend WithEvents picGraf As PictureBox
    Friend WithEvents rbtDatoMis As RadioButton
    Friend WithEvents grpDatoMis As GroupBox
    Friend WithEvents txtYie As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents txtSpess As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents TxtChiInt As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtU As TextBox
    Friend WithEvents txtDescrOpa As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents grpOrient As GroupBox
    Friend WithEvents chkChius As CheckBox
    Friend WithEvents rbtOrientPav As RadioButton
    Friend WithEvents rbtOrientOrizz As RadioButton
    Friend WithEvents rbtOrientVert As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pnlIncl As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents txtIncl As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents pnlYie As Panel
    Friend WithEvents pnlChi As Panel
    Friend WithEvents grdMat As DataGridView
    Friend WithEvents grdPareti As DataGridView
    Friend WithEvents btnStrat As Button
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents colDescr As DataGridViewTextBoxColumn
    Friend WithEvents colSpess As DataGridViewTextBoxColumn
    Friend WithEvents colMassaSup As DataGridViewTextBoxColumn
    Friend WithEvents colU As DataGridViewTextBoxColumn
End Class
