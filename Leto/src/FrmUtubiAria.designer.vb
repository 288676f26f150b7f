<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUtubiAria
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtD = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtLambda = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpTrasm = New System.Windows.Forms.GroupBox()
        Me.chkBcalcD = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDint = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpRett = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSpessIso = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtB = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPsi = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.cboUbic = New System.Windows.Forms.ComboBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkBcalcPsi = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtQv = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grdTheta = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpThetaA = New System.Windows.Forms.GroupBox()
        Me.btnSelTubi = New System.Windows.Forms.Button()
        Me.rbtThetaCond = New System.Windows.Forms.RadioButton()
        Me.lblTempInOut = New System.Windows.Forms.Label()
        Me.rbtThetaProg = New System.Windows.Forms.RadioButton()
        Me.pnlPortata = New System.Windows.Forms.Panel()
        Me.chkUta = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.grdThetaA = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkSol = New System.Windows.Forms.CheckBox()
        Me.grpSol = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtBetaE = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAlpha = New System.Windows.Forms.TextBox()
        Me.rbtCondEstraz = New System.Windows.Forms.RadioButton()
        Me.rbtCondImmiss = New System.Windows.Forms.RadioButton()
        Me.pnlBestraz = New System.Windows.Forms.Panel()
        Me.grpTrasm.SuspendLayout()
        Me.grpRett.SuspendLayout()
        CType(Me.grdTheta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpThetaA.SuspendLayout()
        Me.pnlPortata.SuspendLayout()
        CType(Me.grdThetaA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSol.SuspendLayout()
        Me.pnlBestraz.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 26)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Diametro" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "equivalente esterno"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtD
        '
        Me.txtD.Location = New System.Drawing.Point(167, 20)
        Me.txtD.Name = "txtD"
        Me.txtD.Size = New System.Drawing.Size(50, 20)
        Me.txtD.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(223, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "m"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(219, 188)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "W/m K"
        '
        'txtLambda
        '
        Me.txtLambda.Location = New System.Drawing.Point(167, 185)
        Me.txtLambda.Name = "txtLambda"
        Me.txtLambda.Size = New System.Drawing.Size(50, 20)
        Me.txtLambda.TabIndex = 12
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(74, 181)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 26)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Conduttività dello" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "strato isolante"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(604, 662)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpTrasm
        '
        Me.grpTrasm.Controls.Add(Me.chkBcalcD)
        Me.grpTrasm.Controls.Add(Me.Label3)
        Me.grpTrasm.Controls.Add(Me.txtDint)
        Me.grpTrasm.Controls.Add(Me.Label4)
        Me.grpTrasm.Controls.Add(Me.Label2)
        Me.grpTrasm.Controls.Add(Me.txtD)
        Me.grpTrasm.Controls.Add(Me.Label1)
        Me.grpTrasm.Controls.Add(Me.Label13)
        Me.grpTrasm.Controls.Add(Me.txtLambda)
        Me.grpTrasm.Controls.Add(Me.Label16)
        Me.grpTrasm.Controls.Add(Me.grpRett)
        Me.grpTrasm.Location = New System.Drawing.Point(397, 75)
        Me.grpTrasm.Name = "grpTrasm"
        Me.grpTrasm.Size = New System.Drawing.Size(287, 214)
        Me.grpTrasm.TabIndex = 23
        Me.grpTrasm.TabStop = False
        Me.grpTrasm.Text = "Calcolo trasmittanza lineica"
        Me.grpTrasm.Visible = False
        '
        'chkBcalcD
        '
        Me.chkBcalcD.AutoSize = True
        Me.chkBcalcD.Location = New System.Drawing.Point(18, 82)
        Me.chkBcalcD.Name = "chkBcalcD"
        Me.chkBcalcD.Size = New System.Drawing.Size(128, 17)
        Me.chkBcalcD.TabIndex = 25
        Me.chkBcalcD.Text = "Condotta rettangolare" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkBcalcD.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(223, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "m"
        '
        'txtDint
        '
        Me.txtDint.Location = New System.Drawing.Point(167, 51)
        Me.txtDint.Name = "txtDint"
        Me.txtDint.Size = New System.Drawing.Size(50, 20)
        Me.txtDint.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(65, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 26)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Diametro" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "equivalente interno"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpRett
        '
        Me.grpRett.Controls.Add(Me.Label18)
        Me.grpRett.Controls.Add(Me.txtSpessIso)
        Me.grpRett.Controls.Add(Me.Label19)
        Me.grpRett.Controls.Add(Me.Label17)
        Me.grpRett.Controls.Add(Me.Label6)
        Me.grpRett.Controls.Add(Me.txtB)
        Me.grpRett.Controls.Add(Me.Label5)
        Me.grpRett.Controls.Add(Me.txtA)
        Me.grpRett.Location = New System.Drawing.Point(9, 86)
        Me.grpRett.Name = "grpRett"
        Me.grpRett.Size = New System.Drawing.Size(268, 90)
        Me.grpRett.TabIndex = 26
        Me.grpRett.TabStop = False
        Me.grpRett.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(210, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "m"
        '
        'txtSpessIso
        '
        Me.txtSpessIso.Location = New System.Drawing.Point(158, 62)
        Me.txtSpessIso.Name = "txtSpessIso"
        Me.txtSpessIso.Size = New System.Drawing.Size(50, 20)
        Me.txtSpessIso.TabIndex = 15
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(72, 58)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(76, 26)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Spessore dello" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "strato isolante"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(55, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(93, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Dimensioni interne"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(214, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "m"
        '
        'txtB
        '
        Me.txtB.Location = New System.Drawing.Point(158, 30)
        Me.txtB.Name = "txtB"
        Me.txtB.Size = New System.Drawing.Size(50, 20)
        Me.txtB.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(122, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "m"
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(66, 30)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(50, 20)
        Me.txtA.TabIndex = 5
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(210, 130)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(15, 13)
        Me.Label51.TabIndex = 30
        Me.Label51.Text = "m"
        '
        'txtL
        '
        Me.txtL.Location = New System.Drawing.Point(154, 127)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(50, 20)
        Me.txtL.TabIndex = 29
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(89, 130)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(59, 13)
        Me.Label52.TabIndex = 28
        Me.Label52.Text = "Lunghezza"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(211, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "W/m K"
        '
        'txtPsi
        '
        Me.txtPsi.Location = New System.Drawing.Point(155, 165)
        Me.txtPsi.Name = "txtPsi"
        Me.txtPsi.Size = New System.Drawing.Size(50, 20)
        Me.txtPsi.TabIndex = 26
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(49, 168)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(100, 13)
        Me.Label50.TabIndex = 25
        Me.Label50.Text = "Trasmittanza lineica"
        '
        'cboUbic
        '
        Me.cboUbic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUbic.FormattingEnabled = True
        Me.cboUbic.Items.AddRange(New Object() {"Corrente all'esterno"})
        Me.cboUbic.Location = New System.Drawing.Point(154, 48)
        Me.cboUbic.Name = "cboUbic"
        Me.cboUbic.Size = New System.Drawing.Size(530, 21)
        Me.cboUbic.TabIndex = 24
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(604, 616)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 33
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Posizione della tubazione"
        '
        'chkBcalcPsi
        '
        Me.chkBcalcPsi.AutoSize = True
        Me.chkBcalcPsi.Location = New System.Drawing.Point(292, 160)
        Me.chkBcalcPsi.Name = "chkBcalcPsi"
        Me.chkBcalcPsi.Size = New System.Drawing.Size(86, 30)
        Me.chkBcalcPsi.TabIndex = 36
        Me.chkBcalcPsi.Text = "Trasmittanza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "calcolata"
        Me.chkBcalcPsi.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(158, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "m³/h"
        '
        'txtQv
        '
        Me.txtQv.Location = New System.Drawing.Point(102, 13)
        Me.txtQv.Name = "txtQv"
        Me.txtQv.Size = New System.Drawing.Size(50, 20)
        Me.txtQv.TabIndex = 38
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Portata effettiva"
        '
        'grdTheta
        '
        Me.grdTheta.AllowUserToAddRows = False
        Me.grdTheta.AllowUserToDeleteRows = False
        Me.grdTheta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdTheta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTheta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTheta.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdTheta.Location = New System.Drawing.Point(29, 107)
        Me.grdTheta.Name = "grdTheta"
        Me.grdTheta.ReadOnly = True
        Me.grdTheta.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdTheta.Size = New System.Drawing.Size(268, 332)
        Me.grdTheta.TabIndex = 40
        '
        'Column1
        '
        Me.Column1.HeaderText = "Temp. ingresso [°C]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "Temp. uscita [°C]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 60
        '
        'grpThetaA
        '
        Me.grpThetaA.Controls.Add(Me.btnSelTubi)
        Me.grpThetaA.Controls.Add(Me.rbtThetaCond)
        Me.grpThetaA.Controls.Add(Me.lblTempInOut)
        Me.grpThetaA.Controls.Add(Me.rbtThetaProg)
        Me.grpThetaA.Controls.Add(Me.grdTheta)
        Me.grpThetaA.Location = New System.Drawing.Point(23, 263)
        Me.grpThetaA.Name = "grpThetaA"
        Me.grpThetaA.Size = New System.Drawing.Size(355, 451)
        Me.grpThetaA.TabIndex = 41
        Me.grpThetaA.TabStop = False
        Me.grpThetaA.Text = "Temperatura dell'aria nella condotta"
        '
        'btnSelTubi
        '
        Me.btnSelTubi.Location = New System.Drawing.Point(154, 68)
        Me.btnSelTubi.Name = "btnSelTubi"
        Me.btnSelTubi.Size = New System.Drawing.Size(75, 23)
        Me.btnSelTubi.TabIndex = 44
        Me.btnSelTubi.Text = "Seleziona"
        Me.btnSelTubi.UseVisualStyleBackColor = True
        '
        'rbtThetaCond
        '
        Me.rbtThetaCond.AutoSize = True
        Me.rbtThetaCond.Location = New System.Drawing.Point(43, 71)
        Me.rbtThetaCond.Name = "rbtThetaCond"
        Me.rbtThetaCond.Size = New System.Drawing.Size(105, 17)
        Me.rbtThetaCond.TabIndex = 1
        Me.rbtThetaCond.TabStop = True
        Me.rbtThetaCond.Tag = "0"
        Me.rbtThetaCond.Text = "da altre condotte"
        Me.rbtThetaCond.UseVisualStyleBackColor = True
        '
        'lblTempInOut
        '
        Me.lblTempInOut.AutoSize = True
        Me.lblTempInOut.Location = New System.Drawing.Point(26, 28)
        Me.lblTempInOut.Name = "lblTempInOut"
        Me.lblTempInOut.Size = New System.Drawing.Size(120, 13)
        Me.lblTempInOut.TabIndex = 43
        Me.lblTempInOut.Text = "Temperatura in ingresso"
        '
        'rbtThetaProg
        '
        Me.rbtThetaProg.AutoSize = True
        Me.rbtThetaProg.Location = New System.Drawing.Point(43, 49)
        Me.rbtThetaProg.Name = "rbtThetaProg"
        Me.rbtThetaProg.Size = New System.Drawing.Size(178, 17)
        Me.rbtThetaProg.TabIndex = 0
        Me.rbtThetaProg.TabStop = True
        Me.rbtThetaProg.Tag = "1"
        Me.rbtThetaProg.Text = "di progetto ambiente climatizzato"
        Me.rbtThetaProg.UseVisualStyleBackColor = True
        '
        'pnlPortata
        '
        Me.pnlPortata.Controls.Add(Me.chkUta)
        Me.pnlPortata.Controls.Add(Me.Label7)
        Me.pnlPortata.Controls.Add(Me.txtQv)
        Me.pnlPortata.Controls.Add(Me.Label8)
        Me.pnlPortata.Location = New System.Drawing.Point(53, 190)
        Me.pnlPortata.Name = "pnlPortata"
        Me.pnlPortata.Size = New System.Drawing.Size(338, 67)
        Me.pnlPortata.TabIndex = 42
        '
        'chkUta
        '
        Me.chkUta.AutoSize = True
        Me.chkUta.Location = New System.Drawing.Point(14, 44)
        Me.chkUta.Name = "chkUta"
        Me.chkUta.Size = New System.Drawing.Size(104, 17)
        Me.chkUta.TabIndex = 45
        Me.chkUta.Text = "Collegata a UTA"
        Me.chkUta.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(84, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Descrizione"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(155, 17)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(529, 20)
        Me.txtDescr.TabIndex = 44
        '
        'grdThetaA
        '
        Me.grdThetaA.AllowUserToAddRows = False
        Me.grdThetaA.AllowUserToDeleteRows = False
        Me.grdThetaA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThetaA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaA.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdThetaA.Location = New System.Drawing.Point(397, 370)
        Me.grdThetaA.Name = "grdThetaA"
        Me.grdThetaA.ReadOnly = True
        Me.grdThetaA.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaA.Size = New System.Drawing.Size(201, 332)
        Me.grdThetaA.TabIndex = 45
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Temp. ambiente [°C]"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'chkSol
        '
        Me.chkSol.AutoSize = True
        Me.chkSol.Location = New System.Drawing.Point(404, 291)
        Me.chkSol.Name = "chkSol"
        Me.chkSol.Size = New System.Drawing.Size(208, 17)
        Me.chkSol.TabIndex = 46
        Me.chkSol.Text = "Canale esposto all'irraggiamento solare"
        Me.chkSol.UseVisualStyleBackColor = True
        '
        'grpSol
        '
        Me.grpSol.Controls.Add(Me.Label12)
        Me.grpSol.Controls.Add(Me.Label11)
        Me.grpSol.Controls.Add(Me.txtBetaE)
        Me.grpSol.Controls.Add(Me.Label10)
        Me.grpSol.Controls.Add(Me.txtAlpha)
        Me.grpSol.Location = New System.Drawing.Point(397, 294)
        Me.grpSol.Name = "grpSol"
        Me.grpSol.Size = New System.Drawing.Size(287, 70)
        Me.grpSol.TabIndex = 47
        Me.grpSol.TabStop = False
        Me.grpSol.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(222, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "W/m²K"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(24, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 26)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Adduttanza sulla superficie" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "esterna del canale"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBetaE
        '
        Me.txtBetaE.Location = New System.Drawing.Point(167, 43)
        Me.txtBetaE.Name = "txtBetaE"
        Me.txtBetaE.Size = New System.Drawing.Size(50, 20)
        Me.txtBetaE.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(26, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(139, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Coefficiente di assorbimento"
        '
        'txtAlpha
        '
        Me.txtAlpha.Location = New System.Drawing.Point(167, 15)
        Me.txtAlpha.Name = "txtAlpha"
        Me.txtAlpha.Size = New System.Drawing.Size(50, 20)
        Me.txtAlpha.TabIndex = 5
        '
        'rbtCondEstraz
        '
        Me.rbtCondEstraz.AutoSize = True
        Me.rbtCondEstraz.Location = New System.Drawing.Point(160, 11)
        Me.rbtCondEstraz.Name = "rbtCondEstraz"
        Me.rbtCondEstraz.Size = New System.Drawing.Size(130, 17)
        Me.rbtCondEstraz.TabIndex = 49
        Me.rbtCondEstraz.TabStop = True
        Me.rbtCondEstraz.Tag = "1"
        Me.rbtCondEstraz.Text = "Condotta di estrazione"
        Me.rbtCondEstraz.UseVisualStyleBackColor = True
        '
        'rbtCondImmiss
        '
        Me.rbtCondImmiss.AutoSize = True
        Me.rbtCondImmiss.Location = New System.Drawing.Point(14, 11)
        Me.rbtCondImmiss.Name = "rbtCondImmiss"
        Me.rbtCondImmiss.Size = New System.Drawing.Size(132, 17)
        Me.rbtCondImmiss.TabIndex = 48
        Me.rbtCondImmiss.TabStop = True
        Me.rbtCondImmiss.Tag = "0"
        Me.rbtCondImmiss.Text = "Condotta di immissione"
        Me.rbtCondImmiss.UseVisualStyleBackColor = True
        '
        'pnlBestraz
        '
        Me.pnlBestraz.Controls.Add(Me.rbtCondEstraz)
        Me.pnlBestraz.Controls.Add(Me.rbtCondImmiss)
        Me.pnlBestraz.Location = New System.Drawing.Point(52, 80)
        Me.pnlBestraz.Name = "pnlBestraz"
        Me.pnlBestraz.Size = New System.Drawing.Size(303, 37)
        Me.pnlBestraz.TabIndex = 50
        '
        'frmUtubiAria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(711, 731)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkSol)
        Me.Controls.Add(Me.grpSol)
        Me.Controls.Add(Me.grdThetaA)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.pnlPortata)
        Me.Controls.Add(Me.grpThetaA)
        Me.Controls.Add(Me.chkBcalcPsi)
        Me.Controls.Add(Me.cboUbic)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.txtL)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtPsi)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.grpTrasm)
        Me.Controls.Add(Me.pnlBestraz)
        Me.Name = "frmUtubiAria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Condotte"
        Me.grpTrasm.ResumeLayout(False)
        Me.grpTrasm.PerformLayout()
        Me.grpRett.ResumeLayout(False)
        Me.grpRett.PerformLayout()
        CType(Me.grdTheta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpThetaA.ResumeLayout(False)
        Me.grpThetaA.PerformLayout()
        Me.pnlPortata.ResumeLayout(False)
        Me.pnlPortata.PerformLayout()
        CType(Me.grdThetaA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSol.ResumeLayout(False)
        Me.grpSol.PerformLayout()
        Me.pnlBestraz.ResumeLayout(False)
        Me.pnlBestraz.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtD As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtLambda As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents btnOK As Button
    Friend WithEvents grpTrasm As GroupBox
    Friend WithEvents Label51 As Label
    Friend WithEvents txtL As TextBox
    Friend WithEvents Label52 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txtPsi As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents cboUbic As ComboBox
    Friend WithEvents btnAnnulla As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents chkBcalcPsi As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtDint As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents grpRett As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtB As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtA As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtQv As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents grdTheta As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents grpThetaA As GroupBox
    Friend WithEvents rbtThetaCond As RadioButton
    Friend WithEvents rbtThetaProg As RadioButton
    Friend WithEvents chkBcalcD As CheckBox
    Friend WithEvents pnlPortata As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents txtDescr As TextBox
    Friend WithEvents grdThetaA As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents chkSol As CheckBox
    Friend WithEvents grpSol As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtAlpha As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtBetaE As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtSpessIso As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents rbtCondEstraz As RadioButton
    Friend WithEvents rbtCondImmiss As RadioButton
    Friend WithEvents pnlBestraz As Panel
    Friend WithEvents lblTempInOut As Label
    Friend WithEvents btnSelTubi As Button
    Friend WithEvents chkUta As CheckBox
End Class
