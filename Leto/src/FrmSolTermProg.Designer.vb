<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSolTermProg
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
        Me.components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FrmSolTermProg))
        Me.grpParColl = New GroupBox()
        Me.btnCalcEtaLoop = New Button()
        Me.txtIAM = New TextBox()
        Me.Label30 = New Label()
        Me.Label29 = New Label()
        Me.Label28 = New Label()
        Me.txtEtaLoop = New TextBox()
        Me.Label15 = New Label()
        Me.txtEta0 = New TextBox()
        Me.txtA2 = New TextBox()
        Me.Label13 = New Label()
        Me.txtA1 = New TextBox()
        Me.Label12 = New Label()
        Me.GroupBox7 = New GroupBox()
        Me.Label3 = New Label()
        Me.txtGamma = New TextBox()
        Me.Label2 = New Label()
        Me.Label1 = New Label()
        Me.Label14 = New Label()
        Me.txtBeta = New TextBox()
        Me.Label10 = New Label()
        Me.Label27 = New Label()
        Me.grpBu = New GroupBox()
        Me.rbtRisc3 = New RadioButton()
        Me.rbtRisc2 = New RadioButton()
        Me.rbtRisc1 = New RadioButton()
        Me.rbtRisc0 = New RadioButton()
        Me.pnlBu = New Panel()
        Me.chkUbic = New CheckBox()
        Me.pnlVolBU = New Panel()
        Me.Label5 = New Label()
        Me.txtVolBu = New TextBox()
        Me.Label8 = New Label()
        Me.grpVolBu = New GroupBox()
        Me.Label9 = New Label()
        Me.txtVolBuW = New TextBox()
        Me.Label24 = New Label()
        Me.Label25 = New Label()
        Me.txtVolBuH = New TextBox()
        Me.Label26 = New Label()
        Me.chkTubIso = New CheckBox()
        Me.GroupBox4 = New GroupBox()
        Me.BtnInfo = New PictureBox()
        Me.rbtAccPav = New RadioButton()
        Me.rbtAccAcc = New RadioButton()
        Me.pnlAcc = New Panel()
        Me.chkVol = New CheckBox()
        Me.pnlVol = New Panel()
        Me.Label16 = New Label()
        Me.txtVol = New TextBox()
        Me.Label19 = New Label()
        Me.grpVol = New GroupBox()
        Me.Label22 = New Label()
        Me.txtVolW = New TextBox()
        Me.Label23 = New Label()
        Me.Label20 = New Label()
        Me.txtVolH = New TextBox()
        Me.Label21 = New Label()
        Me.LblAccum = New Label()
        Me.Label17 = New Label()
        Me.txtAreaST = New TextBox()
        Me.Label18 = New Label()
        Me.cboColl = New ComboBox()
        Me.Label11 = New Label()
        Me.GroupBox3 = New GroupBox()
        Me.pnlPaux = New Panel()
        Me.chkCalcWaux = New CheckBox()
        Me.txtPstAux = New TextBox()
        Me.Label6 = New Label()
        Me.Label7 = New Label()
        Me.GroupBox8 = New GroupBox()
        Me.rbtCircForz = New RadioButton()
        Me.rbtCircNat = New RadioButton()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.btnAnn = New Button()
        Me.btnOK = New Button()
        Me.txtDescr = New TextBox()
        Me.Label4 = New Label()
        Me.Label70 = New Label()
        Me.lblEtaGn = New Label()
        Me.Label31 = New Label()
        Me.lblPhiPn = New Label()
        Me.lblPhi = New Label()
        Me.txtCatasto = New TextBox()
        Me.Label32 = New Label()
        Me.txtAnno = New TextBox()
        Me.Label33 = New Label()
        Me.grpParColl.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.grpBu.SuspendLayout()
        Me.pnlBu.SuspendLayout()
        Me.pnlVolBU.SuspendLayout()
        Me.grpVolBu.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.BtnInfo, ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAcc.SuspendLayout()
        Me.pnlVol.SuspendLayout()
        Me.grpVol.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlPaux.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpParColl
        '
        Me.grpParColl.BackColor = Color.White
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
        Me.grpParColl.Location = New Point(24, 120)
        Me.grpParColl.Name = "grpParColl"
        Me.grpParColl.Size = New Size(302, 92)
        Me.grpParColl.TabIndex = 32
        Me.grpParColl.TabStop = False
        Me.grpParColl.Text = "Parametri di rendimento del collettore"
        '
        'btnCalcEtaLoop
        '
        Me.btnCalcEtaLoop.Location = New Point(198, 51)
        Me.btnCalcEtaLoop.Name = "btnCalcEtaLoop"
        Me.btnCalcEtaLoop.Size = New Size(101, 36)
        Me.btnCalcEtaLoop.TabIndex = 114
        Me.btnCalcEtaLoop.Text = "Calcola da dati" & vbCrLf & "del fabbricante"
        Me.btnCalcEtaLoop.UseVisualStyleBackColor = True
        '
        'txtIAM
        '
        Me.txtIAM.BackColor = SystemColors.Window
        Me.txtIAM.ForeColor = SystemColors.WindowText
        Me.txtIAM.Location = New Point(246, 24)
        Me.txtIAM.Name = "txtIAM"
        Me.txtIAM.Size = New Size(50, 20)
        Me.txtIAM.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.txtIAM, "fattore correttivo per l’angolo di incidenza del collettore")
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New Point(221, 27)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New Size(26, 13)
        Me.Label30.TabIndex = 17
        Me.Label30.Text = "IAM"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New Font("Microsoft Sans Serif", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New Point(126, 69)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New Size(19, 9)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "loop"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = Color.Transparent
        Me.Label28.Font = New Font("Symbol", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(2, Byte))
        Me.Label28.Location = New Point(115, 58)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New Size(16, 16)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "h"
        '
        'txtEtaLoop
        '
        Me.txtEtaLoop.BackColor = SystemColors.Window
        Me.txtEtaLoop.ForeColor = SystemColors.WindowText
        Me.txtEtaLoop.Location = New Point(145, 58)
        Me.txtEtaLoop.Name = "txtEtaLoop"
        Me.txtEtaLoop.Size = New Size(50, 20)
        Me.txtEtaLoop.TabIndex = 14
        Me.txtEtaLoop.Text = "0.8"
        Me.ToolTip1.SetToolTip(Me.txtEtaLoop, "rendimento del circuito, comprendente collettori, circolatore, tubazioni e scambi" & "atore di calore")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = Color.Transparent
        Me.Label15.Font = New Font("Symbol", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(2, Byte))
        Me.Label15.Location = New Point(118, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New Size(23, 16)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "h0"
        '
        'txtEta0
        '
        Me.txtEta0.BackColor = SystemColors.Window
        Me.txtEta0.ForeColor = SystemColors.WindowText
        Me.txtEta0.Location = New Point(145, 25)
        Me.txtEta0.Name = "txtEta0"
        Me.txtEta0.Size = New Size(50, 20)
        Me.txtEta0.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtEta0, "grado di rendimento ottico definito in assenza di perdite di calore")
        '
        'txtA2
        '
        Me.txtA2.BackColor = SystemColors.Window
        Me.txtA2.ForeColor = SystemColors.WindowText
        Me.txtA2.Location = New Point(44, 58)
        Me.txtA2.Name = "txtA2"
        Me.txtA2.Size = New Size(50, 20)
        Me.txtA2.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtA2, "perdita globale del collettore solare del secondo ordine")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New Point(19, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New Size(19, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "a2"
        '
        'txtA1
        '
        Me.txtA1.BackColor = SystemColors.Window
        Me.txtA1.ForeColor = SystemColors.WindowText
        Me.txtA1.Location = New Point(44, 25)
        Me.txtA1.Name = "txtA1"
        Me.txtA1.Size = New Size(50, 20)
        Me.txtA1.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtA1, "perdita globale del collettore solare del primo ordine")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New Point(19, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New Size(19, 13)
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
        Me.GroupBox7.ForeColor = Color.Black
        Me.GroupBox7.Location = New Point(350, 120)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New Size(302, 92)
        Me.GroupBox7.TabIndex = 30
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Orientamento dei pannelli"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New Point(262, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(11, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "°"
        '
        'txtGamma
        '
        Me.txtGamma.Location = New Point(206, 58)
        Me.txtGamma.Name = "txtGamma"
        Me.txtGamma.Size = New Size(50, 20)
        Me.txtGamma.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New Font("Symbol", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(2, Byte))
        Me.Label2.Location = New Point(180, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(13, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "g"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New Font("Symbol", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.Location = New Point(180, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(15, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "b"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New Point(262, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New Size(11, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "°"
        '
        'txtBeta
        '
        Me.txtBeta.Location = New Point(206, 25)
        Me.txtBeta.Name = "txtBeta"
        Me.txtBeta.Size = New Size(50, 20)
        Me.txtBeta.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New Point(9, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New Size(159, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Azimut rispetto alla direzione sud"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New Point(26, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New Size(142, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Angolo rispetto all'orizzontale"
        '
        'grpBu
        '
        Me.grpBu.BackColor = Color.White
        Me.grpBu.Controls.Add(Me.rbtRisc3)
        Me.grpBu.Controls.Add(Me.rbtRisc2)
        Me.grpBu.Controls.Add(Me.rbtRisc1)
        Me.grpBu.Controls.Add(Me.rbtRisc0)
        Me.grpBu.Controls.Add(Me.pnlBu)
        Me.grpBu.Location = New Point(6, 113)
        Me.grpBu.Name = "grpBu"
        Me.grpBu.Size = New Size(613, 137)
        Me.grpBu.TabIndex = 25
        Me.grpBu.TabStop = False
        Me.grpBu.Text = "Riscaldatore ausiliario"
        Me.grpBu.Visible = False
        '
        'rbtRisc3
        '
        Me.rbtRisc3.AutoSize = True
        Me.rbtRisc3.Location = New Point(19, 98)
        Me.rbtRisc3.Name = "rbtRisc3"
        Me.rbtRisc3.Size = New Size(192, 17)
        Me.rbtRisc3.TabIndex = 3
        Me.rbtRisc3.Tag = "3"
        Me.rbtRisc3.Text = "Presente - integrazione permanente"
        Me.rbtRisc3.UseVisualStyleBackColor = True
        '
        'rbtRisc2
        '
        Me.rbtRisc2.AutoSize = True
        Me.rbtRisc2.Location = New Point(19, 73)
        Me.rbtRisc2.Name = "rbtRisc2"
        Me.rbtRisc2.Size = New Size(197, 17)
        Me.rbtRisc2.TabIndex = 2
        Me.rbtRisc2.Tag = "2"
        Me.rbtRisc2.Text = "Presente - integrazione solo notturna"
        Me.rbtRisc2.UseVisualStyleBackColor = True
        '
        'rbtRisc1
        '
        Me.rbtRisc1.AutoSize = True
        Me.rbtRisc1.Location = New Point(19, 48)
        Me.rbtRisc1.Name = "rbtRisc1"
        Me.rbtRisc1.Size = New Size(221, 17)
        Me.rbtRisc1.TabIndex = 1
        Me.rbtRisc1.Tag = "1"
        Me.rbtRisc1.Text = "Presente - integrazione di sola emergenza"
        Me.rbtRisc1.UseVisualStyleBackColor = True
        '
        'rbtRisc0
        '
        Me.rbtRisc0.AutoSize = True
        Me.rbtRisc0.Location = New Point(19, 23)
        Me.rbtRisc0.Name = "rbtRisc0"
        Me.rbtRisc0.Size = New Size(237, 17)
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
        Me.pnlBu.Location = New Point(264, 11)
        Me.pnlBu.Name = "pnlBu"
        Me.pnlBu.Size = New Size(341, 121)
        Me.pnlBu.TabIndex = 26
        Me.pnlBu.Visible = False
        '
        'chkUbic
        '
        Me.chkUbic.AutoSize = True
        Me.chkUbic.Location = New Point(18, 89)
        Me.chkUbic.Name = "chkUbic"
        Me.chkUbic.Size = New Size(120, 30)
        Me.chkUbic.TabIndex = 26
        Me.chkUbic.Text = "Serbatoio ubicato in" & vbCrLf & "ambiente riscaldato"
        Me.chkUbic.UseVisualStyleBackColor = True
        '
        'pnlVolBU
        '
        Me.pnlVolBU.Controls.Add(Me.Label5)
        Me.pnlVolBU.Controls.Add(Me.txtVolBu)
        Me.pnlVolBU.Controls.Add(Me.Label8)
        Me.pnlVolBU.Location = New Point(12, 9)
        Me.pnlVolBU.Name = "pnlVolBU"
        Me.pnlVolBU.Size = New Size(141, 57)
        Me.pnlVolBU.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New Point(108, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(9, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "l"
        '
        'txtVolBu
        '
        Me.txtVolBu.Location = New Point(56, 33)
        Me.txtVolBu.Name = "txtVolBu"
        Me.txtVolBu.Size = New Size(50, 20)
        Me.txtVolBu.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New Point(3, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(110, 26)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Volume riscaldato dal " & vbCrLf & "sistema di back up"
        Me.Label8.TextAlign = ContentAlignment.MiddleRight
        '
        'grpVolBu
        '
        Me.grpVolBu.Controls.Add(Me.Label9)
        Me.grpVolBu.Controls.Add(Me.txtVolBuW)
        Me.grpVolBu.Controls.Add(Me.Label24)
        Me.grpVolBu.Controls.Add(Me.Label25)
        Me.grpVolBu.Controls.Add(Me.txtVolBuH)
        Me.grpVolBu.Controls.Add(Me.Label26)
        Me.grpVolBu.ForeColor = Color.Black
        Me.grpVolBu.Location = New Point(184, 3)
        Me.grpVolBu.Name = "grpVolBu"
        Me.grpVolBu.Size = New Size(154, 113)
        Me.grpVolBu.TabIndex = 23
        Me.grpVolBu.TabStop = False
        Me.grpVolBu.Text = "Volume riscaldato dal sistema di back up"
        Me.grpVolBu.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New Point(134, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New Size(9, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "l"
        '
        'txtVolBuW
        '
        Me.txtVolBuW.Location = New Point(78, 69)
        Me.txtVolBuW.Name = "txtVolBuW"
        Me.txtVolBuW.Size = New Size(50, 20)
        Me.txtVolBuW.TabIndex = 25
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New Point(28, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New Size(48, 26)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "dedicato" & vbCrLf & "all'ACS"
        Me.Label24.TextAlign = ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New Point(134, 38)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New Size(9, 13)
        Me.Label25.TabIndex = 23
        Me.Label25.Text = "l"
        '
        'txtVolBuH
        '
        Me.txtVolBuH.Location = New Point(78, 34)
        Me.txtVolBuH.Name = "txtVolBuH"
        Me.txtVolBuH.Size = New Size(50, 20)
        Me.txtVolBuH.TabIndex = 22
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New Point(4, 31)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New Size(72, 26)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "dedicato al" & vbCrLf & "riscaldamento"
        Me.Label26.TextAlign = ContentAlignment.MiddleRight
        '
        'chkTubIso
        '
        Me.chkTubIso.AutoSize = True
        Me.chkTubIso.Location = New Point(18, 70)
        Me.chkTubIso.Name = "chkTubIso"
        Me.chkTubIso.Size = New Size(105, 17)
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
        Me.GroupBox4.Location = New Point(24, 228)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New Size(628, 267)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Accumulo ad acqua"
        '
        'BtnInfo
        '
        Me.BtnInfo.BackgroundImage = My.Resources.Resources.info
        Me.BtnInfo.BackgroundImageLayout = ImageLayout.Center
        Me.BtnInfo.Location = New Point(44, 46)
        Me.BtnInfo.Name = "BtnInfo"
        Me.BtnInfo.Size = New Size(24, 24)
        Me.BtnInfo.SizeMode = PictureBoxSizeMode.AutoSize
        Me.BtnInfo.TabIndex = 103
        Me.BtnInfo.TabStop = False
        '
        'rbtAccPav
        '
        Me.rbtAccPav.AutoSize = True
        Me.rbtAccPav.Location = New Point(18, 80)
        Me.rbtAccPav.Name = "rbtAccPav"
        Me.rbtAccPav.Size = New Size(216, 17)
        Me.rbtAccPav.TabIndex = 1
        Me.rbtAccPav.Tag = "0"
        Me.rbtAccPav.Text = "Sistema diretto (riscaldamento a pannelli)"
        Me.rbtAccPav.UseVisualStyleBackColor = True
        '
        'rbtAccAcc
        '
        Me.rbtAccAcc.AutoSize = True
        Me.rbtAccAcc.Location = New Point(18, 30)
        Me.rbtAccAcc.Name = "rbtAccAcc"
        Me.rbtAccAcc.Size = New Size(172, 17)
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
        Me.pnlAcc.Location = New Point(234, 10)
        Me.pnlAcc.Name = "pnlAcc"
        Me.pnlAcc.Size = New Size(379, 102)
        Me.pnlAcc.TabIndex = 27
        Me.pnlAcc.Visible = False
        '
        'chkVol
        '
        Me.chkVol.AutoSize = True
        Me.chkVol.Location = New Point(54, 12)
        Me.chkVol.Name = "chkVol"
        Me.chkVol.Size = New Size(150, 17)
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
        Me.pnlVol.Location = New Point(15, 44)
        Me.pnlVol.Name = "pnlVol"
        Me.pnlVol.Size = New Size(171, 43)
        Me.pnlVol.TabIndex = 22
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New Point(141, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New Size(9, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "l"
        '
        'txtVol
        '
        Me.txtVol.Location = New Point(89, 10)
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Size = New Size(50, 20)
        Me.txtVol.TabIndex = 19
        '
        'Label19
        '
        Me.Label19.Location = New Point(5, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New Size(71, 26)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Volume dell'accumulo"
        Me.Label19.TextAlign = ContentAlignment.MiddleRight
        '
        'grpVol
        '
        Me.grpVol.Controls.Add(Me.Label22)
        Me.grpVol.Controls.Add(Me.txtVolW)
        Me.grpVol.Controls.Add(Me.Label23)
        Me.grpVol.Controls.Add(Me.Label20)
        Me.grpVol.Controls.Add(Me.txtVolH)
        Me.grpVol.Controls.Add(Me.Label21)
        Me.grpVol.ForeColor = Color.Black
        Me.grpVol.Location = New Point(220, 12)
        Me.grpVol.Name = "grpVol"
        Me.grpVol.Size = New Size(156, 87)
        Me.grpVol.TabIndex = 21
        Me.grpVol.TabStop = False
        Me.grpVol.Text = "Volume dell'accumulo"
        Me.grpVol.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New Point(130, 57)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New Size(9, 13)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "l"
        '
        'txtVolW
        '
        Me.txtVolW.Location = New Point(78, 54)
        Me.txtVolW.Name = "txtVolW"
        Me.txtVolW.Size = New Size(50, 20)
        Me.txtVolW.TabIndex = 25
        '
        'Label23
        '
        Me.Label23.Location = New Point(21, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New Size(51, 26)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "dedicato all'ACS"
        Me.Label23.TextAlign = ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New Point(130, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New Size(9, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "l"
        '
        'txtVolH
        '
        Me.txtVolH.Location = New Point(78, 19)
        Me.txtVolH.Name = "txtVolH"
        Me.txtVolH.Size = New Size(50, 20)
        Me.txtVolH.TabIndex = 22
        '
        'Label21
        '
        Me.Label21.Location = New Point(4, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New Size(73, 26)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "dedicato al riscaldamento"
        Me.Label21.TextAlign = ContentAlignment.MiddleRight
        '
        'LblAccum
        '
        Me.LblAccum.AutoSize = True
        Me.LblAccum.ForeColor = Color.Gray
        Me.LblAccum.Location = New Point(69, 44)
        Me.LblAccum.Name = "LblAccum"
        Me.LblAccum.Size = New Size(122, 26)
        Me.LblAccum.TabIndex = 102
        Me.LblAccum.Text = "Inserire l'accumulatore" & vbCrLf & "nella sezione 'Accumulo'"
        Me.LblAccum.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New Point(607, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New Size(18, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "m²"
        '
        'txtAreaST
        '
        Me.txtAreaST.Location = New Point(556, 88)
        Me.txtAreaST.Name = "txtAreaST"
        Me.txtAreaST.Size = New Size(50, 20)
        Me.txtAreaST.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New Point(380, 91)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New Size(163, 13)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "Superficie di apertura dei pannelli"
        Me.Label18.TextAlign = ContentAlignment.MiddleLeft
        '
        'cboColl
        '
        Me.cboColl.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cboColl.FormattingEnabled = True
        Me.cboColl.Items.AddRange(New Object() {"Tubi sottovuoto con assorbitore piatto", "Tubi sottovuoto con assorbitore circolare", "Piano vetrato", "Piano non vetrato"})
        Me.cboColl.Location = New Point(24, 88)
        Me.cboColl.Name = "cboColl"
        Me.cboColl.Size = New Size(270, 21)
        Me.cboColl.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New Point(21, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New Size(85, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Tipo di collettore"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = Color.White
        Me.GroupBox3.Controls.Add(Me.pnlPaux)
        Me.GroupBox3.Controls.Add(Me.GroupBox8)
        Me.GroupBox3.Location = New Point(663, 228)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New Size(157, 267)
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
        Me.pnlPaux.Location = New Point(10, 105)
        Me.pnlPaux.Name = "pnlPaux"
        Me.pnlPaux.Size = New Size(137, 135)
        Me.pnlPaux.TabIndex = 32
        Me.pnlPaux.Visible = False
        '
        'chkCalcWaux
        '
        Me.chkCalcWaux.AutoSize = True
        Me.chkCalcWaux.Location = New Point(7, 80)
        Me.chkCalcWaux.Name = "chkCalcWaux"
        Me.chkCalcWaux.Size = New Size(101, 30)
        Me.chkCalcWaux.TabIndex = 31
        Me.chkCalcWaux.Text = "Stima potenza" & vbCrLf & "da area pannelli"
        Me.chkCalcWaux.UseVisualStyleBackColor = True
        '
        'txtPstAux
        '
        Me.txtPstAux.Location = New Point(56, 45)
        Me.txtPstAux.Name = "txtPstAux"
        Me.txtPstAux.Size = New Size(50, 20)
        Me.txtPstAux.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(86, 26)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Potenza elettrica" & vbCrLf & "dei circolatori"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New Point(112, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Size(18, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "W"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rbtCircForz)
        Me.GroupBox8.Controls.Add(Me.rbtCircNat)
        Me.GroupBox8.Location = New Point(10, 15)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New Size(137, 84)
        Me.GroupBox8.TabIndex = 30
        Me.GroupBox8.TabStop = False
        '
        'rbtCircForz
        '
        Me.rbtCircForz.AutoSize = True
        Me.rbtCircForz.Location = New Point(6, 44)
        Me.rbtCircForz.Name = "rbtCircForz"
        Me.rbtCircForz.Size = New Size(117, 17)
        Me.rbtCircForz.TabIndex = 1
        Me.rbtCircForz.TabStop = True
        Me.rbtCircForz.Tag = "1"
        Me.rbtCircForz.Text = "Circolazione forzata"
        Me.rbtCircForz.UseVisualStyleBackColor = True
        '
        'rbtCircNat
        '
        Me.rbtCircNat.AutoSize = True
        Me.rbtCircNat.Location = New Point(6, 19)
        Me.rbtCircNat.Name = "rbtCircNat"
        Me.rbtCircNat.Size = New Size(123, 17)
        Me.rbtCircNat.TabIndex = 0
        Me.rbtCircNat.TabStop = True
        Me.rbtCircNat.Tag = "0"
        Me.rbtCircNat.Text = "Circolazione naturale"
        Me.rbtCircNat.UseVisualStyleBackColor = True
        '
        'btnAnn
        '
        Me.btnAnn.Location = New Point(740, 70)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New Size(80, 40)
        Me.btnAnn.TabIndex = 113
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New Point(740, 24)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New Size(80, 40)
        Me.btnOK.TabIndex = 112
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescr
        '
        Me.txtDescr.Location = New Point(98, 24)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.ScrollBars = ScrollBars.Vertical
        Me.txtDescr.Size = New Size(420, 20)
        Me.txtDescr.TabIndex = 114
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New Point(21, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(62, 13)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "Descrizione"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New Point(669, 177)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New Size(136, 13)
        Me.Label70.TabIndex = 120
        Me.Label70.Text = "Rendimento di generazione"
        '
        'lblEtaGn
        '
        Me.lblEtaGn.BackColor = SystemColors.Control
        Me.lblEtaGn.BorderStyle = BorderStyle.Fixed3D
        Me.lblEtaGn.Location = New Point(724, 192)
        Me.lblEtaGn.Name = "lblEtaGn"
        Me.lblEtaGn.Size = New Size(50, 20)
        Me.lblEtaGn.TabIndex = 119
        Me.lblEtaGn.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New Point(780, 147)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New Size(24, 13)
        Me.Label31.TabIndex = 118
        Me.Label31.Text = "kW"
        '
        'lblPhiPn
        '
        Me.lblPhiPn.AutoSize = True
        Me.lblPhiPn.Location = New Point(672, 115)
        Me.lblPhiPn.Name = "lblPhiPn"
        Me.lblPhiPn.Size = New Size(102, 26)
        Me.lblPhiPn.TabIndex = 116
        Me.lblPhiPn.Text = "Potenza media" & vbCrLf & "prodotta dai pannelli" & vbCrLf
        '
        'lblPhi
        '
        Me.lblPhi.BackColor = SystemColors.Control
        Me.lblPhi.BorderStyle = BorderStyle.Fixed3D
        Me.lblPhi.Location = New Point(724, 143)
        Me.lblPhi.Name = "lblPhi"
        Me.lblPhi.Size = New Size(50, 20)
        Me.lblPhi.TabIndex = 121
        Me.lblPhi.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtCatasto
        '
        Me.txtCatasto.Location = New Point(652, 42)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New Size(80, 20)
        Me.txtCatasto.TabIndex = 151
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New Point(522, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New Size(124, 26)
        Me.Label32.TabIndex = 150
        Me.Label32.Text = "Codice catasto regionale" & vbCrLf & "impianti termici"
        Me.Label32.TextAlign = ContentAlignment.MiddleRight
        '
        'txtAnno
        '
        Me.txtAnno.Location = New Point(652, 10)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New Size(50, 20)
        Me.txtAnno.TabIndex = 149
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New Point(543, 13)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New Size(103, 13)
        Me.Label33.TabIndex = 148
        Me.Label33.Text = "Anno di installazione"
        Me.Label33.TextAlign = ContentAlignment.MiddleRight
        '
        'FrmSolTermProg
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = Color.White
        Me.ClientSize = New Size(830, 501)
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
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtAreaST)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboColl)
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmSolTermProg"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Solare termico"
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
        CType(Me.BtnInfo, ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAcc.ResumeLayout(False)
        Me.pnlAcc.PerformLayout()
        Me.pnlVol.ResumeLayout(False)
        Me.pnlVol.PerformLayout()
        Me.grpVol.ResumeLayout(False)
        Me.grpVol.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.pnlPaux.ResumeLayout(False)
        Me.pnlPaux.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboColl As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtEta0 As TextBox
    Friend WithEvents txtA2 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtA1 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents txtAreaST As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents grpVol As GroupBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtVolW As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtVolH As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents txtVol As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents pnlVol As Panel
    Friend WithEvents chkVol As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents rbtAccPav As RadioButton
    Friend WithEvents rbtAccAcc As RadioButton
    Friend WithEvents grpBu As GroupBox
    Friend WithEvents rbtRisc2 As RadioButton
    Friend WithEvents rbtRisc1 As RadioButton
    Friend WithEvents rbtRisc0 As RadioButton
    Friend WithEvents Label7 As Label
    Friend WithEvents txtPstAux As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents txtBeta As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents rbtCircNat As RadioButton
    Friend WithEvents rbtCircForz As RadioButton
    Friend WithEvents pnlPaux As Panel
    Friend WithEvents grpParColl As GroupBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents txtEtaLoop As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents txtIAM As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtGamma As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnAnn As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents txtDescr As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents pnlAcc As Panel
    Friend WithEvents rbtRisc3 As RadioButton
    Friend WithEvents pnlVolBU As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents txtVolBu As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents grpVolBu As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtVolBuW As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents txtVolBuH As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents pnlBu As Panel
    Friend WithEvents chkTubIso As CheckBox
    Friend WithEvents btnCalcEtaLoop As Button
    Friend WithEvents chkCalcWaux As CheckBox
    Friend WithEvents chkUbic As CheckBox
    Friend WithEvents Label70 As Label
    Friend WithEvents lblEtaGn As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents lblPhiPn As Label
    Friend WithEvents lblPhi As Label
    Friend WithEvents LblAccum As Label
    Friend WithEvents txtCatasto As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtAnno As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents BtnInfo As PictureBox
End Class
