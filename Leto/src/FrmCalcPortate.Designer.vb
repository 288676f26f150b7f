<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCalcPortate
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
        Me.GrpEsp = New System.Windows.Forms.GroupBox()
        Me.RbtEspMult = New System.Windows.Forms.RadioButton()
        Me.RbtEspUna = New System.Windows.Forms.RadioButton()
        Me.grpScherm = New System.Windows.Forms.GroupBox()
        Me.RbtScherm3 = New System.Windows.Forms.RadioButton()
        Me.RbtScherm2 = New System.Windows.Forms.RadioButton()
        Me.RbtScherm1 = New System.Windows.Forms.RadioButton()
        Me.grpPerm = New System.Windows.Forms.GroupBox()
        Me.RbtPerm3 = New System.Windows.Forms.RadioButton()
        Me.RbtPerm2 = New System.Windows.Forms.RadioButton()
        Me.RbtPerm1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PnlAreaFacc2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtAreaD = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtAreaB = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtAreaC = New System.Windows.Forms.TextBox()
        Me.TxtAreaA = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GrdQvOpen = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PnlAltFacc2 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtH2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtH12 = New System.Windows.Forms.TextBox()
        Me.TxtH1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PnlQvComb = New System.Windows.Forms.Panel()
        Me.TxtQvComb = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PnlHg = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtHg = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GrdQv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpQvtransf = New System.Windows.Forms.GroupBox()
        Me.BtnAddTransf = New System.Windows.Forms.Button()
        Me.GrdQvTransf = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GrpQvSupExh = New System.Windows.Forms.GroupBox()
        Me.TxtQveExt = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtQveSup = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GrpEsp.SuspendLayout()
        Me.grpScherm.SuspendLayout()
        Me.grpPerm.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PnlAreaFacc2.SuspendLayout()
        CType(Me.GrdQvOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.PnlAltFacc2.SuspendLayout()
        Me.PnlQvComb.SuspendLayout()
        Me.PnlHg.SuspendLayout()
        CType(Me.GrdQv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpQvtransf.SuspendLayout()
        CType(Me.GrdQvTransf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpQvSupExh.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpEsp
        '
        Me.GrpEsp.Controls.Add(Me.RbtEspMult)
        Me.GrpEsp.Controls.Add(Me.RbtEspUna)
        Me.GrpEsp.Location = New System.Drawing.Point(5, 6)
        Me.GrpEsp.Name = "GrpEsp"
        Me.GrpEsp.Size = New System.Drawing.Size(195, 65)
        Me.GrpEsp.TabIndex = 65
        Me.GrpEsp.TabStop = False
        '
        'RbtEspMult
        '
        Me.RbtEspMult.AutoSize = True
        Me.RbtEspMult.Location = New System.Drawing.Point(16, 45)
        Me.RbtEspMult.Name = "RbtEspMult"
        Me.RbtEspMult.Size = New System.Drawing.Size(153, 17)
        Me.RbtEspMult.TabIndex = 1
        Me.RbtEspMult.TabStop = True
        Me.RbtEspMult.Tag = "1"
        Me.RbtEspMult.Text = "Più di una facciata esposta"
        Me.RbtEspMult.UseVisualStyleBackColor = True
        '
        'RbtEspUna
        '
        Me.RbtEspUna.AutoSize = True
        Me.RbtEspUna.Location = New System.Drawing.Point(16, 21)
        Me.RbtEspUna.Name = "RbtEspUna"
        Me.RbtEspUna.Size = New System.Drawing.Size(148, 17)
        Me.RbtEspUna.TabIndex = 0
        Me.RbtEspUna.TabStop = True
        Me.RbtEspUna.Tag = "0"
        Me.RbtEspUna.Text = "Solo una facciata esposta"
        Me.RbtEspUna.UseVisualStyleBackColor = True
        '
        'grpScherm
        '
        Me.grpScherm.Controls.Add(Me.RbtScherm3)
        Me.grpScherm.Controls.Add(Me.RbtScherm2)
        Me.grpScherm.Controls.Add(Me.RbtScherm1)
        Me.grpScherm.Location = New System.Drawing.Point(210, 6)
        Me.grpScherm.Name = "grpScherm"
        Me.grpScherm.Size = New System.Drawing.Size(161, 104)
        Me.grpScherm.TabIndex = 64
        Me.grpScherm.TabStop = False
        Me.grpScherm.Tag = ""
        Me.grpScherm.Text = "Schermatura"
        '
        'RbtScherm3
        '
        Me.RbtScherm3.AutoSize = True
        Me.RbtScherm3.Location = New System.Drawing.Point(5, 69)
        Me.RbtScherm3.Name = "RbtScherm3"
        Me.RbtScherm3.Size = New System.Drawing.Size(130, 17)
        Me.RbtScherm3.TabIndex = 2
        Me.RbtScherm3.TabStop = True
        Me.RbtScherm3.Tag = "3"
        Me.RbtScherm3.Text = "Fortemente schermato"
        Me.RbtScherm3.UseVisualStyleBackColor = True
        '
        'RbtScherm2
        '
        Me.RbtScherm2.AutoSize = True
        Me.RbtScherm2.Location = New System.Drawing.Point(5, 45)
        Me.RbtScherm2.Name = "RbtScherm2"
        Me.RbtScherm2.Size = New System.Drawing.Size(115, 17)
        Me.RbtScherm2.TabIndex = 1
        Me.RbtScherm2.TabStop = True
        Me.RbtScherm2.Tag = "2"
        Me.RbtScherm2.Text = "Media schermatura"
        Me.RbtScherm2.UseVisualStyleBackColor = True
        '
        'RbtScherm1
        '
        Me.RbtScherm1.AutoSize = True
        Me.RbtScherm1.Location = New System.Drawing.Point(5, 21)
        Me.RbtScherm1.Name = "RbtScherm1"
        Me.RbtScherm1.Size = New System.Drawing.Size(128, 17)
        Me.RbtScherm1.TabIndex = 0
        Me.RbtScherm1.TabStop = True
        Me.RbtScherm1.Tag = "1"
        Me.RbtScherm1.Text = "Nessuna schermatura"
        Me.RbtScherm1.UseVisualStyleBackColor = True
        '
        'grpPerm
        '
        Me.grpPerm.Controls.Add(Me.RbtPerm3)
        Me.grpPerm.Controls.Add(Me.RbtPerm2)
        Me.grpPerm.Controls.Add(Me.RbtPerm1)
        Me.grpPerm.Location = New System.Drawing.Point(377, 6)
        Me.grpPerm.Name = "grpPerm"
        Me.grpPerm.Size = New System.Drawing.Size(143, 104)
        Me.grpPerm.TabIndex = 63
        Me.grpPerm.TabStop = False
        Me.grpPerm.Text = "Permeabilità dell'involucro"
        '
        'RbtPerm3
        '
        Me.RbtPerm3.AutoSize = True
        Me.RbtPerm3.Location = New System.Drawing.Point(36, 69)
        Me.RbtPerm3.Name = "RbtPerm3"
        Me.RbtPerm3.Size = New System.Drawing.Size(43, 17)
        Me.RbtPerm3.TabIndex = 2
        Me.RbtPerm3.TabStop = True
        Me.RbtPerm3.Tag = "3"
        Me.RbtPerm3.Text = "Alta"
        Me.RbtPerm3.UseVisualStyleBackColor = True
        '
        'RbtPerm2
        '
        Me.RbtPerm2.AutoSize = True
        Me.RbtPerm2.Location = New System.Drawing.Point(36, 45)
        Me.RbtPerm2.Name = "RbtPerm2"
        Me.RbtPerm2.Size = New System.Drawing.Size(54, 17)
        Me.RbtPerm2.TabIndex = 1
        Me.RbtPerm2.TabStop = True
        Me.RbtPerm2.Tag = "2"
        Me.RbtPerm2.Text = "Media"
        Me.RbtPerm2.UseVisualStyleBackColor = True
        '
        'RbtPerm1
        '
        Me.RbtPerm1.AutoSize = True
        Me.RbtPerm1.Location = New System.Drawing.Point(36, 21)
        Me.RbtPerm1.Name = "RbtPerm1"
        Me.RbtPerm1.Size = New System.Drawing.Size(54, 17)
        Me.RbtPerm1.TabIndex = 0
        Me.RbtPerm1.TabStop = True
        Me.RbtPerm1.Tag = "1"
        Me.RbtPerm1.Text = "Bassa"
        Me.RbtPerm1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PnlAreaFacc2)
        Me.GroupBox1.Controls.Add(Me.TxtAreaA)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(238, 160)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Aree delle aperture per facciata in senso orario o antiorario  a partire dalla pi" & _
    "ù estesa"
        '
        'PnlAreaFacc2
        '
        Me.PnlAreaFacc2.Controls.Add(Me.Label8)
        Me.PnlAreaFacc2.Controls.Add(Me.TxtAreaD)
        Me.PnlAreaFacc2.Controls.Add(Me.Label9)
        Me.PnlAreaFacc2.Controls.Add(Me.Label5)
        Me.PnlAreaFacc2.Controls.Add(Me.TxtAreaB)
        Me.PnlAreaFacc2.Controls.Add(Me.Label6)
        Me.PnlAreaFacc2.Controls.Add(Me.Label4)
        Me.PnlAreaFacc2.Controls.Add(Me.Label7)
        Me.PnlAreaFacc2.Controls.Add(Me.TxtAreaC)
        Me.PnlAreaFacc2.Location = New System.Drawing.Point(17, 69)
        Me.PnlAreaFacc2.Name = "PnlAreaFacc2"
        Me.PnlAreaFacc2.Size = New System.Drawing.Size(208, 82)
        Me.PnlAreaFacc2.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(150, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "m²"
        '
        'TxtAreaD
        '
        Me.TxtAreaD.Location = New System.Drawing.Point(94, 56)
        Me.TxtAreaD.Name = "TxtAreaD"
        Me.TxtAreaD.Size = New System.Drawing.Size(50, 20)
        Me.TxtAreaD.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(31, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Facciata d"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Facciata b"
        '
        'TxtAreaB
        '
        Me.TxtAreaB.Location = New System.Drawing.Point(94, 4)
        Me.TxtAreaB.Name = "TxtAreaB"
        Me.TxtAreaB.Size = New System.Drawing.Size(50, 20)
        Me.TxtAreaB.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(150, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "m²"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(150, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "m²"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(31, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Facciata c"
        '
        'TxtAreaC
        '
        Me.TxtAreaC.Location = New System.Drawing.Point(94, 30)
        Me.TxtAreaC.Name = "TxtAreaC"
        Me.TxtAreaC.Size = New System.Drawing.Size(50, 20)
        Me.TxtAreaC.TabIndex = 8
        '
        'TxtAreaA
        '
        Me.TxtAreaA.Location = New System.Drawing.Point(111, 47)
        Me.TxtAreaA.Name = "TxtAreaA"
        Me.TxtAreaA.Size = New System.Drawing.Size(50, 20)
        Me.TxtAreaA.TabIndex = 2
        Me.TxtAreaA.Tag = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Facciata a"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(167, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "m²"
        '
        'GrdQvOpen
        '
        Me.GrdQvOpen.AllowUserToAddRows = False
        Me.GrdQvOpen.AllowUserToDeleteRows = False
        Me.GrdQvOpen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdQvOpen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdQvOpen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdQvOpen.DefaultCellStyle = DataGridViewCellStyle1
        Me.GrdQvOpen.Location = New System.Drawing.Point(6, 189)
        Me.GrdQvOpen.Name = "GrdQvOpen"
        Me.GrdQvOpen.ReadOnly = True
        Me.GrdQvOpen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdQvOpen.Size = New System.Drawing.Size(500, 118)
        Me.GrdQvOpen.TabIndex = 67
        '
        'Column1
        '
        Me.Column1.HeaderText = "termiche"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 80
        '
        'Column2
        '
        Me.Column2.HeaderText = "indotte dal vento"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "totali"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(5, 436)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(80, 40)
        Me.BtnOk.TabIndex = 72
        Me.BtnOk.Text = "OK"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtH1)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.PnlAltFacc2)
        Me.GroupBox2.Location = New System.Drawing.Point(255, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(251, 160)
        Me.GroupBox2.TabIndex = 73
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Altezza delle aperture"
        '
        'PnlAltFacc2
        '
        Me.PnlAltFacc2.Controls.Add(Me.Label12)
        Me.PnlAltFacc2.Controls.Add(Me.TxtH2)
        Me.PnlAltFacc2.Controls.Add(Me.Label20)
        Me.PnlAltFacc2.Controls.Add(Me.Label18)
        Me.PnlAltFacc2.Controls.Add(Me.TxtH12)
        Me.PnlAltFacc2.Controls.Add(Me.Label19)
        Me.PnlAltFacc2.Location = New System.Drawing.Point(3, 60)
        Me.PnlAltFacc2.Name = "PnlAltFacc2"
        Me.PnlAltFacc2.Size = New System.Drawing.Size(243, 94)
        Me.PnlAltFacc2.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(164, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Altezza media aperture facciata 2"
        '
        'TxtH2
        '
        Me.TxtH2.Location = New System.Drawing.Point(170, 17)
        Me.TxtH2.Name = "TxtH2"
        Me.TxtH2.Size = New System.Drawing.Size(50, 20)
        Me.TxtH2.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(4, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(163, 39)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Differenza di altezza media" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dei centroidi " & _
    " delle aperture" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della facciata 1 e della facciata 2"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtH12
        '
        Me.TxtH12.Location = New System.Drawing.Point(170, 61)
        Me.TxtH12.Name = "TxtH12"
        Me.TxtH12.Size = New System.Drawing.Size(50, 20)
        Me.TxtH12.TabIndex = 8
        '
        'TxtH1
        '
        Me.TxtH1.Location = New System.Drawing.Point(173, 33)
        Me.TxtH1.Name = "TxtH1"
        Me.TxtH1.Size = New System.Drawing.Size(50, 20)
        Me.TxtH1.TabIndex = 2
        Me.TxtH1.Tag = "1"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 36)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(164, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Altezza media aperture facciata 1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(229, 36)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "m"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(225, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "m"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(225, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "m"
        '
        'PnlQvComb
        '
        Me.PnlQvComb.Controls.Add(Me.TxtQvComb)
        Me.PnlQvComb.Controls.Add(Me.Label13)
        Me.PnlQvComb.Controls.Add(Me.Label16)
        Me.PnlQvComb.Location = New System.Drawing.Point(309, 434)
        Me.PnlQvComb.Name = "PnlQvComb"
        Me.PnlQvComb.Size = New System.Drawing.Size(195, 35)
        Me.PnlQvComb.TabIndex = 78
        Me.PnlQvComb.Visible = False
        '
        'TxtQvComb
        '
        Me.TxtQvComb.Location = New System.Drawing.Point(107, 7)
        Me.TxtQvComb.Name = "TxtQvComb"
        Me.TxtQvComb.Size = New System.Drawing.Size(50, 20)
        Me.TxtQvComb.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(37, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 26)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Flusso per" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "combustione"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(163, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 13)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "m³/h"
        '
        'PnlHg
        '
        Me.PnlHg.Controls.Add(Me.Label17)
        Me.PnlHg.Controls.Add(Me.TxtHg)
        Me.PnlHg.Controls.Add(Me.Label21)
        Me.PnlHg.Location = New System.Drawing.Point(5, 75)
        Me.PnlHg.Name = "PnlHg"
        Me.PnlHg.Size = New System.Drawing.Size(195, 35)
        Me.PnlHg.TabIndex = 77
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(163, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 72
        Me.Label17.Text = "m"
        '
        'TxtHg
        '
        Me.TxtHg.Location = New System.Drawing.Point(107, 9)
        Me.TxtHg.Name = "TxtHg"
        Me.TxtHg.Size = New System.Drawing.Size(50, 20)
        Me.TxtHg.TabIndex = 71
        Me.TxtHg.Tag = "1"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 26)
        Me.Label21.TabIndex = 70
        Me.Label21.Text = "Altezza media al di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sopra del terreno"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrdQv
        '
        Me.GrdQv.AllowUserToAddRows = False
        Me.GrdQv.AllowUserToDeleteRows = False
        Me.GrdQv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdQv.ColumnHeadersHeight = 34
        Me.GrdQv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdQv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.GrdQv.Location = New System.Drawing.Point(532, 305)
        Me.GrdQv.Name = "GrdQv"
        Me.GrdQv.ReadOnly = True
        Me.GrdQv.RowHeadersWidth = 200
        Me.GrdQv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdQv.Size = New System.Drawing.Size(316, 171)
        Me.GrdQv.TabIndex = 79
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.HeaderText = "Portate d'aria [m³/h]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'GrpQvtransf
        '
        Me.GrpQvtransf.Controls.Add(Me.BtnAddTransf)
        Me.GrpQvtransf.Controls.Add(Me.GrdQvTransf)
        Me.GrpQvtransf.Location = New System.Drawing.Point(526, 116)
        Me.GrpQvtransf.Name = "GrpQvtransf"
        Me.GrpQvtransf.Size = New System.Drawing.Size(330, 179)
        Me.GrpQvtransf.TabIndex = 80
        Me.GrpQvtransf.TabStop = False
        Me.GrpQvtransf.Text = "Flussi da altri ambienti"
        '
        'BtnAddTransf
        '
        Me.BtnAddTransf.Location = New System.Drawing.Point(6, 19)
        Me.BtnAddTransf.Name = "BtnAddTransf"
        Me.BtnAddTransf.Size = New System.Drawing.Size(80, 34)
        Me.BtnAddTransf.TabIndex = 1
        Me.BtnAddTransf.Text = "+"
        Me.BtnAddTransf.UseVisualStyleBackColor = True
        '
        'GrdQvTransf
        '
        Me.GrdQvTransf.AllowUserToAddRows = False
        Me.GrdQvTransf.AllowUserToDeleteRows = False
        Me.GrdQvTransf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdQvTransf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdQvTransf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column8, Me.Column9})
        Me.GrdQvTransf.Location = New System.Drawing.Point(6, 19)
        Me.GrdQvTransf.Name = "GrdQvTransf"
        Me.GrdQvTransf.RowHeadersWidth = 81
        Me.GrdQvTransf.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdQvTransf.Size = New System.Drawing.Size(316, 151)
        Me.GrdQvTransf.TabIndex = 0
        '
        'Column7
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column7.HeaderText = "Portata [m³/h]"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 80
        '
        'Column8
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column8.HeaderText = "Temperatura [°C]"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 80
        '
        'Column9
        '
        Me.Column9.HeaderText = "Elimina"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 50
        '
        'GrpQvSupExh
        '
        Me.GrpQvSupExh.Controls.Add(Me.TxtQveExt)
        Me.GrpQvSupExh.Controls.Add(Me.Label36)
        Me.GrpQvSupExh.Controls.Add(Me.Label37)
        Me.GrpQvSupExh.Controls.Add(Me.TxtQveSup)
        Me.GrpQvSupExh.Controls.Add(Me.Label23)
        Me.GrpQvSupExh.Controls.Add(Me.Label35)
        Me.GrpQvSupExh.Location = New System.Drawing.Point(526, 6)
        Me.GrpQvSupExh.Name = "GrpQvSupExh"
        Me.GrpQvSupExh.Size = New System.Drawing.Size(330, 104)
        Me.GrpQvSupExh.TabIndex = 81
        Me.GrpQvSupExh.TabStop = False
        Me.GrpQvSupExh.Text = "Portate di progetto"
        '
        'TxtQveExt
        '
        Me.TxtQveExt.Location = New System.Drawing.Point(180, 65)
        Me.TxtQveExt.Name = "TxtQveExt"
        Me.TxtQveExt.Size = New System.Drawing.Size(50, 20)
        Me.TxtQveExt.TabIndex = 85
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(236, 68)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(29, 13)
        Me.Label36.TabIndex = 84
        Me.Label36.Text = "m³/h"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(66, 69)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(106, 13)
        Me.Label37.TabIndex = 83
        Me.Label37.Text = "Sistema di estrazione"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtQveSup
        '
        Me.TxtQveSup.Location = New System.Drawing.Point(180, 28)
        Me.TxtQveSup.Name = "TxtQveSup"
        Me.TxtQveSup.Size = New System.Drawing.Size(50, 20)
        Me.TxtQveSup.TabIndex = 82
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(236, 31)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 13)
        Me.Label23.TabIndex = 81
        Me.Label23.Text = "m³/h"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(66, 31)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(108, 13)
        Me.Label35.TabIndex = 80
        Me.Label35.Text = "Sistema di immissione"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.GrdQvOpen)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 116)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(515, 314)
        Me.GroupBox3.TabIndex = 82
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Portate attraverso grandi aperture"
        '
        'FrmCalcPortate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 489)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GrpQvSupExh)
        Me.Controls.Add(Me.GrpQvtransf)
        Me.Controls.Add(Me.GrdQv)
        Me.Controls.Add(Me.PnlQvComb)
        Me.Controls.Add(Me.PnlHg)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.GrpEsp)
        Me.Controls.Add(Me.grpScherm)
        Me.Controls.Add(Me.grpPerm)
        Me.Name = "FrmCalcPortate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calcolo portate"
        Me.GrpEsp.ResumeLayout(False)
        Me.GrpEsp.PerformLayout()
        Me.grpScherm.ResumeLayout(False)
        Me.grpScherm.PerformLayout()
        Me.grpPerm.ResumeLayout(False)
        Me.grpPerm.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PnlAreaFacc2.ResumeLayout(False)
        Me.PnlAreaFacc2.PerformLayout()
        CType(Me.GrdQvOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PnlAltFacc2.ResumeLayout(False)
        Me.PnlAltFacc2.PerformLayout()
        Me.PnlQvComb.ResumeLayout(False)
        Me.PnlQvComb.PerformLayout()
        Me.PnlHg.ResumeLayout(False)
        Me.PnlHg.PerformLayout()
        CType(Me.GrdQv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpQvtransf.ResumeLayout(False)
        CType(Me.GrdQvTransf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpQvSupExh.ResumeLayout(False)
        Me.GrpQvSupExh.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpEsp As System.Windows.Forms.GroupBox
    Friend WithEvents RbtEspMult As System.Windows.Forms.RadioButton
    Friend WithEvents RbtEspUna As System.Windows.Forms.RadioButton
    Friend WithEvents grpScherm As System.Windows.Forms.GroupBox
    Friend WithEvents RbtScherm3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtScherm2 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtScherm1 As System.Windows.Forms.RadioButton
    Friend WithEvents grpPerm As System.Windows.Forms.GroupBox
    Friend WithEvents RbtPerm3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtPerm2 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtPerm1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtAreaD As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtAreaC As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtAreaB As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtAreaA As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GrdQvOpen As System.Windows.Forms.DataGridView
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtH1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtH2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtH12 As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PnlQvComb As System.Windows.Forms.Panel
    Friend WithEvents TxtQvComb As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PnlHg As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtHg As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GrdQv As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrpQvtransf As System.Windows.Forms.GroupBox
    Friend WithEvents BtnAddTransf As System.Windows.Forms.Button
    Friend WithEvents GrdQvTransf As System.Windows.Forms.DataGridView
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents GrpQvSupExh As System.Windows.Forms.GroupBox
    Friend WithEvents TxtQveExt As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TxtQveSup As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PnlAreaFacc2 As System.Windows.Forms.Panel
    Friend WithEvents PnlAltFacc2 As System.Windows.Forms.Panel
End Class
