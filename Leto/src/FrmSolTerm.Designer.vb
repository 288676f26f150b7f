<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSolTerm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSolTerm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpParColl = New System.Windows.Forms.GroupBox()
        Me.btnCalcEtaLoop = New System.Windows.Forms.Button()
        Me.txtIAM = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtEtaLoop = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEta0 = New System.Windows.Forms.TextBox()
        Me.txtA2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtA1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGamma = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtBeta = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.grpBu = New System.Windows.Forms.GroupBox()
        Me.rbtRisc3 = New System.Windows.Forms.RadioButton()
        Me.rbtRisc2 = New System.Windows.Forms.RadioButton()
        Me.rbtRisc1 = New System.Windows.Forms.RadioButton()
        Me.rbtRisc0 = New System.Windows.Forms.RadioButton()
        Me.pnlBu = New System.Windows.Forms.Panel()
        Me.chkUbic = New System.Windows.Forms.CheckBox()
        Me.pnlVolBU = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVolBu = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpVolBu = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtVolBuW = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtVolBuH = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkTubIso = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BtnInfo = New System.Windows.Forms.PictureBox()
        Me.rbtAccPav = New System.Windows.Forms.RadioButton()
        Me.rbtAccAcc = New System.Windows.Forms.RadioButton()
        Me.pnlAcc = New System.Windows.Forms.Panel()
        Me.chkVol = New System.Windows.Forms.CheckBox()
        Me.pnlVol = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtVol = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.grpVol = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtVolW = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtVolH = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblAccum = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtAreaST = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboColl = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grdQsol = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pnlPaux = New System.Windows.Forms.Panel()
        Me.chkCalcWaux = New System.Windows.Forms.CheckBox()
        Me.txtPstAux = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rbtCircForz = New System.Windows.Forms.RadioButton()
        Me.rbtCircNat = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAnn = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lblEtaGn = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblPhiPn = New System.Windows.Forms.Label()
        Me.lblPhi = New System.Windows.Forms.Label()
        Me.txtCatasto = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDTh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colXh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colYh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDTw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colXw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colYw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQHsol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQWsol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpParColl.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.grpBu.SuspendLayout()
        Me.pnlBu.SuspendLayout()
        Me.pnlVolBU.SuspendLayout()
        Me.grpVolBu.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.BtnInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAcc.SuspendLayout()
        Me.pnlVol.SuspendLayout()
        Me.grpVol.SuspendLayout()
        CType(Me.grdQsol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.pnlPaux.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpParColl
        '
        Me.grpParColl.BackColor = System.Drawing.Color.White
        Me.grpParColl.Controls.Add(Me.btnCalcEtaLoop)
        Me.grpParColl.Controls.Add(Me.txtIAM)
        Me.grpParColl.Controls.Add(Me.Label30)
        Me.grpParColl.Controls.Add(Me.Label29)
        Me.grpParColl.Controls.Add(Me.Label28)
        Me.grpParColl.Controls.Add(Me.txtEtaLoop)
        Me.grpParColl.Controls.Add(Me.Label15)
        Me.grpParColl.Controls.Add(Me.txtEta0)
        Me.grpParColl.Controls.Add(Me.txtA2)
        Me.grpParColl.Controls.Add(Me.Label13)
        Me.grpParColl.Controls.Add(Me.txtA1)
        Me.grpParColl.Controls.Add(Me.Label12)
        Me.grpParColl.Location = New System.Drawing.Point(24, 120)
        Me.grpParColl.Name = "grpParColl"
        Me.grpParColl.Size = New System.Drawing.Size(302, 92)
        Me.grpParColl.TabIndex = 32
        Me.grpParColl.TabStop = False
        Me.grpParColl.Text = "Parametri di rendimento del collettore"
        '
        'btnCalcEtaLoop
        '
        Me.btnCalcEtaLoop.Location = New System.Drawing.Point(198, 51)
        Me.btnCalcEtaLoop.Name = "btnCalcEtaLoop"
        Me.btnCalcEtaLoop.Size = New System.Drawing.Size(101, 36)
        Me.btnCalcEtaLoop.TabIndex = 114
        Me.btnCalcEtaLoop.Text = "Calcola da dati" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del fabbricante"
        Me.btnCalcEtaLoop.UseVisualStyleBackColor = True
        '
        'txtIAM
        '
        Me.txtIAM.BackColor = System.Drawing.SystemColors.Window
        Me.txtIAM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIAM.Location = New System.Drawing.Point(246, 24)
        Me.txtIAM.Name = "txtIAM"
        Me.txtIAM.Size = New System.Drawing.Size(50, 20)
        Me.txtIAM.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.txtIAM, "fattore correttivo per l’angolo di incidenza del collettore")
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(221, 27)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(26, 13)
        Me.Label30.TabIndex = 17
        Me.Label30.Text = "IAM"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(126, 69)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 9)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "loop"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label28.Location = New System.Drawing.Point(115, 58)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 16)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "h"
        '
        'txtEtaLoop
        '
        Me.txtEtaLoop.BackColor = System.Drawing.SystemColors.Window
        Me.txtEtaLoop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEtaLoop.Location = New System.Drawing.Point(145, 58)
        Me.txtEtaLoop.Name = "txtEtaLoop"
        Me.txtEtaLoop.Size = New System.Drawing.Size(50, 20)
        Me.txtEtaLoop.TabIndex = 14
        Me.txtEtaLoop.Text = "0.8"
        Me.ToolTip1.SetToolTip(Me.txtEtaLoop, "rendimento del circuito, comprendente collettori, circolatore, tubazioni e scambi" & _
        "atore di calore")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label15.Location = New System.Drawing.Point(118, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 16)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "h0"
        '
        'txtEta0
        '
        Me.txtEta0.BackColor = System.Drawing.SystemColors.Window
        Me.txtEta0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEta0.Location = New System.Drawing.Point(145, 25)
        Me.txtEta0.Name = "txtEta0"
        Me.txtEta0.Size = New System.Drawing.Size(50, 20)
        Me.txtEta0.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtEta0, "grado di rendimento ottico definito in assenza di perdite di calore")
        '
        'txtA2
        '
        Me.txtA2.BackColor = System.Drawing.SystemColors.Window
        Me.txtA2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtA2.Location = New System.Drawing.Point(44, 58)
        Me.txtA2.Name = "txtA2"
        Me.txtA2.Size = New System.Drawing.Size(50, 20)
        Me.txtA2.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtA2, "perdita globale del collettore solare del secondo ordine")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "a2"
        '
        'txtA1
        '
        Me.txtA1.BackColor = System.Drawing.SystemColors.Window
        Me.txtA1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtA1.Location = New System.Drawing.Point(44, 25)
        Me.txtA1.Name = "txtA1"
        Me.txtA1.Size = New System.Drawing.Size(50, 20)
        Me.txtA1.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtA1, "perdita globale del collettore solare del primo ordine")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(19, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "a1"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.txtGamma)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.txtBeta)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.Label27)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(350, 120)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(302, 92)
        Me.GroupBox7.TabIndex = 30
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Orientamento dei pannelli"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(262, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "°"
        '
        'txtGamma
        '
        Me.txtGamma.Location = New System.Drawing.Point(206, 58)
        Me.txtGamma.Name = "txtGamma"
        Me.txtGamma.Size = New System.Drawing.Size(50, 20)
        Me.txtGamma.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label2.Location = New System.Drawing.Point(180, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "g"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.Location = New System.Drawing.Point(180, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "b"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(262, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(11, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "°"
        '
        'txtBeta
        '
        Me.txtBeta.Location = New System.Drawing.Point(206, 25)
        Me.txtBeta.Name = "txtBeta"
        Me.txtBeta.Size = New System.Drawing.Size(50, 20)
        Me.txtBeta.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(159, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Azimut rispetto alla direzione sud"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(26, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(142, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Angolo rispetto all'orizzontale"
        '
        'grpBu
        '
        Me.grpBu.BackColor = System.Drawing.Color.White
        Me.grpBu.Controls.Add(Me.rbtRisc3)
        Me.grpBu.Controls.Add(Me.rbtRisc2)
        Me.grpBu.Controls.Add(Me.rbtRisc1)
        Me.grpBu.Controls.Add(Me.rbtRisc0)
        Me.grpBu.Controls.Add(Me.pnlBu)
        Me.grpBu.Location = New System.Drawing.Point(6, 113)
        Me.grpBu.Name = "grpBu"
        Me.grpBu.Size = New System.Drawing.Size(613, 137)
        Me.grpBu.TabIndex = 25
        Me.grpBu.TabStop = False
        Me.grpBu.Text = "Riscaldatore ausiliario"
        Me.grpBu.Visible = False
        '
        'rbtRisc3
        '
        Me.rbtRisc3.AutoSize = True
        Me.rbtRisc3.Location = New System.Drawing.Point(19, 98)
        Me.rbtRisc3.Name = "rbtRisc3"
        Me.rbtRisc3.Size = New System.Drawing.Size(192, 17)
        Me.rbtRisc3.TabIndex = 3
        Me.rbtRisc3.Tag = "3"
        Me.rbtRisc3.Text = "Presente - integrazione permanente"
        Me.rbtRisc3.UseVisualStyleBackColor = True
        '
        'rbtRisc2
        '
        Me.rbtRisc2.AutoSize = True
        Me.rbtRisc2.Location = New System.Drawing.Point(19, 73)
        Me.rbtRisc2.Name = "rbtRisc2"
        Me.rbtRisc2.Size = New System.Drawing.Size(197, 17)
        Me.rbtRisc2.TabIndex = 2
        Me.rbtRisc2.Tag = "2"
        Me.rbtRisc2.Text = "Presente - integrazione solo notturna"
        Me.rbtRisc2.UseVisualStyleBackColor = True
        '
        'rbtRisc1
        '
        Me.rbtRisc1.AutoSize = True
        Me.rbtRisc1.Location = New System.Drawing.Point(19, 48)
        Me.rbtRisc1.Name = "rbtRisc1"
        Me.rbtRisc1.Size = New System.Drawing.Size(221, 17)
        Me.rbtRisc1.TabIndex = 1
        Me.rbtRisc1.Tag = "1"
        Me.rbtRisc1.Text = "Presente - integrazione di sola emergenza"
        Me.rbtRisc1.UseVisualStyleBackColor = True
        '
        'rbtRisc0
        '
        Me.rbtRisc0.AutoSize = True
        Me.rbtRisc0.Location = New System.Drawing.Point(19, 23)
        Me.rbtRisc0.Name = "rbtRisc0"
        Me.rbtRisc0.Size = New System.Drawing.Size(237, 17)
        Me.rbtRisc0.TabIndex = 0
        Me.rbtRisc0.Tag = "0"
        Me.rbtRisc0.Text = "Assente (impianto a pre riscaldamento solare)"
        Me.rbtRisc0.UseVisualStyleBackColor = True
        '
        'pnlBu
        '
        Me.pnlBu.Controls.Add(Me.chkUbic)
        Me.pnlBu.Controls.Add(Me.pnlVolBU)
        Me.pnlBu.Controls.Add(Me.grpVolBu)
        Me.pnlBu.Controls.Add(Me.chkTubIso)
        Me.pnlBu.Location = New System.Drawing.Point(264, 11)
        Me.pnlBu.Name = "pnlBu"
        Me.pnlBu.Size = New System.Drawing.Size(341, 121)
        Me.pnlBu.TabIndex = 26
        Me.pnlBu.Visible = False
        '
        'chkUbic
        '
        Me.chkUbic.AutoSize = True
        Me.chkUbic.Location = New System.Drawing.Point(18, 89)
        Me.chkUbic.Name = "chkUbic"
        Me.chkUbic.Size = New System.Drawing.Size(120, 30)
        Me.chkUbic.TabIndex = 26
        Me.chkUbic.Text = "Serbatoio ubicato in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ambiente riscaldato"
        Me.chkUbic.UseVisualStyleBackColor = True
        '
        'pnlVolBU
        '
        Me.pnlVolBU.Controls.Add(Me.Label5)
        Me.pnlVolBU.Controls.Add(Me.txtVolBu)
        Me.pnlVolBU.Controls.Add(Me.Label8)
        Me.pnlVolBU.Location = New System.Drawing.Point(12, 9)
        Me.pnlVolBU.Name = "pnlVolBU"
        Me.pnlVolBU.Size = New System.Drawing.Size(141, 57)
        Me.pnlVolBU.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(108, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(9, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "l"
        '
        'txtVolBu
        '
        Me.txtVolBu.Location = New System.Drawing.Point(56, 33)
        Me.txtVolBu.Name = "txtVolBu"
        Me.txtVolBu.Size = New System.Drawing.Size(50, 20)
        Me.txtVolBu.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 26)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Volume riscaldato dal " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sistema di back up"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpVolBu
        '
        Me.grpVolBu.Controls.Add(Me.Label9)
        Me.grpVolBu.Controls.Add(Me.txtVolBuW)
        Me.grpVolBu.Controls.Add(Me.Label24)
        Me.grpVolBu.Controls.Add(Me.Label25)
        Me.grpVolBu.Controls.Add(Me.txtVolBuH)
        Me.grpVolBu.Controls.Add(Me.Label26)
        Me.grpVolBu.ForeColor = System.Drawing.Color.Black
        Me.grpVolBu.Location = New System.Drawing.Point(184, 3)
        Me.grpVolBu.Name = "grpVolBu"
        Me.grpVolBu.Size = New System.Drawing.Size(154, 113)
        Me.grpVolBu.TabIndex = 23
        Me.grpVolBu.TabStop = False
        Me.grpVolBu.Text = "Volume riscaldato dal sistema di back up"
        Me.grpVolBu.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(134, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(9, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "l"
        '
        'txtVolBuW
        '
        Me.txtVolBuW.Location = New System.Drawing.Point(78, 69)
        Me.txtVolBuW.Name = "txtVolBuW"
        Me.txtVolBuW.Size = New System.Drawing.Size(50, 20)
        Me.txtVolBuW.TabIndex = 25
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(28, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 26)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "dedicato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all'ACS"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(134, 38)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(9, 13)
        Me.Label25.TabIndex = 23
        Me.Label25.Text = "l"
        '
        'txtVolBuH
        '
        Me.txtVolBuH.Location = New System.Drawing.Point(78, 34)
        Me.txtVolBuH.Name = "txtVolBuH"
        Me.txtVolBuH.Size = New System.Drawing.Size(50, 20)
        Me.txtVolBuH.TabIndex = 22
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(4, 31)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 26)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "dedicato al" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "riscaldamento"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTubIso
        '
        Me.chkTubIso.AutoSize = True
        Me.chkTubIso.Location = New System.Drawing.Point(18, 70)
        Me.chkTubIso.Name = "chkTubIso"
        Me.chkTubIso.Size = New System.Drawing.Size(105, 17)
        Me.chkTubIso.TabIndex = 25
        Me.chkTubIso.Text = "Tubazioni isolate"
        Me.chkTubIso.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BtnInfo)
        Me.GroupBox4.Controls.Add(Me.rbtAccPav)
        Me.GroupBox4.Controls.Add(Me.rbtAccAcc)
        Me.GroupBox4.Controls.Add(Me.grpBu)
        Me.GroupBox4.Controls.Add(Me.pnlAcc)
        Me.GroupBox4.Controls.Add(Me.LblAccum)
        Me.GroupBox4.Location = New System.Drawing.Point(24, 228)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(628, 267)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Accumulo ad acqua"
        '
        'BtnInfo
        '
        Me.BtnInfo.BackgroundImage = CType(resources.GetObject("BtnInfo.BackgroundImage"), System.Drawing.Image)
        Me.BtnInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnInfo.Location = New System.Drawing.Point(44, 46)
        Me.BtnInfo.Name = "BtnInfo"
        Me.BtnInfo.Size = New System.Drawing.Size(24, 24)
        Me.BtnInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.BtnInfo.TabIndex = 103
        Me.BtnInfo.TabStop = False
        '
        'rbtAccPav
        '
        Me.rbtAccPav.AutoSize = True
        Me.rbtAccPav.Location = New System.Drawing.Point(18, 80)
        Me.rbtAccPav.Name = "rbtAccPav"
        Me.rbtAccPav.Size = New System.Drawing.Size(216, 17)
        Me.rbtAccPav.TabIndex = 1
        Me.rbtAccPav.Tag = "0"
        Me.rbtAccPav.Text = "Sistema diretto (riscaldamento a pannelli)"
        Me.rbtAccPav.UseVisualStyleBackColor = True
        '
        'rbtAccAcc
        '
        Me.rbtAccAcc.AutoSize = True
        Me.rbtAccAcc.Location = New System.Drawing.Point(18, 30)
        Me.rbtAccAcc.Name = "rbtAccAcc"
        Me.rbtAccAcc.Size = New System.Drawing.Size(172, 17)
        Me.rbtAccAcc.TabIndex = 0
        Me.rbtAccAcc.Tag = "1"
        Me.rbtAccAcc.Text = "Sistema collegato ad accumulo"
        Me.rbtAccAcc.UseVisualStyleBackColor = True
        '
        'pnlAcc
        '
        Me.pnlAcc.Controls.Add(Me.chkVol)
        Me.pnlAcc.Controls.Add(Me.pnlVol)
        Me.pnlAcc.Controls.Add(Me.grpVol)
        Me.pnlAcc.Location = New System.Drawing.Point(234, 10)
        Me.pnlAcc.Name = "pnlAcc"
        Me.pnlAcc.Size = New System.Drawing.Size(379, 102)
        Me.pnlAcc.TabIndex = 27
        Me.pnlAcc.Visible = False
        '
        'chkVol
        '
        Me.chkVol.AutoSize = True
        Me.chkVol.Location = New System.Drawing.Point(54, 12)
        Me.chkVol.Name = "chkVol"
        Me.chkVol.Size = New System.Drawing.Size(150, 17)
        Me.chkVol.TabIndex = 23
        Me.chkVol.Text = "Sistema con due accumuli"
        Me.chkVol.UseVisualStyleBackColor = True
        Me.chkVol.Visible = False
        '
        'pnlVol
        '
        Me.pnlVol.Controls.Add(Me.Label16)
        Me.pnlVol.Controls.Add(Me.txtVol)
        Me.pnlVol.Controls.Add(Me.Label19)
        Me.pnlVol.Location = New System.Drawing.Point(15, 44)
        Me.pnlVol.Name = "pnlVol"
        Me.pnlVol.Size = New System.Drawing.Size(171, 43)
        Me.pnlVol.TabIndex = 22
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(141, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(9, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "l"
        '
        'txtVol
        '
        Me.txtVol.Location = New System.Drawing.Point(89, 10)
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Size = New System.Drawing.Size(50, 20)
        Me.txtVol.TabIndex = 19
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(5, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 26)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Volume dell'accumulo"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpVol
        '
        Me.grpVol.Controls.Add(Me.Label22)
        Me.grpVol.Controls.Add(Me.txtVolW)
        Me.grpVol.Controls.Add(Me.Label23)
        Me.grpVol.Controls.Add(Me.Label20)
        Me.grpVol.Controls.Add(Me.txtVolH)
        Me.grpVol.Controls.Add(Me.Label21)
        Me.grpVol.ForeColor = System.Drawing.Color.Black
        Me.grpVol.Location = New System.Drawing.Point(220, 12)
        Me.grpVol.Name = "grpVol"
        Me.grpVol.Size = New System.Drawing.Size(156, 87)
        Me.grpVol.TabIndex = 21
        Me.grpVol.TabStop = False
        Me.grpVol.Text = "Volume dell'accumulo"
        Me.grpVol.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(130, 57)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(9, 13)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "l"
        '
        'txtVolW
        '
        Me.txtVolW.Location = New System.Drawing.Point(78, 54)
        Me.txtVolW.Name = "txtVolW"
        Me.txtVolW.Size = New System.Drawing.Size(50, 20)
        Me.txtVolW.TabIndex = 25
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(21, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(51, 26)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "dedicato all'ACS"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(130, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(9, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "l"
        '
        'txtVolH
        '
        Me.txtVolH.Location = New System.Drawing.Point(78, 19)
        Me.txtVolH.Name = "txtVolH"
        Me.txtVolH.Size = New System.Drawing.Size(50, 20)
        Me.txtVolH.TabIndex = 22
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(4, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(73, 26)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "dedicato al riscaldamento"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblAccum
        '
        Me.LblAccum.AutoSize = True
        Me.LblAccum.ForeColor = System.Drawing.Color.Gray
        Me.LblAccum.Location = New System.Drawing.Point(69, 44)
        Me.LblAccum.Name = "LblAccum"
        Me.LblAccum.Size = New System.Drawing.Size(122, 26)
        Me.LblAccum.TabIndex = 102
        Me.LblAccum.Text = "Inserire l'accumulatore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nella sezione 'Accumulo'"
        Me.LblAccum.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(607, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(18, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "m²"
        '
        'txtAreaST
        '
        Me.txtAreaST.Location = New System.Drawing.Point(556, 88)
        Me.txtAreaST.Name = "txtAreaST"
        Me.txtAreaST.Size = New System.Drawing.Size(50, 20)
        Me.txtAreaST.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(380, 91)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(163, 13)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "Superficie di apertura dei pannelli"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboColl
        '
        Me.cboColl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColl.FormattingEnabled = True
        Me.cboColl.Items.AddRange(New Object() {"Tubi sottovuoto con assorbitore piatto", "Tubi sottovuoto con assorbitore circolare", "Piano vetrato", "Piano non vetrato"})
        Me.cboColl.Location = New System.Drawing.Point(24, 88)
        Me.cboColl.Name = "cboColl"
        Me.cboColl.Size = New System.Drawing.Size(270, 21)
        Me.cboColl.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(21, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Tipo di collettore"
        '
        'grdQsol
        '
        Me.grdQsol.AllowUserToAddRows = False
        Me.grdQsol.AllowUserToDeleteRows = False
        Me.grdQsol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdQsol.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQsol.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdQsol.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQsol.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6, Me.colDTh, Me.colXh, Me.colYh, Me.colDTw, Me.colXw, Me.colYw, Me.colQHsol, Me.colQWsol, Me.Column1, Me.Column2, Me.Column3, Me.Column8, Me.Column7, Me.Column4, Me.Column9, Me.colQR})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQsol.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdQsol.Location = New System.Drawing.Point(22, 506)
        Me.grdQsol.Name = "grdQsol"
        Me.grdQsol.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQsol.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdQsol.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQsol.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdQsol.Size = New System.Drawing.Size(1088, 362)
        Me.grdQsol.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.pnlPaux)
        Me.GroupBox3.Controls.Add(Me.GroupBox8)
        Me.GroupBox3.Location = New System.Drawing.Point(663, 228)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(157, 267)
        Me.GroupBox3.TabIndex = 31
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ausiliari"
        '
        'pnlPaux
        '
        Me.pnlPaux.Controls.Add(Me.chkCalcWaux)
        Me.pnlPaux.Controls.Add(Me.txtPstAux)
        Me.pnlPaux.Controls.Add(Me.Label6)
        Me.pnlPaux.Controls.Add(Me.Label7)
        Me.pnlPaux.Location = New System.Drawing.Point(10, 105)
        Me.pnlPaux.Name = "pnlPaux"
        Me.pnlPaux.Size = New System.Drawing.Size(137, 135)
        Me.pnlPaux.TabIndex = 32
        Me.pnlPaux.Visible = False
        '
        'chkCalcWaux
        '
        Me.chkCalcWaux.AutoSize = True
        Me.chkCalcWaux.Location = New System.Drawing.Point(7, 80)
        Me.chkCalcWaux.Name = "chkCalcWaux"
        Me.chkCalcWaux.Size = New System.Drawing.Size(101, 30)
        Me.chkCalcWaux.TabIndex = 31
        Me.chkCalcWaux.Text = "Stima potenza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "da area pannelli"
        Me.chkCalcWaux.UseVisualStyleBackColor = True
        '
        'txtPstAux
        '
        Me.txtPstAux.Location = New System.Drawing.Point(56, 45)
        Me.txtPstAux.Name = "txtPstAux"
        Me.txtPstAux.Size = New System.Drawing.Size(50, 20)
        Me.txtPstAux.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 26)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Potenza elettrica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei circolatori"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(112, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "W"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rbtCircForz)
        Me.GroupBox8.Controls.Add(Me.rbtCircNat)
        Me.GroupBox8.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(137, 84)
        Me.GroupBox8.TabIndex = 30
        Me.GroupBox8.TabStop = False
        '
        'rbtCircForz
        '
        Me.rbtCircForz.AutoSize = True
        Me.rbtCircForz.Location = New System.Drawing.Point(6, 44)
        Me.rbtCircForz.Name = "rbtCircForz"
        Me.rbtCircForz.Size = New System.Drawing.Size(117, 17)
        Me.rbtCircForz.TabIndex = 1
        Me.rbtCircForz.TabStop = True
        Me.rbtCircForz.Tag = "1"
        Me.rbtCircForz.Text = "Circolazione forzata"
        Me.rbtCircForz.UseVisualStyleBackColor = True
        '
        'rbtCircNat
        '
        Me.rbtCircNat.AutoSize = True
        Me.rbtCircNat.Location = New System.Drawing.Point(6, 19)
        Me.rbtCircNat.Name = "rbtCircNat"
        Me.rbtCircNat.Size = New System.Drawing.Size(123, 17)
        Me.rbtCircNat.TabIndex = 0
        Me.rbtCircNat.TabStop = True
        Me.rbtCircNat.Tag = "0"
        Me.rbtCircNat.Text = "Circolazione naturale"
        Me.rbtCircNat.UseVisualStyleBackColor = True
        '
        'btnAnn
        '
        Me.btnAnn.Location = New System.Drawing.Point(740, 70)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 113
        Me.btnAnn.Tag = "-1"
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(740, 24)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 112
        Me.btnOK.Tag = "1"
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(98, 24)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescr.Size = New System.Drawing.Size(420, 20)
        Me.txtDescr.TabIndex = 114
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "Descrizione"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(669, 177)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(136, 13)
        Me.Label70.TabIndex = 120
        Me.Label70.Text = "Rendimento di generazione"
        '
        'lblEtaGn
        '
        Me.lblEtaGn.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaGn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaGn.Location = New System.Drawing.Point(724, 192)
        Me.lblEtaGn.Name = "lblEtaGn"
        Me.lblEtaGn.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaGn.TabIndex = 119
        Me.lblEtaGn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(780, 147)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(24, 13)
        Me.Label31.TabIndex = 118
        Me.Label31.Text = "kW"
        '
        'lblPhiPn
        '
        Me.lblPhiPn.AutoSize = True
        Me.lblPhiPn.Location = New System.Drawing.Point(672, 115)
        Me.lblPhiPn.Name = "lblPhiPn"
        Me.lblPhiPn.Size = New System.Drawing.Size(102, 26)
        Me.lblPhiPn.TabIndex = 116
        Me.lblPhiPn.Text = "Potenza media" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "prodotta dai pannelli" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblPhi
        '
        Me.lblPhi.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPhi.Location = New System.Drawing.Point(724, 143)
        Me.lblPhi.Name = "lblPhi"
        Me.lblPhi.Size = New System.Drawing.Size(50, 20)
        Me.lblPhi.TabIndex = 121
        Me.lblPhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCatasto
        '
        Me.txtCatasto.Location = New System.Drawing.Point(652, 42)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New System.Drawing.Size(80, 20)
        Me.txtCatasto.TabIndex = 151
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(522, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(124, 26)
        Me.Label32.TabIndex = 150
        Me.Label32.Text = "Codice catasto regionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianti termici"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(652, 10)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 149
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(543, 13)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(103, 13)
        Me.Label33.TabIndex = 148
        Me.Label33.Text = "Anno di installazione"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Column5
        '
        Me.Column5.HeaderText = "Qgn,out [kWh]"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.ToolTipText = "Fabbisogno di energia"
        Me.Column5.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "E [kWh/m²]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.ToolTipText = "Irradiazione mensile sul piano dei moduli"
        Me.Column6.Width = 60
        '
        'colDTh
        '
        Me.colDTh.HeaderText = "DTh      [K]"
        Me.colDTh.Name = "colDTh"
        Me.colDTh.ReadOnly = True
        Me.colDTh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDTh.Width = 60
        '
        'colXh
        '
        Me.colXh.HeaderText = "Xh"
        Me.colXh.Name = "colXh"
        Me.colXh.ReadOnly = True
        Me.colXh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colXh.Width = 60
        '
        'colYh
        '
        Me.colYh.HeaderText = "Yh"
        Me.colYh.Name = "colYh"
        Me.colYh.ReadOnly = True
        Me.colYh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colYh.Width = 60
        '
        'colDTw
        '
        Me.colDTw.HeaderText = "DTw      [K]"
        Me.colDTw.Name = "colDTw"
        Me.colDTw.ReadOnly = True
        Me.colDTw.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDTw.Width = 60
        '
        'colXw
        '
        Me.colXw.HeaderText = "Xw"
        Me.colXw.Name = "colXw"
        Me.colXw.ReadOnly = True
        Me.colXw.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colXw.Width = 60
        '
        'colYw
        '
        Me.colYw.HeaderText = "Yw"
        Me.colYw.Name = "colYw"
        Me.colYw.ReadOnly = True
        Me.colYw.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colYw.Width = 60
        '
        'colQHsol
        '
        Me.colQHsol.HeaderText = "QH,sol,out [kWh]"
        Me.colQHsol.Name = "colQHsol"
        Me.colQHsol.ReadOnly = True
        Me.colQHsol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colQHsol.ToolTipText = "Energia termica messa a disposizione dall'impianto solare termico al fluido termo" & _
            "vettore per il servizio di climatizzazione invernale, al netto delle perdite e de" & _
            "i recuperi"
        Me.colQHsol.Width = 60
        '
        'colQWsol
        '
        Me.colQWsol.HeaderText = "QW,sol,out [kWh]"
        Me.colQWsol.Name = "colQWsol"
        Me.colQWsol.ReadOnly = True
        Me.colQWsol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colQWsol.ToolTipText = "Energia termica messa a disposizione dall'impianto solare termico al fluido termo" & _
            "vettore per il servizio di produzione di acs, al netto delle perdite e dei recup" & _
            "eri"
        Me.colQWsol.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "Qsol,aux [kWh]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "Fabbisogno di energia elettrica degli ausiliari"
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Qsol,ls [kWh]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.ToolTipText = "Perdite di distribuzione tra il sottosistema solare termico e il sottosistema ausi" & _
            "liario di integrazione"
        Me.Column2.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "Qgn,in [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        '
        'Column8
        '
        Me.Column8.HeaderText = "Copertura [%]"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "Qres [kWh]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.ToolTipText = "Fabbisogno di energia non coperto dal sistema solare termico"
        Me.Column7.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Qp,nren [kWh]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.ToolTipText = "Energia primaria non rinnovabile"
        Me.Column4.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "Qp,ren [kWh]"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 60
        '
        'colQR
        '
        Me.colQR.HeaderText = "QR [%]"
        Me.colQR.Name = "colQR"
        Me.colQR.ReadOnly = True
        Me.colQR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colQR.Width = 60
        '
        'FrmSolTerm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1123, 895)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCatasto)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.lblPhi)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.lblEtaGn)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.lblPhiPn)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grpParColl)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grdQsol)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtAreaST)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboColl)
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmSolTerm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solare termico"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grpParColl.ResumeLayout(False)
        Me.grpParColl.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.grpBu.ResumeLayout(False)
        Me.grpBu.PerformLayout()
        Me.pnlBu.ResumeLayout(False)
        Me.pnlBu.PerformLayout()
        Me.pnlVolBU.ResumeLayout(False)
        Me.pnlVolBU.PerformLayout()
        Me.grpVolBu.ResumeLayout(False)
        Me.grpVolBu.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.BtnInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAcc.ResumeLayout(False)
        Me.pnlAcc.PerformLayout()
        Me.pnlVol.ResumeLayout(False)
        Me.pnlVol.PerformLayout()
        Me.grpVol.ResumeLayout(False)
        Me.grpVol.PerformLayout()
        CType(Me.grdQsol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.pnlPaux.ResumeLayout(False)
        Me.pnlPaux.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdQsol As System.Windows.Forms.DataGridView
    Friend WithEvents cboColl As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEta0 As System.Windows.Forms.TextBox
    Friend WithEvents txtA2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtA1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtAreaST As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents grpVol As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtVolW As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtVolH As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtVol As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pnlVol As System.Windows.Forms.Panel
    Friend WithEvents chkVol As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtAccPav As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAccAcc As System.Windows.Forms.RadioButton
    Friend WithEvents grpBu As System.Windows.Forms.GroupBox
    Friend WithEvents rbtRisc2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRisc1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRisc0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPstAux As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtBeta As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtCircNat As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCircForz As System.Windows.Forms.RadioButton
    Friend WithEvents pnlPaux As System.Windows.Forms.Panel
    Friend WithEvents grpParColl As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtEtaLoop As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtIAM As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtGamma As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAnn As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlAcc As System.Windows.Forms.Panel
    Friend WithEvents rbtRisc3 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlVolBU As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVolBu As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grpVolBu As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtVolBuW As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtVolBuH As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents pnlBu As System.Windows.Forms.Panel
    Friend WithEvents chkTubIso As System.Windows.Forms.CheckBox
    Friend WithEvents btnCalcEtaLoop As System.Windows.Forms.Button
    Friend WithEvents chkCalcWaux As System.Windows.Forms.CheckBox
    Friend WithEvents chkUbic As System.Windows.Forms.CheckBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents lblEtaGn As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblPhiPn As System.Windows.Forms.Label
    Friend WithEvents lblPhi As System.Windows.Forms.Label
    Friend WithEvents LblAccum As System.Windows.Forms.Label
    Friend WithEvents txtCatasto As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtAnno As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents BtnInfo As System.Windows.Forms.PictureBox
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDTh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colXh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDTw As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colXw As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYw As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQHsol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQWsol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQR As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
