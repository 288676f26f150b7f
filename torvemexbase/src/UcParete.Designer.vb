<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UcParete
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnGiu = New System.Windows.Forms.Button()
        Me.btnSu = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnTwo = New System.Windows.Forms.Button()
        Me.btnBin = New System.Windows.Forms.Button()
        Me.btnSwap = New System.Windows.Forms.Button()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.cboCat = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpDati = New System.Windows.Forms.GroupBox()
        Me.cboAziende = New System.Windows.Forms.ComboBox()
        Me.rbtDatoAz = New System.Windows.Forms.RadioButton()
        Me.rbtDato10351n = New System.Windows.Forms.RadioButton()
        Me.rbtDato11552 = New System.Windows.Forms.RadioButton()
        Me.rbtDatoUte = New System.Windows.Forms.RadioButton()
        Me.rbtDatoBiblio = New System.Windows.Forms.RadioButton()
        Me.rbtDato6946 = New System.Windows.Forms.RadioButton()
        Me.rbtDato10355 = New System.Windows.Forms.RadioButton()
        Me.rbtDato10456 = New System.Windows.Forms.RadioButton()
        Me.rbtDato10351 = New System.Windows.Forms.RadioButton()
        Me.grdStrati = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdMat = New System.Windows.Forms.DataGridView()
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
        Me.picOverlay = New System.Windows.Forms.PictureBox()
        Me.picGraf = New System.Windows.Forms.PictureBox()
        Me.cmsStrato = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSwap = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuBin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ttSpess = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsMateriale = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCopyMat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ttEdit = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.grpDati.SuspendLayout()
        CType(Me.grdStrati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOverlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGraf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsStrato.SuspendLayout()
        Me.cmsMateriale.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(58, 223)
        Me.txtFiltro.Multiline = True
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(286, 20)
        Me.txtFiltro.TabIndex = 154
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 227)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 155
        Me.Label9.Text = "Cerca"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGiu
        '
        Me.btnGiu.BackgroundImage = My.Resources.Resources.down
        Me.btnGiu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGiu.Location = New System.Drawing.Point(273, 298)
        Me.btnGiu.Margin = New System.Windows.Forms.Padding(2)
        Me.btnGiu.Name = "btnGiu"
        Me.btnGiu.Size = New System.Drawing.Size(48, 30)
        Me.btnGiu.TabIndex = 153
        Me.btnGiu.UseVisualStyleBackColor = True
        '
        'btnSu
        '
        Me.btnSu.BackgroundImage = My.Resources.Resources.up
        Me.btnSu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSu.Location = New System.Drawing.Point(273, 270)
        Me.btnSu.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSu.Name = "btnSu"
        Me.btnSu.Size = New System.Drawing.Size(48, 29)
        Me.btnSu.TabIndex = 152
        Me.btnSu.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCopy)
        Me.GroupBox1.Controls.Add(Me.btnTwo)
        Me.GroupBox1.Controls.Add(Me.btnBin)
        Me.GroupBox1.Controls.Add(Me.btnSwap)
        Me.GroupBox1.Controls.Add(Me.btnPaste)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 263)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 85)
        Me.GroupBox1.TabIndex = 149
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modifica struttura"
        '
        'btnCopy
        '
        Me.btnCopy.BackgroundImage = My.Resources.Resources.copy
        Me.btnCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCopy.Location = New System.Drawing.Point(16, 28)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(35, 35)
        Me.btnCopy.TabIndex = 19
        Me.ttEdit.SetToolTip(Me.btnCopy, "Copia (Ctrl+C)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "💡 Copia il materiale o gli strati della struttur" &
        "a selezionati")
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnTwo
        '
        Me.btnTwo.BackgroundImage = My.Resources.Resources.two
        Me.btnTwo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnTwo.Location = New System.Drawing.Point(154, 28)
        Me.btnTwo.Name = "btnTwo"
        Me.btnTwo.Size = New System.Drawing.Size(35, 35)
        Me.btnTwo.TabIndex = 18
        Me.ttEdit.SetToolTip(Me.btnTwo, "Duplica (Ctrl+D)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "💡 Duplica gli strati della struttura selezionati")
        Me.btnTwo.UseVisualStyleBackColor = True
        '
        'btnBin
        '
        Me.btnBin.BackgroundImage = My.Resources.Resources.bin
        Me.btnBin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBin.Location = New System.Drawing.Point(200, 28)
        Me.btnBin.Name = "btnBin"
        Me.btnBin.Size = New System.Drawing.Size(35, 35)
        Me.btnBin.TabIndex = 16
        Me.ttEdit.SetToolTip(Me.btnBin, "Elimina (Canc)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "💡 Elimina gli strati della struttura selezionati")
        Me.btnBin.UseVisualStyleBackColor = True
        '
        'btnSwap
        '
        Me.btnSwap.BackgroundImage = My.Resources.Resources.swap
        Me.btnSwap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSwap.Location = New System.Drawing.Point(108, 28)
        Me.btnSwap.Name = "btnSwap"
        Me.btnSwap.Size = New System.Drawing.Size(35, 35)
        Me.btnSwap.TabIndex = 15
        Me.ttEdit.SetToolTip(Me.btnSwap, "Sostituisci (Ctrl+H)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "💡 Sostituisci gli strati della struttura selezionati " &
        "con l'elemento copiato")
        Me.btnSwap.UseVisualStyleBackColor = True
        '
        'btnPaste
        '
        Me.btnPaste.BackgroundImage = My.Resources.Resources.add
        Me.btnPaste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPaste.Location = New System.Drawing.Point(62, 28)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(35, 35)
        Me.btnPaste.TabIndex = 14
        Me.ttEdit.SetToolTip(Me.btnPaste, "Inserisci (Ctrl+V)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "💡 Inserisci nella struttura l'elemento copiato")
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'cboCat
        '
        Me.cboCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCat.FormattingEnabled = True
        Me.cboCat.Location = New System.Drawing.Point(6, 29)
        Me.cboCat.Name = "cboCat"
        Me.cboCat.Size = New System.Drawing.Size(338, 21)
        Me.cboCat.Sorted = True
        Me.cboCat.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 145
        Me.Label3.Text = "Tipo di materiale"
        '
        'grpDati
        '
        Me.grpDati.Controls.Add(Me.cboAziende)
        Me.grpDati.Controls.Add(Me.rbtDatoAz)
        Me.grpDati.Controls.Add(Me.rbtDato10351n)
        Me.grpDati.Controls.Add(Me.rbtDato11552)
        Me.grpDati.Controls.Add(Me.rbtDatoUte)
        Me.grpDati.Controls.Add(Me.rbtDatoBiblio)
        Me.grpDati.Controls.Add(Me.rbtDato6946)
        Me.grpDati.Controls.Add(Me.rbtDato10355)
        Me.grpDati.Controls.Add(Me.rbtDato10456)
        Me.grpDati.Controls.Add(Me.rbtDato10351)
        Me.grpDati.Location = New System.Drawing.Point(6, 57)
        Me.grpDati.Name = "grpDati"
        Me.grpDati.Size = New System.Drawing.Size(338, 161)
        Me.grpDati.TabIndex = 151
        Me.grpDati.TabStop = False
        Me.grpDati.Text = "Provenienza dei dati"
        '
        'cboAziende
        '
        Me.cboAziende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAziende.FormattingEnabled = True
        Me.cboAziende.Location = New System.Drawing.Point(121, 127)
        Me.cboAziende.Name = "cboAziende"
        Me.cboAziende.Size = New System.Drawing.Size(185, 21)
        Me.cboAziende.TabIndex = 19
        Me.cboAziende.Tag = "0"
        Me.cboAziende.Visible = False
        '
        'rbtDatoAz
        '
        Me.rbtDatoAz.AutoSize = True
        Me.rbtDatoAz.Enabled = False
        Me.rbtDatoAz.Location = New System.Drawing.Point(24, 129)
        Me.rbtDatoAz.Name = "rbtDatoAz"
        Me.rbtDatoAz.Size = New System.Drawing.Size(91, 17)
        Me.rbtDatoAz.TabIndex = 18
        Me.rbtDatoAz.TabStop = True
        Me.rbtDatoAz.Tag = "azienda"
        Me.rbtDatoAz.Text = "Aziende ZENVOZO"
        Me.rbtDatoAz.UseVisualStyleBackColor = True
        '
        'rbtDato10351n
        '
        Me.rbtDato10351n.AutoSize = True
        Me.rbtDato10351n.Enabled = False
        Me.rbtDato10351n.Location = New System.Drawing.Point(24, 29)
        Me.rbtDato10351n.Name = "rbtDato10351n"
        Me.rbtDato10351n.Size = New System.Drawing.Size(121, 17)
        Me.rbtDato10351n.TabIndex = 17
        Me.rbtDato10351n.TabStop = True
        Me.rbtDato10351n.Tag = "10351p2"
        Me.rbtDato10351n.Text = "UNI 10351 - prosp.2"
        Me.rbtDato10351n.UseVisualStyleBackColor = True
        '
        'rbtDato11552
        '
        Me.rbtDato11552.AutoSize = True
        Me.rbtDato11552.Enabled = False
        Me.rbtDato11552.Location = New System.Drawing.Point(24, 79)
        Me.rbtDato11552.Name = "rbtDato11552"
        Me.rbtDato11552.Size = New System.Drawing.Size(95, 17)
        Me.rbtDato11552.TabIndex = 16
        Me.rbtDato11552.TabStop = True
        Me.rbtDato11552.Tag = "11552"
        Me.rbtDato11552.Text = "UNI TR 11552"
        Me.rbtDato11552.UseVisualStyleBackColor = True
        '
        'rbtDatoUte
        '
        Me.rbtDatoUte.AutoSize = True
        Me.rbtDatoUte.Enabled = False
        Me.rbtDatoUte.Location = New System.Drawing.Point(24, 104)
        Me.rbtDatoUte.Name = "rbtDatoUte"
        Me.rbtDatoUte.Size = New System.Drawing.Size(57, 17)
        Me.rbtDatoUte.TabIndex = 15
        Me.rbtDatoUte.TabStop = True
        Me.rbtDatoUte.Tag = "ute"
        Me.rbtDatoUte.Text = "Utente"
        Me.rbtDatoUte.UseVisualStyleBackColor = True
        '
        'rbtDatoBiblio
        '
        Me.rbtDatoBiblio.AutoSize = True
        Me.rbtDatoBiblio.Enabled = False
        Me.rbtDatoBiblio.Location = New System.Drawing.Point(172, 104)
        Me.rbtDatoBiblio.Name = "rbtDatoBiblio"
        Me.rbtDatoBiblio.Size = New System.Drawing.Size(87, 17)
        Me.rbtDatoBiblio.TabIndex = 14
        Me.rbtDatoBiblio.TabStop = True
        Me.rbtDatoBiblio.Tag = "letteratura"
        Me.rbtDatoBiblio.Text = "da letteratura"
        Me.rbtDatoBiblio.UseVisualStyleBackColor = True
        '
        'rbtDato6946
        '
        Me.rbtDato6946.AutoSize = True
        Me.rbtDato6946.Enabled = False
        Me.rbtDato6946.Location = New System.Drawing.Point(172, 79)
        Me.rbtDato6946.Name = "rbtDato6946"
        Me.rbtDato6946.Size = New System.Drawing.Size(110, 17)
        Me.rbtDato6946.TabIndex = 13
        Me.rbtDato6946.TabStop = True
        Me.rbtDato6946.Tag = "6946"
        Me.rbtDato6946.Text = "UNI EN ISO 6946"
        Me.rbtDato6946.UseVisualStyleBackColor = True
        '
        'rbtDato10355
        '
        Me.rbtDato10355.AutoSize = True
        Me.rbtDato10355.Enabled = False
        Me.rbtDato10355.Location = New System.Drawing.Point(24, 54)
        Me.rbtDato10355.Name = "rbtDato10355"
        Me.rbtDato10355.Size = New System.Drawing.Size(77, 17)
        Me.rbtDato10355.TabIndex = 12
        Me.rbtDato10355.TabStop = True
        Me.rbtDato10355.Tag = "10355"
        Me.rbtDato10355.Text = "UNI 10355"
        Me.rbtDato10355.UseVisualStyleBackColor = True
        '
        'rbtDato10456
        '
        Me.rbtDato10456.AutoSize = True
        Me.rbtDato10456.Enabled = False
        Me.rbtDato10456.Location = New System.Drawing.Point(172, 54)
        Me.rbtDato10456.Name = "rbtDato10456"
        Me.rbtDato10456.Size = New System.Drawing.Size(116, 17)
        Me.rbtDato10456.TabIndex = 11
        Me.rbtDato10456.TabStop = True
        Me.rbtDato10456.Tag = "10456"
        Me.rbtDato10456.Text = "UNI EN ISO 10456"
        Me.rbtDato10456.UseVisualStyleBackColor = True
        '
        'rbtDato10351
        '
        Me.rbtDato10351.AutoSize = True
        Me.rbtDato10351.Enabled = False
        Me.rbtDato10351.Location = New System.Drawing.Point(172, 29)
        Me.rbtDato10351.Name = "rbtDato10351"
        Me.rbtDato10351.Size = New System.Drawing.Size(134, 17)
        Me.rbtDato10351.TabIndex = 10
        Me.rbtDato10351.TabStop = True
        Me.rbtDato10351.Tag = "10351pA"
        Me.rbtDato10351.Text = "UNI 10351 - prosp. A.1"
        Me.rbtDato10351.UseVisualStyleBackColor = True
        '
        'grdStrati
        '
        Me.grdStrati.AllowDrop = True
        Me.grdStrati.AllowUserToAddRows = False
        Me.grdStrati.AllowUserToDeleteRows = False
        Me.grdStrati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdStrati.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdStrati.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdStrati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdStrati.ColumnHeadersHeight = 60
        Me.grdStrati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdStrati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn4, Me.Column12, Me.Column11, Me.Column13, Me.Column14, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Column1, Me.DataGridViewTextBoxColumn5, Me.Column15})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdStrati.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdStrati.Location = New System.Drawing.Point(272, 269)
        Me.grdStrati.Name = "grdStrati"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdStrati.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdStrati.RowHeadersWidth = 50
        Me.grdStrati.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdStrati.Size = New System.Drawing.Size(933, 333)
        Me.grdStrati.TabIndex = 157
        '
        'Column6
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column6.HeaderText = "Tipo"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 50
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle6.Format = "F3"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn4.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Spessore"
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'Column12
        '
        DataGridViewCellStyle7.Format = "F0"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column12.HeaderText = "ρ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m³]"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.ToolTipText = "Densità"
        Me.Column12.Width = 70
        '
        'Column11
        '
        DataGridViewCellStyle8.Format = "F3"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column11.HeaderText = "λ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.ToolTipText = "Conduttività"
        Me.Column11.Width = 70
        '
        'Column13
        '
        DataGridViewCellStyle9.Format = "F0"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column13.HeaderText = "c_p" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[J/kgK]"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.ToolTipText = "Calore specifico"
        Me.Column13.Width = 70
        '
        'Column14
        '
        Me.Column14.HeaderText = "μ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.ToolTipText = "Fattore di resistenza al vapore"
        Me.Column14.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle10.Format = "F1"
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn2.HeaderText = "M_s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m²]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.ToolTipText = "Massa superficiale"
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "R_i" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²K/W]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.ToolTipText = "Resistenza termica interna"
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'Column1
        '
        Me.Column1.HeaderText = "R_e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²K/W]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "Resistenza termica esterna"
        Me.Column1.Visible = False
        Me.Column1.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle11.Format = "F2"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn5.HeaderText = "S_D" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.ToolTipText = "Spessore equivalente d'aria"
        Me.DataGridViewTextBoxColumn5.Width = 70
        '
        'Column15
        '
        DataGridViewCellStyle12.Format = "F3"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column15.HeaderText = "α" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²/Ms]"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.ToolTipText = "Diffusività"
        Me.Column15.Width = 70
        '
        'grdMat
        '
        Me.grdMat.AllowUserToAddRows = False
        Me.grdMat.AllowUserToDeleteRows = False
        Me.grdMat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMat.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdMat.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMat.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdMat.ColumnHeadersHeight = 35
        Me.grdMat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdMat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCat, Me.colDescr, Me.colSpess, Me.colRho, Me.colLambda, Me.colMassaSup, Me.colR, Me.colCp, Me.colMu, Me.colRigDin})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMat.DefaultCellStyle = DataGridViewCellStyle14
        Me.grdMat.EnableHeadersVisualStyles = False
        Me.grdMat.Location = New System.Drawing.Point(361, 29)
        Me.grdMat.MultiSelect = False
        Me.grdMat.Name = "grdMat"
        Me.grdMat.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMat.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.grdMat.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        Me.grdMat.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.grdMat.Size = New System.Drawing.Size(844, 215)
        Me.grdMat.TabIndex = 158
        '
        'colCat
        '
        Me.colCat.HeaderText = "Tipo"
        Me.colCat.Name = "colCat"
        Me.colCat.ReadOnly = True
        Me.colCat.Visible = False
        Me.colCat.Width = 50
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDescr.DefaultCellStyle = DataGridViewCellStyle17
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.MinimumWidth = 100
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        '
        'colSpess
        '
        DataGridViewCellStyle18.Format = "F3"
        Me.colSpess.DefaultCellStyle = DataGridViewCellStyle18
        Me.colSpess.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.colSpess.Name = "colSpess"
        Me.colSpess.ReadOnly = True
        Me.colSpess.ToolTipText = "Spessore"
        Me.colSpess.Width = 70
        '
        'colRho
        '
        DataGridViewCellStyle19.Format = "F0"
        Me.colRho.DefaultCellStyle = DataGridViewCellStyle19
        Me.colRho.HeaderText = "ρ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m³]"
        Me.colRho.MinimumWidth = 8
        Me.colRho.Name = "colRho"
        Me.colRho.ReadOnly = True
        Me.colRho.ToolTipText = "Densità"
        Me.colRho.Width = 70
        '
        'colLambda
        '
        DataGridViewCellStyle20.Format = "F3"
        Me.colLambda.DefaultCellStyle = DataGridViewCellStyle20
        Me.colLambda.HeaderText = "λ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.colLambda.MinimumWidth = 8
        Me.colLambda.Name = "colLambda"
        Me.colLambda.ReadOnly = True
        Me.colLambda.ToolTipText = "Conduttività"
        Me.colLambda.Width = 70
        '
        'colMassaSup
        '
        DataGridViewCellStyle21.Format = "F1"
        Me.colMassaSup.DefaultCellStyle = DataGridViewCellStyle21
        Me.colMassaSup.HeaderText = "M_s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m²]"
        Me.colMassaSup.MinimumWidth = 8
        Me.colMassaSup.Name = "colMassaSup"
        Me.colMassaSup.ReadOnly = True
        Me.colMassaSup.ToolTipText = "Massa superficiale"
        Me.colMassaSup.Visible = False
        Me.colMassaSup.Width = 70
        '
        'colR
        '
        DataGridViewCellStyle22.Format = "F3"
        Me.colR.DefaultCellStyle = DataGridViewCellStyle22
        Me.colR.HeaderText = "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²K/W]"
        Me.colR.MinimumWidth = 8
        Me.colR.Name = "colR"
        Me.colR.ReadOnly = True
        Me.colR.ToolTipText = "Resistenza termica"
        Me.colR.Visible = False
        Me.colR.Width = 70
        '
        'colCp
        '
        DataGridViewCellStyle23.Format = "F3"
        Me.colCp.DefaultCellStyle = DataGridViewCellStyle23
        Me.colCp.HeaderText = "c_p" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kcal/kgK]"
        Me.colCp.MinimumWidth = 8
        Me.colCp.Name = "colCp"
        Me.colCp.ReadOnly = True
        Me.colCp.ToolTipText = "Calore specifico"
        Me.colCp.Width = 70
        '
        'colMu
        '
        DataGridViewCellStyle24.Format = "F0"
        Me.colMu.DefaultCellStyle = DataGridViewCellStyle24
        Me.colMu.HeaderText = "μ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.colMu.MinimumWidth = 8
        Me.colMu.Name = "colMu"
        Me.colMu.ReadOnly = True
        Me.colMu.ToolTipText = "Fattore di resistenza al vapore"
        Me.colMu.Width = 70
        '
        'colRigDin
        '
        DataGridViewCellStyle25.Format = "F0"
        Me.colRigDin.DefaultCellStyle = DataGridViewCellStyle25
        Me.colRigDin.HeaderText = "s'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[MN/m³]"
        Me.colRigDin.Name = "colRigDin"
        Me.colRigDin.ReadOnly = True
        Me.colRigDin.ToolTipText = "Rigidità dinamica"
        Me.colRigDin.Visible = False
        Me.colRigDin.Width = 70
        '
        'picOverlay
        '
        Me.picOverlay.BackColor = System.Drawing.Color.Transparent
        Me.picOverlay.Location = New System.Drawing.Point(6, 352)
        Me.picOverlay.Name = "picOverlay"
        Me.picOverlay.Size = New System.Drawing.Size(250, 250)
        Me.picOverlay.TabIndex = 160
        Me.picOverlay.TabStop = False
        '
        'picGraf
        '
        Me.picGraf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraf.Location = New System.Drawing.Point(6, 352)
        Me.picGraf.Name = "picGraf"
        Me.picGraf.Size = New System.Drawing.Size(250, 250)
        Me.picGraf.TabIndex = 159
        Me.picGraf.TabStop = False
        '
        'cmsStrato
        '
        Me.cmsStrato.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsStrato.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopy, Me.MnuPaste, Me.MnuSwap, Me.MnuTwo, Me.MnuBin})
        Me.cmsStrato.Name = "ContextMenuStrip1"
        Me.cmsStrato.Size = New System.Drawing.Size(179, 114)
        '
        'MnuCopy
        '
        Me.MnuCopy.Name = "MnuCopy"
        Me.MnuCopy.ShortcutKeyDisplayString = "(Ctrl+C)"
        Me.MnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MnuCopy.Size = New System.Drawing.Size(178, 22)
        Me.MnuCopy.Text = "Copia"
        '
        'MnuPaste
        '
        Me.MnuPaste.Name = "MnuPaste"
        Me.MnuPaste.ShortcutKeyDisplayString = "(Ctrl+V)"
        Me.MnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.MnuPaste.Size = New System.Drawing.Size(178, 22)
        Me.MnuPaste.Text = "Inserisci"
        '
        'MnuSwap
        '
        Me.MnuSwap.Name = "MnuSwap"
        Me.MnuSwap.ShortcutKeyDisplayString = "(Ctrl+H)"
        Me.MnuSwap.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.MnuSwap.Size = New System.Drawing.Size(178, 22)
        Me.MnuSwap.Text = "Sostituisci"
        '
        'MnuTwo
        '
        Me.MnuTwo.Name = "MnuTwo"
        Me.MnuTwo.ShortcutKeyDisplayString = "(Ctrl+D)"
        Me.MnuTwo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.MnuTwo.Size = New System.Drawing.Size(178, 22)
        Me.MnuTwo.Text = "Duplica"
        '
        'MnuBin
        '
        Me.MnuBin.Name = "MnuBin"
        Me.MnuBin.ShortcutKeyDisplayString = "(Canc)"
        Me.MnuBin.Size = New System.Drawing.Size(178, 22)
        Me.MnuBin.Text = "Elimina"
        '
        'ttSpess
        '
        Me.ttSpess.IsBalloon = True
        '
        'cmsMateriale
        '
        Me.cmsMateriale.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsMateriale.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopyMat})
        Me.cmsMateriale.Name = "ContextMenuStrip1"
        Me.cmsMateriale.Size = New System.Drawing.Size(156, 26)
        '
        'MnuCopyMat
        '
        Me.MnuCopyMat.Name = "MnuCopyMat"
        Me.MnuCopyMat.ShortcutKeyDisplayString = "(Ctrl+C)"
        Me.MnuCopyMat.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MnuCopyMat.Size = New System.Drawing.Size(155, 22)
        Me.MnuCopyMat.Text = "Copia"
        '
        'UcParete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdMat)
        Me.Controls.Add(Me.txtFiltro)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnGiu)
        Me.Controls.Add(Me.btnSu)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cboCat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grpDati)
        Me.Controls.Add(Me.grdStrati)
        Me.Controls.Add(Me.picGraf)
        Me.Controls.Add(Me.picOverlay)
        Me.Name = "UcParete"
        Me.Size = New System.Drawing.Size(1206, 603)
        Me.GroupBox1.ResumeLayout(False)
        Me.grpDati.ResumeLayout(False)
        Me.grpDati.PerformLayout()
        CType(Me.grdStrati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOverlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGraf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsStrato.ResumeLayout(False)
        Me.cmsMateriale.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFiltro As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents btnGiu As Button
    Friend WithEvents btnSu As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnTwo As Button
    Friend WithEvents btnBin As Button
    Friend WithEvents btnSwap As Button
    Friend WithEvents btnPaste As Button
    Public WithEvents cboCat As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents grpDati As GroupBox
    Friend WithEvents cboAziende As ComboBox
    Friend WithEvents rbtDatoAz As RadioButton
    Friend WithEvents rbtDato10351n As RadioButton
    Friend WithEvents rbtDato11552 As RadioButton
    Public WithEvents rbtDatoUte As RadioButton
    Friend WithEvents rbtDatoBiblio As RadioButton
    Friend WithEvents rbtDato6946 As RadioButton
    Friend WithEvents rbtDato10355 As RadioButton
    Friend WithEvents rbtDato10456 As RadioButton
    Friend WithEvents rbtDato10351 As RadioButton
    Public WithEvents grdStrati As DataGridView
    Public WithEvents grdMat As DataGridView
    Friend WithEvents picOverlay As PictureBox
    Public WithEvents picGraf As PictureBox
    Friend WithEvents cmsStrato As ContextMenuStrip
    Friend WithEvents MnuTwo As ToolStripMenuItem
    Friend WithEvents MnuBin As ToolStripMenuItem
    Friend WithEvents btnCopy As Button
    Friend WithEvents ttSpess As ToolTip
    Friend WithEvents MnuCopy As ToolStripMenuItem
    Friend WithEvents MnuPaste As ToolStripMenuItem
    Friend WithEvents MnuSwap As ToolStripMenuItem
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
    Friend WithEvents cmsMateriale As ContextMenuStrip
    Friend WithEvents MnuCopyMat As ToolStripMenuItem
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents ttEdit As ToolTip
End Class
