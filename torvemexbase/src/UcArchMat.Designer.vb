<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcArchMat
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlAziende = New System.Windows.Forms.Panel()
        Me.cboAziende = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboCat = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grpMat = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCJ = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtC = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtMu = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSpess = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlLambda = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtLambda = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRho = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlR = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtR = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMassaSup = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkSel = New System.Windows.Forms.CheckBox()
        Me.btnElim = New System.Windows.Forms.Button()
        Me.grdMat = New System.Windows.Forms.DataGridView()
        Me.btnApri = New System.Windows.Forms.Button()
        Me.colCat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSpess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLambda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMassaSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRigDin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pnlAziende.SuspendLayout()
        Me.grpMat.SuspendLayout()
        Me.pnlLambda.SuspendLayout()
        Me.pnlR.SuspendLayout()
        CType(Me.grdMat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlAziende
        '
        Me.pnlAziende.Controls.Add(Me.cboAziende)
        Me.pnlAziende.Controls.Add(Me.Label17)
        Me.pnlAziende.Location = New System.Drawing.Point(67, 40)
        Me.pnlAziende.Name = "pnlAziende"
        Me.pnlAziende.Size = New System.Drawing.Size(271, 31)
        Me.pnlAziende.TabIndex = 31
        '
        'cboAziende
        '
        Me.cboAziende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAziende.FormattingEnabled = True
        Me.cboAziende.Location = New System.Drawing.Point(45, 3)
        Me.cboAziende.Name = "cboAziende"
        Me.cboAziende.Size = New System.Drawing.Size(216, 21)
        Me.cboAziende.TabIndex = 34
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(5, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Fonte"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboCat
        '
        Me.cboCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCat.FormattingEnabled = True
        Me.cboCat.Location = New System.Drawing.Point(112, 10)
        Me.cboCat.Name = "cboCat"
        Me.cboCat.Size = New System.Drawing.Size(216, 21)
        Me.cboCat.TabIndex = 30
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(22, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 13)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Tipo di materiale"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpMat
        '
        Me.grpMat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMat.Controls.Add(Me.Label13)
        Me.grpMat.Controls.Add(Me.btnSalva)
        Me.grpMat.Controls.Add(Me.Label16)
        Me.grpMat.Controls.Add(Me.txtCJ)
        Me.grpMat.Controls.Add(Me.Label14)
        Me.grpMat.Controls.Add(Me.txtC)
        Me.grpMat.Controls.Add(Me.Label15)
        Me.grpMat.Controls.Add(Me.txtMu)
        Me.grpMat.Controls.Add(Me.Label3)
        Me.grpMat.Controls.Add(Me.txtSpess)
        Me.grpMat.Controls.Add(Me.Label2)
        Me.grpMat.Controls.Add(Me.txtDescr)
        Me.grpMat.Controls.Add(Me.Label1)
        Me.grpMat.Controls.Add(Me.pnlLambda)
        Me.grpMat.Controls.Add(Me.pnlR)
        Me.grpMat.ForeColor = System.Drawing.Color.Black
        Me.grpMat.Location = New System.Drawing.Point(11, 450)
        Me.grpMat.Name = "grpMat"
        Me.grpMat.Size = New System.Drawing.Size(795, 228)
        Me.grpMat.TabIndex = 35
        Me.grpMat.TabStop = False
        Me.grpMat.Text = "Dati materiale"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(334, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 26)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Fattore di resistenza al vapore"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSalva
        '
        Me.btnSalva.Location = New System.Drawing.Point(184, 148)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(80, 40)
        Me.btnSalva.TabIndex = 9
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(498, 168)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "J/kgK"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCJ
        '
        Me.txtCJ.Location = New System.Drawing.Point(442, 165)
        Me.txtCJ.Name = "txtCJ"
        Me.txtCJ.Size = New System.Drawing.Size(50, 20)
        Me.txtCJ.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(498, 137)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "kcal/kgK"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC
        '
        Me.txtC.Location = New System.Drawing.Point(442, 133)
        Me.txtC.Name = "txtC"
        Me.txtC.Size = New System.Drawing.Size(50, 20)
        Me.txtC.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(344, 133)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 52)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Calore specifico (inserisci il valore in kcal/kgK oppure in J/kgK)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMu
        '
        Me.txtMu.Location = New System.Drawing.Point(442, 104)
        Me.txtMu.Name = "txtMu"
        Me.txtMu.Size = New System.Drawing.Size(50, 20)
        Me.txtMu.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(498, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "m"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSpess
        '
        Me.txtSpess.Location = New System.Drawing.Point(442, 17)
        Me.txtSpess.Name = "txtSpess"
        Me.txtSpess.Size = New System.Drawing.Size(50, 20)
        Me.txtSpess.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(385, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Spessore"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(14, 48)
        Me.txtDescr.Multiline = True
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(250, 80)
        Me.txtDescr.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione"
        '
        'pnlLambda
        '
        Me.pnlLambda.Controls.Add(Me.Label10)
        Me.pnlLambda.Controls.Add(Me.txtLambda)
        Me.pnlLambda.Controls.Add(Me.Label11)
        Me.pnlLambda.Controls.Add(Me.Label6)
        Me.pnlLambda.Controls.Add(Me.txtRho)
        Me.pnlLambda.Controls.Add(Me.Label7)
        Me.pnlLambda.Location = New System.Drawing.Point(324, 42)
        Me.pnlLambda.Name = "pnlLambda"
        Me.pnlLambda.Size = New System.Drawing.Size(245, 53)
        Me.pnlLambda.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(174, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "W/mK"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLambda
        '
        Me.txtLambda.Location = New System.Drawing.Point(118, 29)
        Me.txtLambda.Name = "txtLambda"
        Me.txtLambda.Size = New System.Drawing.Size(50, 20)
        Me.txtLambda.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(49, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Conduttività"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(174, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "kg/m³"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRho
        '
        Me.txtRho.Location = New System.Drawing.Point(118, 3)
        Me.txtRho.Name = "txtRho"
        Me.txtRho.Size = New System.Drawing.Size(50, 20)
        Me.txtRho.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(69, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Densità"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlR
        '
        Me.pnlR.Controls.Add(Me.Label8)
        Me.pnlR.Controls.Add(Me.txtR)
        Me.pnlR.Controls.Add(Me.Label9)
        Me.pnlR.Controls.Add(Me.Label4)
        Me.pnlR.Controls.Add(Me.txtMassaSup)
        Me.pnlR.Controls.Add(Me.Label5)
        Me.pnlR.Location = New System.Drawing.Point(324, 42)
        Me.pnlR.Name = "pnlR"
        Me.pnlR.Size = New System.Drawing.Size(234, 53)
        Me.pnlR.TabIndex = 2
        Me.pnlR.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(174, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "m²K/W"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtR
        '
        Me.txtR.Location = New System.Drawing.Point(118, 28)
        Me.txtR.Name = "txtR"
        Me.txtR.Size = New System.Drawing.Size(50, 20)
        Me.txtR.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(53, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Resistenza"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(174, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "kg/m²"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMassaSup
        '
        Me.txtMassaSup.Location = New System.Drawing.Point(118, 3)
        Me.txtMassaSup.Name = "txtMassaSup"
        Me.txtMassaSup.Size = New System.Drawing.Size(50, 20)
        Me.txtMassaSup.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Massa superficiale"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSel
        '
        Me.chkSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSel.AutoSize = True
        Me.chkSel.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSel.Location = New System.Drawing.Point(772, 88)
        Me.chkSel.Name = "chkSel"
        Me.chkSel.Size = New System.Drawing.Size(15, 14)
        Me.chkSel.TabIndex = 33
        Me.chkSel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSel.UseVisualStyleBackColor = True
        '
        'btnElim
        '
        Me.btnElim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnElim.Enabled = False
        Me.btnElim.Location = New System.Drawing.Point(726, 24)
        Me.btnElim.Name = "btnElim"
        Me.btnElim.Size = New System.Drawing.Size(80, 40)
        Me.btnElim.TabIndex = 32
        Me.btnElim.Text = "Elimina"
        Me.btnElim.UseVisualStyleBackColor = True
        '
        'grdMat
        '
        Me.grdMat.AllowUserToAddRows = False
        Me.grdMat.AllowUserToDeleteRows = False
        Me.grdMat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMat.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdMat.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdMat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMat.ColumnHeadersHeight = 35
        Me.grdMat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdMat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCat, Me.colDescr, Me.colSpess, Me.colRho, Me.colLambda, Me.colMassaSup, Me.colR, Me.colCp, Me.colMu, Me.colRigDin, Me.colChk})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMat.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdMat.Location = New System.Drawing.Point(11, 77)
        Me.grdMat.Name = "grdMat"
        Me.grdMat.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdMat.Size = New System.Drawing.Size(795, 357)
        Me.grdMat.TabIndex = 34
        '
        'btnApri
        '
        Me.btnApri.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApri.Enabled = False
        Me.btnApri.Location = New System.Drawing.Point(640, 24)
        Me.btnApri.Name = "btnApri"
        Me.btnApri.Size = New System.Drawing.Size(80, 40)
        Me.btnApri.TabIndex = 132
        Me.btnApri.Text = "Apri"
        Me.btnApri.UseVisualStyleBackColor = True
        Me.btnApri.Visible = False
        '
        'colCat
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colCat.DefaultCellStyle = DataGridViewCellStyle2
        Me.colCat.HeaderText = "Tipo"
        Me.colCat.Name = "colCat"
        Me.colCat.ReadOnly = True
        Me.colCat.Visible = False
        Me.colCat.Width = 60
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colDescr.DefaultCellStyle = DataGridViewCellStyle3
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        '
        'colSpess
        '
        DataGridViewCellStyle4.Format = "F4"
        Me.colSpess.DefaultCellStyle = DataGridViewCellStyle4
        Me.colSpess.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.colSpess.Name = "colSpess"
        Me.colSpess.ReadOnly = True
        Me.colSpess.ToolTipText = "Spessore"
        Me.colSpess.Width = 80
        '
        'colRho
        '
        DataGridViewCellStyle5.Format = "F0"
        Me.colRho.DefaultCellStyle = DataGridViewCellStyle5
        Me.colRho.HeaderText = "ρ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m³]"
        Me.colRho.Name = "colRho"
        Me.colRho.ReadOnly = True
        Me.colRho.ToolTipText = "Densità"
        Me.colRho.Width = 80
        '
        'colLambda
        '
        DataGridViewCellStyle6.Format = "F3"
        Me.colLambda.DefaultCellStyle = DataGridViewCellStyle6
        Me.colLambda.HeaderText = "λ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.colLambda.Name = "colLambda"
        Me.colLambda.ReadOnly = True
        Me.colLambda.ToolTipText = "Conduttività"
        Me.colLambda.Width = 80
        '
        'colMassaSup
        '
        DataGridViewCellStyle7.Format = "F1"
        Me.colMassaSup.DefaultCellStyle = DataGridViewCellStyle7
        Me.colMassaSup.HeaderText = "mₛ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m²]"
        Me.colMassaSup.Name = "colMassaSup"
        Me.colMassaSup.ReadOnly = True
        Me.colMassaSup.ToolTipText = "Massa superficiale"
        Me.colMassaSup.Visible = False
        Me.colMassaSup.Width = 80
        '
        'colR
        '
        DataGridViewCellStyle8.Format = "F3"
        Me.colR.DefaultCellStyle = DataGridViewCellStyle8
        Me.colR.HeaderText = "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²K/W]"
        Me.colR.Name = "colR"
        Me.colR.ReadOnly = True
        Me.colR.ToolTipText = "Resistenza"
        Me.colR.Visible = False
        Me.colR.Width = 80
        '
        'colCp
        '
        DataGridViewCellStyle9.Format = "F3"
        Me.colCp.DefaultCellStyle = DataGridViewCellStyle9
        Me.colCp.HeaderText = "cₚ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kcal/kgK]"
        Me.colCp.Name = "colCp"
        Me.colCp.ReadOnly = True
        Me.colCp.ToolTipText = "Calore specifico"
        Me.colCp.Width = 80
        '
        'colMu
        '
        DataGridViewCellStyle10.Format = "F0"
        Me.colMu.DefaultCellStyle = DataGridViewCellStyle10
        Me.colMu.HeaderText = "μ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.colMu.Name = "colMu"
        Me.colMu.ReadOnly = True
        Me.colMu.ToolTipText = "Fattore di resistenza al vapore"
        Me.colMu.Width = 80
        '
        'colRigDin
        '
        DataGridViewCellStyle11.Format = "F0"
        Me.colRigDin.DefaultCellStyle = DataGridViewCellStyle11
        Me.colRigDin.HeaderText = "s'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[MN/m³]"
        Me.colRigDin.Name = "colRigDin"
        Me.colRigDin.ReadOnly = True
        Me.colRigDin.ToolTipText = "Rigidità dinamica"
        Me.colRigDin.Visible = False
        Me.colRigDin.Width = 80
        '
        'colChk
        '
        Me.colChk.HeaderText = ""
        Me.colChk.Name = "colChk"
        Me.colChk.Width = 50
        '
        'UcArchMat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnApri)
        Me.Controls.Add(Me.pnlAziende)
        Me.Controls.Add(Me.cboCat)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.grpMat)
        Me.Controls.Add(Me.chkSel)
        Me.Controls.Add(Me.btnElim)
        Me.Controls.Add(Me.grdMat)
        Me.Name = "UcArchMat"
        Me.Size = New System.Drawing.Size(813, 681)
        Me.pnlAziende.ResumeLayout(False)
        Me.pnlAziende.PerformLayout()
        Me.grpMat.ResumeLayout(False)
        Me.grpMat.PerformLayout()
        Me.pnlLambda.ResumeLayout(False)
        Me.pnlLambda.PerformLayout()
        Me.pnlR.ResumeLayout(False)
        Me.pnlR.PerformLayout()
        CType(Me.grdMat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlAziende As Panel
    Friend WithEvents cboAziende As ComboBox
    Friend WithEvents Label17 As Label
    Public WithEvents cboCat As ComboBox
    Friend WithEvents Label12 As Label
    Public WithEvents grpMat As GroupBox
    Friend WithEvents Label13 As Label
    Friend WithEvents btnSalva As Button
    Friend WithEvents Label16 As Label
    Friend WithEvents txtCJ As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtC As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtMu As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtSpess As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtDescr As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlR As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents txtR As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtMassaSup As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents pnlLambda As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents txtLambda As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtRho As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents chkSel As CheckBox
    Friend WithEvents btnElim As Button
    Public WithEvents grdMat As DataGridView
    Public WithEvents btnApri As Button
    Friend WithEvents colCat As DataGridViewTextBoxColumn
    Friend WithEvents colDescr As DataGridViewTextBoxColumn
    Friend WithEvents colSpess As DataGridViewTextBoxColumn
    Friend WithEvents colRho As DataGridViewTextBoxColumn
    Friend WithEvents colLambda As DataGridViewTextBoxColumn
    Friend WithEvents colMassaSup As DataGridViewTextBoxColumn
    Friend WithEvents colR As DataGridViewTextBoxColumn
    Friend WithEvents colCp As DataGridViewTextBoxColumn
    Friend WithEvents colMu As DataGridViewTextBoxColumn
    Friend WithEvents colRigDin As DataGridViewTextBoxColumn
    Friend WithEvents colChk As DataGridViewCheckBoxColumn
End Class
