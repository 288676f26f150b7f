<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArchOpache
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmArchOpache))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlIncl = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtIncl = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.rbtDatoTr = New System.Windows.Forms.RadioButton()
        Me.btnStrat = New System.Windows.Forms.Button()
        Me.rbtDatoMis = New System.Windows.Forms.RadioButton()
        Me.rbtDatoCalc = New System.Windows.Forms.RadioButton()
        Me.rbtDatoSempl = New System.Windows.Forms.RadioButton()
        Me.grpColore = New System.Windows.Forms.GroupBox()
        Me.txtEps = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbtColMedio = New System.Windows.Forms.RadioButton()
        Me.rbtColChiaro = New System.Windows.Forms.RadioButton()
        Me.rbtColScuro = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAlpha = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.grpDatoMis = New System.Windows.Forms.GroupBox()
        Me.pnlYie = New System.Windows.Forms.Panel()
        Me.txtYie = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtSpess = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlCap = New System.Windows.Forms.Panel()
        Me.txtChi = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtU = New System.Windows.Forms.TextBox()
        Me.txtDescrOpa = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grpDatoCalc = New System.Windows.Forms.GroupBox()
        Me.btnSucc = New System.Windows.Forms.Button()
        Me.btnPrec = New System.Windows.Forms.Button()
        Me.lblNrElem = New System.Windows.Forms.Label()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.grdPareti = New System.Windows.Forms.DataGridView()
        Me.descr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chiInt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Yie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.massaSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chiEst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkChius = New System.Windows.Forms.CheckBox()
        Me.rbtOrientPav = New System.Windows.Forms.RadioButton()
        Me.rbtOrientOrizz = New System.Windows.Forms.RadioButton()
        Me.rbtOrientVert = New System.Windows.Forms.RadioButton()
        Me.chkSupEst = New System.Windows.Forms.CheckBox()
        Me.pnlIncl.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpColore.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpDatoMis.SuspendLayout()
        Me.pnlYie.SuspendLayout()
        Me.pnlCap.SuspendLayout()
        Me.grpDatoCalc.SuspendLayout()
        CType(Me.grdPareti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlIncl
        '
        Me.pnlIncl.Controls.Add(Me.Label13)
        Me.pnlIncl.Controls.Add(Me.txtIncl)
        Me.pnlIncl.Controls.Add(Me.Label11)
        Me.pnlIncl.Location = New System.Drawing.Point(506, 299)
        Me.pnlIncl.Name = "pnlIncl"
        Me.pnlIncl.Size = New System.Drawing.Size(252, 43)
        Me.pnlIncl.TabIndex = 22
        Me.pnlIncl.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(221, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "°"
        '
        'txtIncl
        '
        Me.txtIncl.Location = New System.Drawing.Point(165, 16)
        Me.txtIncl.Name = "txtIncl"
        Me.txtIncl.Size = New System.Drawing.Size(50, 20)
        Me.txtIncl.TabIndex = 1
        Me.txtIncl.Text = "30"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(40, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 28)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Inclinazione rispetto all'orizzontale"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.rbtDatoTr)
        Me.GroupBox1.Controls.Add(Me.btnStrat)
        Me.GroupBox1.Controls.Add(Me.rbtDatoMis)
        Me.GroupBox1.Controls.Add(Me.rbtDatoCalc)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(12, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(475, 56)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Valutazione della trasmittanza"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.iconaPan
        Me.PictureBox1.Location = New System.Drawing.Point(340, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'rbtDatoTr
        '
        Me.rbtDatoTr.AutoSize = True
        Me.rbtDatoTr.Location = New System.Drawing.Point(116, 25)
        Me.rbtDatoTr.Name = "rbtDatoTr"
        Me.rbtDatoTr.Size = New System.Drawing.Size(95, 17)
        Me.rbtDatoTr.TabIndex = 32
        Me.rbtDatoTr.Tag = "3"
        Me.rbtDatoTr.Text = "UNI TR 11552"
        Me.rbtDatoTr.UseVisualStyleBackColor = True
        '
        'btnStrat
        '
        Me.btnStrat.Location = New System.Drawing.Point(385, 10)
        Me.btnStrat.Name = "btnStrat"
        Me.btnStrat.Size = New System.Drawing.Size(80, 40)
        Me.btnStrat.TabIndex = 31
        Me.btnStrat.Text = "Stratigrafia"
        Me.btnStrat.UseVisualStyleBackColor = True
        '
        'rbtDatoMis
        '
        Me.rbtDatoMis.AutoSize = True
        Me.rbtDatoMis.Location = New System.Drawing.Point(20, 25)
        Me.rbtDatoMis.Name = "rbtDatoMis"
        Me.rbtDatoMis.Size = New System.Drawing.Size(72, 17)
        Me.rbtDatoMis.TabIndex = 1
        Me.rbtDatoMis.Tag = "1"
        Me.rbtDatoMis.Text = "Dato noto"
        Me.rbtDatoMis.UseVisualStyleBackColor = True
        '
        'rbtDatoCalc
        '
        Me.rbtDatoCalc.AutoSize = True
        Me.rbtDatoCalc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtDatoCalc.Location = New System.Drawing.Point(235, 18)
        Me.rbtDatoCalc.Name = "rbtDatoCalc"
        Me.rbtDatoCalc.Size = New System.Drawing.Size(108, 30)
        Me.rbtDatoCalc.TabIndex = 0
        Me.rbtDatoCalc.Tag = "0"
        Me.rbtDatoCalc.Text = "Stratigrafia utente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(software PAN)"
        Me.rbtDatoCalc.UseVisualStyleBackColor = True
        '
        'rbtDatoSempl
        '
        Me.rbtDatoSempl.AutoSize = True
        Me.rbtDatoSempl.Location = New System.Drawing.Point(175, 0)
        Me.rbtDatoSempl.Name = "rbtDatoSempl"
        Me.rbtDatoSempl.Size = New System.Drawing.Size(138, 17)
        Me.rbtDatoSempl.TabIndex = 2
        Me.rbtDatoSempl.Tag = "2"
        Me.rbtDatoSempl.Text = "Valutazione semplificata"
        Me.rbtDatoSempl.UseVisualStyleBackColor = True
        Me.rbtDatoSempl.Visible = False
        '
        'grpColore
        '
        Me.grpColore.Controls.Add(Me.txtEps)
        Me.grpColore.Controls.Add(Me.GroupBox3)
        Me.grpColore.Controls.Add(Me.Label19)
        Me.grpColore.Controls.Add(Me.Label20)
        Me.grpColore.Controls.Add(Me.txtAlpha)
        Me.grpColore.Controls.Add(Me.Label18)
        Me.grpColore.Controls.Add(Me.Label17)
        Me.grpColore.ForeColor = System.Drawing.Color.Black
        Me.grpColore.Location = New System.Drawing.Point(498, 133)
        Me.grpColore.Name = "grpColore"
        Me.grpColore.Size = New System.Drawing.Size(252, 161)
        Me.grpColore.TabIndex = 24
        Me.grpColore.TabStop = False
        Me.grpColore.Visible = False
        '
        'txtEps
        '
        Me.txtEps.Location = New System.Drawing.Point(175, 128)
        Me.txtEps.Name = "txtEps"
        Me.txtEps.Size = New System.Drawing.Size(50, 20)
        Me.txtEps.TabIndex = 8
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbtColMedio)
        Me.GroupBox3.Controls.Add(Me.rbtColChiaro)
        Me.GroupBox3.Controls.Add(Me.rbtColScuro)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(28, 21)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(195, 51)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Colore"
        '
        'rbtColMedio
        '
        Me.rbtColMedio.AutoSize = True
        Me.rbtColMedio.Location = New System.Drawing.Point(71, 23)
        Me.rbtColMedio.Name = "rbtColMedio"
        Me.rbtColMedio.Size = New System.Drawing.Size(53, 17)
        Me.rbtColMedio.TabIndex = 1
        Me.rbtColMedio.Tag = "2"
        Me.rbtColMedio.Text = "medio"
        Me.rbtColMedio.UseVisualStyleBackColor = True
        '
        'rbtColChiaro
        '
        Me.rbtColChiaro.AutoSize = True
        Me.rbtColChiaro.Location = New System.Drawing.Point(11, 23)
        Me.rbtColChiaro.Name = "rbtColChiaro"
        Me.rbtColChiaro.Size = New System.Drawing.Size(54, 17)
        Me.rbtColChiaro.TabIndex = 0
        Me.rbtColChiaro.Tag = "1"
        Me.rbtColChiaro.Text = "chiaro"
        Me.rbtColChiaro.UseVisualStyleBackColor = True
        '
        'rbtColScuro
        '
        Me.rbtColScuro.AutoSize = True
        Me.rbtColScuro.Location = New System.Drawing.Point(131, 23)
        Me.rbtColScuro.Name = "rbtColScuro"
        Me.rbtColScuro.Size = New System.Drawing.Size(51, 17)
        Me.rbtColScuro.TabIndex = 2
        Me.rbtColScuro.Tag = "3"
        Me.rbtColScuro.Text = "scuro"
        Me.rbtColScuro.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(59, 123)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(122, 32)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Emissività relativa alla radiazione termica"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label20.Location = New System.Drawing.Point(38, 122)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 15)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "e"
        '
        'txtAlpha
        '
        Me.txtAlpha.Location = New System.Drawing.Point(175, 97)
        Me.txtAlpha.Name = "txtAlpha"
        Me.txtAlpha.Size = New System.Drawing.Size(50, 20)
        Me.txtAlpha.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(59, 89)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 32)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Fattore di assorbimento solare"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label17.Location = New System.Drawing.Point(38, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 15)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "a"
        '
        'grpDatoMis
        '
        Me.grpDatoMis.Controls.Add(Me.pnlYie)
        Me.grpDatoMis.Controls.Add(Me.txtSpess)
        Me.grpDatoMis.Controls.Add(Me.Label15)
        Me.grpDatoMis.Controls.Add(Me.Label16)
        Me.grpDatoMis.Controls.Add(Me.pnlCap)
        Me.grpDatoMis.Controls.Add(Me.txtU)
        Me.grpDatoMis.Controls.Add(Me.txtDescrOpa)
        Me.grpDatoMis.Controls.Add(Me.Label6)
        Me.grpDatoMis.Controls.Add(Me.Label9)
        Me.grpDatoMis.Controls.Add(Me.Label12)
        Me.grpDatoMis.Location = New System.Drawing.Point(12, 85)
        Me.grpDatoMis.Name = "grpDatoMis"
        Me.grpDatoMis.Size = New System.Drawing.Size(475, 282)
        Me.grpDatoMis.TabIndex = 27
        Me.grpDatoMis.TabStop = False
        Me.grpDatoMis.Visible = False
        '
        'pnlYie
        '
        Me.pnlYie.Controls.Add(Me.txtYie)
        Me.pnlYie.Controls.Add(Me.Label22)
        Me.pnlYie.Controls.Add(Me.Label23)
        Me.pnlYie.Location = New System.Drawing.Point(103, 207)
        Me.pnlYie.Name = "pnlYie"
        Me.pnlYie.Size = New System.Drawing.Size(276, 48)
        Me.pnlYie.TabIndex = 25
        '
        'txtYie
        '
        Me.txtYie.Location = New System.Drawing.Point(144, 14)
        Me.txtYie.Name = "txtYie"
        Me.txtYie.Size = New System.Drawing.Size(50, 20)
        Me.txtYie.TabIndex = 20
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(200, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 13)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "W/m²K"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(30, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(108, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Tramittanza periodica"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpess
        '
        Me.txtSpess.Location = New System.Drawing.Point(247, 129)
        Me.txtSpess.Name = "txtSpess"
        Me.txtSpess.Size = New System.Drawing.Size(50, 20)
        Me.txtSpess.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(305, 131)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "m"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(190, 131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Spessore"
        '
        'pnlCap
        '
        Me.pnlCap.Controls.Add(Me.txtChi)
        Me.pnlCap.Controls.Add(Me.Label8)
        Me.pnlCap.Controls.Add(Me.Label10)
        Me.pnlCap.Location = New System.Drawing.Point(103, 156)
        Me.pnlCap.Name = "pnlCap"
        Me.pnlCap.Size = New System.Drawing.Size(276, 48)
        Me.pnlCap.TabIndex = 21
        '
        'txtChi
        '
        Me.txtChi.Location = New System.Drawing.Point(144, 14)
        Me.txtChi.Name = "txtChi"
        Me.txtChi.Size = New System.Drawing.Size(50, 20)
        Me.txtChi.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(200, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "kJ/m²K"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Capacità termica interna"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtU
        '
        Me.txtU.Location = New System.Drawing.Point(247, 88)
        Me.txtU.Name = "txtU"
        Me.txtU.Size = New System.Drawing.Size(50, 20)
        Me.txtU.TabIndex = 17
        '
        'txtDescrOpa
        '
        Me.txtDescrOpa.Location = New System.Drawing.Point(140, 47)
        Me.txtDescrOpa.Name = "txtDescrOpa"
        Me.txtDescrOpa.Size = New System.Drawing.Size(271, 20)
        Me.txtDescrOpa.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(305, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "W/m²K"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(174, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Trasmittanza"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(63, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Descrizione"
        '
        'grpDatoCalc
        '
        Me.grpDatoCalc.Controls.Add(Me.btnSucc)
        Me.grpDatoCalc.Controls.Add(Me.btnPrec)
        Me.grpDatoCalc.Controls.Add(Me.lblNrElem)
        Me.grpDatoCalc.Controls.Add(Me.txtFiltro)
        Me.grpDatoCalc.Controls.Add(Me.Label21)
        Me.grpDatoCalc.Controls.Add(Me.grdPareti)
        Me.grpDatoCalc.Location = New System.Drawing.Point(12, 85)
        Me.grpDatoCalc.Name = "grpDatoCalc"
        Me.grpDatoCalc.Size = New System.Drawing.Size(475, 358)
        Me.grpDatoCalc.TabIndex = 28
        Me.grpDatoCalc.TabStop = False
        Me.grpDatoCalc.Visible = False
        '
        'btnSucc
        '
        Me.btnSucc.Enabled = False
        Me.btnSucc.Location = New System.Drawing.Point(390, 47)
        Me.btnSucc.Name = "btnSucc"
        Me.btnSucc.Size = New System.Drawing.Size(75, 23)
        Me.btnSucc.TabIndex = 15
        Me.btnSucc.Text = "successivi"
        Me.btnSucc.UseVisualStyleBackColor = True
        '
        'btnPrec
        '
        Me.btnPrec.Enabled = False
        Me.btnPrec.Location = New System.Drawing.Point(310, 47)
        Me.btnPrec.Name = "btnPrec"
        Me.btnPrec.Size = New System.Drawing.Size(75, 23)
        Me.btnPrec.TabIndex = 14
        Me.btnPrec.Text = "precedenti"
        Me.btnPrec.UseVisualStyleBackColor = True
        '
        'lblNrElem
        '
        Me.lblNrElem.AutoSize = True
        Me.lblNrElem.Location = New System.Drawing.Point(190, 54)
        Me.lblNrElem.Name = "lblNrElem"
        Me.lblNrElem.Size = New System.Drawing.Size(111, 13)
        Me.lblNrElem.TabIndex = 13
        Me.lblNrElem.Text = "elementi n1 - n2 su tot"
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(65, 17)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(400, 20)
        Me.txtFiltro.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(17, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Cerca"
        '
        'grdPareti
        '
        Me.grdPareti.AllowUserToAddRows = False
        Me.grdPareti.AllowUserToDeleteRows = False
        Me.grdPareti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdPareti.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdPareti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdPareti.CausesValidation = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPareti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdPareti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPareti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.descr, Me.U, Me.chiInt, Me.Yie, Me.spess, Me.massaSup, Me.chiEst})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPareti.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdPareti.Location = New System.Drawing.Point(6, 84)
        Me.grdPareti.Name = "grdPareti"
        Me.grdPareti.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPareti.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdPareti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdPareti.Size = New System.Drawing.Size(462, 267)
        Me.grdPareti.TabIndex = 0
        '
        'descr
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.descr.DefaultCellStyle = DataGridViewCellStyle4
        Me.descr.HeaderText = "Descrizione"
        Me.descr.Name = "descr"
        Me.descr.ReadOnly = True
        Me.descr.Width = 200
        '
        'U
        '
        Me.U.HeaderText = "Trasmitt. [W/m²K]"
        Me.U.Name = "U"
        Me.U.ReadOnly = True
        Me.U.Width = 50
        '
        'chiInt
        '
        Me.chiInt.HeaderText = "Capacità [kJ/m²K]"
        Me.chiInt.Name = "chiInt"
        Me.chiInt.ReadOnly = True
        Me.chiInt.Width = 50
        '
        'Yie
        '
        Me.Yie.HeaderText = "Trasmitt. periodica [W/m²K]"
        Me.Yie.Name = "Yie"
        Me.Yie.ReadOnly = True
        Me.Yie.Width = 60
        '
        'spess
        '
        Me.spess.HeaderText = "spess"
        Me.spess.Name = "spess"
        Me.spess.ReadOnly = True
        Me.spess.Visible = False
        '
        'massaSup
        '
        Me.massaSup.HeaderText = "massaSup"
        Me.massaSup.Name = "massaSup"
        Me.massaSup.ReadOnly = True
        Me.massaSup.Visible = False
        '
        'chiEst
        '
        Me.chiEst.HeaderText = "chiEst"
        Me.chiEst.Name = "chiEst"
        Me.chiEst.ReadOnly = True
        Me.chiEst.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(670, 349)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 29
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(571, 349)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 30
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkChius)
        Me.GroupBox2.Controls.Add(Me.rbtOrientPav)
        Me.GroupBox2.Controls.Add(Me.rbtOrientOrizz)
        Me.GroupBox2.Controls.Add(Me.rbtOrientVert)
        Me.GroupBox2.Location = New System.Drawing.Point(498, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(252, 99)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        '
        'chkChius
        '
        Me.chkChius.AutoSize = True
        Me.chkChius.Location = New System.Drawing.Point(25, 62)
        Me.chkChius.Name = "chkChius"
        Me.chkChius.Size = New System.Drawing.Size(202, 17)
        Me.chkChius.TabIndex = 3
        Me.chkChius.Text = "Chiusura tecnica opaca / Cassonetto"
        Me.chkChius.UseVisualStyleBackColor = True
        '
        'rbtOrientPav
        '
        Me.rbtOrientPav.AutoSize = True
        Me.rbtOrientPav.Location = New System.Drawing.Point(153, 25)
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
        Me.rbtOrientOrizz.Location = New System.Drawing.Point(25, 25)
        Me.rbtOrientOrizz.Name = "rbtOrientOrizz"
        Me.rbtOrientOrizz.Size = New System.Drawing.Size(58, 17)
        Me.rbtOrientOrizz.TabIndex = 1
        Me.rbtOrientOrizz.TabStop = True
        Me.rbtOrientOrizz.Tag = "0"
        Me.rbtOrientOrizz.Text = "Soffitto"
        Me.rbtOrientOrizz.UseVisualStyleBackColor = True
        '
        'rbtOrientVert
        '
        Me.rbtOrientVert.AutoSize = True
        Me.rbtOrientVert.Location = New System.Drawing.Point(90, 25)
        Me.rbtOrientVert.Name = "rbtOrientVert"
        Me.rbtOrientVert.Size = New System.Drawing.Size(56, 17)
        Me.rbtOrientVert.TabIndex = 0
        Me.rbtOrientVert.TabStop = True
        Me.rbtOrientVert.Tag = "1"
        Me.rbtOrientVert.Text = "Parete"
        Me.rbtOrientVert.UseVisualStyleBackColor = True
        '
        'chkSupEst
        '
        Me.chkSupEst.AutoSize = True
        Me.chkSupEst.Location = New System.Drawing.Point(508, 132)
        Me.chkSupEst.Name = "chkSupEst"
        Me.chkSupEst.Size = New System.Drawing.Size(111, 17)
        Me.chkSupEst.TabIndex = 32
        Me.chkSupEst.Text = "Superficie esterna"
        Me.chkSupEst.UseVisualStyleBackColor = True
        '
        'FrmArchOpache
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(770, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkSupEst)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.rbtDatoSempl)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pnlIncl)
        Me.Controls.Add(Me.grpDatoCalc)
        Me.Controls.Add(Me.grpDatoMis)
        Me.Controls.Add(Me.grpColore)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmArchOpache"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elementi opachi"
        Me.pnlIncl.ResumeLayout(False)
        Me.pnlIncl.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpColore.ResumeLayout(False)
        Me.grpColore.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpDatoMis.ResumeLayout(False)
        Me.grpDatoMis.PerformLayout()
        Me.pnlYie.ResumeLayout(False)
        Me.pnlYie.PerformLayout()
        Me.pnlCap.ResumeLayout(False)
        Me.pnlCap.PerformLayout()
        Me.grpDatoCalc.ResumeLayout(False)
        Me.grpDatoCalc.PerformLayout()
        CType(Me.grdPareti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlIncl As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtIncl As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtDatoSempl As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDatoMis As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDatoCalc As System.Windows.Forms.RadioButton
    Friend WithEvents grpColore As System.Windows.Forms.GroupBox
    Friend WithEvents txtEps As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtColMedio As System.Windows.Forms.RadioButton
    Friend WithEvents rbtColChiaro As System.Windows.Forms.RadioButton
    Friend WithEvents rbtColScuro As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtAlpha As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents grpDatoMis As System.Windows.Forms.GroupBox
    Friend WithEvents pnlCap As System.Windows.Forms.Panel
    Friend WithEvents txtChi As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtU As System.Windows.Forms.TextBox
    Friend WithEvents txtDescrOpa As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents grpDatoCalc As System.Windows.Forms.GroupBox
    Friend WithEvents grdPareti As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnStrat As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtOrientOrizz As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOrientVert As System.Windows.Forms.RadioButton
    Friend WithEvents chkSupEst As System.Windows.Forms.CheckBox
    Friend WithEvents txtSpess As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents rbtDatoTr As System.Windows.Forms.RadioButton
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents rbtOrientPav As RadioButton
    Friend WithEvents chkChius As CheckBox
    Friend WithEvents btnSucc As Button
    Friend WithEvents btnPrec As Button
    Friend WithEvents lblNrElem As Label
    Friend WithEvents descr As DataGridViewTextBoxColumn
    Friend WithEvents U As DataGridViewTextBoxColumn
    Friend WithEvents chiInt As DataGridViewTextBoxColumn
    Friend WithEvents Yie As DataGridViewTextBoxColumn
    Friend WithEvents spess As DataGridViewTextBoxColumn
    Friend WithEvents massaSup As DataGridViewTextBoxColumn
    Friend WithEvents chiEst As DataGridViewTextBoxColumn
    Friend WithEvents pnlYie As Panel
    Friend WithEvents txtYie As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
End Class
