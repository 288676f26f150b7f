<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLocIllum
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
    'Può essere modificata solo in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cboSubDest = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAreaRes = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.lblFO = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFA = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.grpFO = New System.Windows.Forms.GroupBox()
        Me.chkBcentr = New System.Windows.Forms.CheckBox()
        Me.pnlFO = New System.Windows.Forms.Panel()
        Me.lblFoc = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboControlPres = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblFD = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblFDC = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboControlLuce = New System.Windows.Forms.ComboBox()
        Me.lblFDS = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboLux = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboD = New System.Windows.Forms.ComboBox()
        Me.grdQ = New System.Windows.Forms.DataGridView()
        Me.txtPn = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtFC = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpFO.SuspendLayout()
        Me.pnlFO.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdQ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboSubDest
        '
        Me.cboSubDest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubDest.FormattingEnabled = True
        Me.cboSubDest.Location = New System.Drawing.Point(7, 24)
        Me.cboSubDest.Name = "cboSubDest"
        Me.cboSubDest.Size = New System.Drawing.Size(578, 21)
        Me.cboSubDest.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tipologia di ambiente"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Area disponibile"
        '
        'lblAreaRes
        '
        Me.lblAreaRes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAreaRes.Location = New System.Drawing.Point(90, 80)
        Me.lblAreaRes.Name = "lblAreaRes"
        Me.lblAreaRes.Size = New System.Drawing.Size(50, 20)
        Me.lblAreaRes.TabIndex = 3
        Me.lblAreaRes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(145, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "m²"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(303, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "m²"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(214, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Area del locale"
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(250, 80)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(50, 20)
        Me.txtArea.TabIndex = 8
        '
        'lblFO
        '
        Me.lblFO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFO.Location = New System.Drawing.Point(475, 266)
        Me.lblFO.Name = "lblFO"
        Me.lblFO.Size = New System.Drawing.Size(50, 20)
        Me.lblFO.TabIndex = 49
        Me.lblFO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(278, 270)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(191, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Fattore di dipendenza dell'occupazione"
        '
        'lblFA
        '
        Me.lblFA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFA.Location = New System.Drawing.Point(469, 59)
        Me.lblFA.Name = "lblFA"
        Me.lblFA.Size = New System.Drawing.Size(50, 20)
        Me.lblFA.TabIndex = 46
        Me.lblFA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(370, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Fattore di assenza"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(722, 375)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 52
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(808, 375)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 51
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "Descrizione"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(90, 28)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(550, 20)
        Me.txtDescr.TabIndex = 54
        '
        'grpFO
        '
        Me.grpFO.Controls.Add(Me.chkBcentr)
        Me.grpFO.Controls.Add(Me.pnlFO)
        Me.grpFO.Controls.Add(Me.lblFO)
        Me.grpFO.Controls.Add(Me.Label7)
        Me.grpFO.Location = New System.Drawing.Point(8, 119)
        Me.grpFO.Name = "grpFO"
        Me.grpFO.Size = New System.Drawing.Size(636, 300)
        Me.grpFO.TabIndex = 55
        Me.grpFO.TabStop = False
        Me.grpFO.Text = "Fattore di dipendenza dall'occupazione"
        '
        'chkBcentr
        '
        Me.chkBcentr.AutoSize = True
        Me.chkBcentr.Location = New System.Drawing.Point(17, 23)
        Me.chkBcentr.Name = "chkBcentr"
        Me.chkBcentr.Size = New System.Drawing.Size(387, 30)
        Me.chkBcentr.TabIndex = 51
        Me.chkBcentr.Text = "Illuminazione attivata ""centralmente"" o" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "area illuminata da un grup" &
    "po di apparecchi attivati assieme maggiore di 30 m²"
        Me.chkBcentr.UseVisualStyleBackColor = True
        '
        'pnlFO
        '
        Me.pnlFO.Controls.Add(Me.lblFoc)
        Me.pnlFO.Controls.Add(Me.Label8)
        Me.pnlFO.Controls.Add(Me.Label11)
        Me.pnlFO.Controls.Add(Me.cboControlPres)
        Me.pnlFO.Controls.Add(Me.lblFA)
        Me.pnlFO.Controls.Add(Me.Label9)
        Me.pnlFO.Controls.Add(Me.Label1)
        Me.pnlFO.Controls.Add(Me.cboSubDest)
        Me.pnlFO.Location = New System.Drawing.Point(6, 62)
        Me.pnlFO.Name = "pnlFO"
        Me.pnlFO.Size = New System.Drawing.Size(606, 189)
        Me.pnlFO.TabIndex = 50
        '
        'lblFoc
        '
        Me.lblFoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFoc.Location = New System.Drawing.Point(469, 148)
        Me.lblFoc.Name = "lblFoc"
        Me.lblFoc.Size = New System.Drawing.Size(50, 20)
        Me.lblFoc.TabIndex = 50
        Me.lblFoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(393, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Fattore F_OC"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 101)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(178, 13)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "Sistema di controllo dell'illuminazione"
        '
        'cboControlPres
        '
        Me.cboControlPres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboControlPres.FormattingEnabled = True
        Me.cboControlPres.Items.AddRange(New Object() {"Accensione e spegnimento manuale", "Accensione e spegnimento manuale + ulteriore segnale di spegnimento generale automatico", "Accensione automatica/regolazione automatica", "Accensione e spegnimento automatico", "Accensione manuale, regolazione e spegnimento manuale", "Accensione manuale e spegnimento automatico"})
        Me.cboControlPres.Location = New System.Drawing.Point(7, 117)
        Me.cboControlPres.Name = "cboControlPres"
        Me.cboControlPres.Size = New System.Drawing.Size(578, 21)
        Me.cboControlPres.TabIndex = 47
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblFD)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.lblFDC)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.cboControlLuce)
        Me.GroupBox1.Controls.Add(Me.lblFDS)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cboLux)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.cboD)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 438)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(547, 177)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fattore di dipendenza dalla luce diurna"
        '
        'lblFD
        '
        Me.lblFD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFD.Location = New System.Drawing.Point(475, 141)
        Me.lblFD.Name = "lblFD"
        Me.lblFD.Size = New System.Drawing.Size(50, 20)
        Me.lblFD.TabIndex = 54
        Me.lblFD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(339, 137)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(125, 26)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "Fattore di dipendenza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dalla luce diurna annuale"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFDC
        '
        Me.lblFDC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFDC.Location = New System.Drawing.Point(475, 91)
        Me.lblFDC.Name = "lblFDC"
        Me.lblFDC.Size = New System.Drawing.Size(50, 20)
        Me.lblFDC.TabIndex = 52
        Me.lblFDC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(290, 88)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(176, 26)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "Comando dell'illuminazione artificiale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dipendente dalla luce diurna"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 126)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(220, 13)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "Controllo del sistema di illuminazione artificiale"
        '
        'cboControlLuce
        '
        Me.cboControlLuce.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboControlLuce.FormattingEnabled = True
        Me.cboControlLuce.Items.AddRange(New Object() {"Manuale", "Automatica, dipendente dalla luce diurna"})
        Me.cboControlLuce.Location = New System.Drawing.Point(13, 142)
        Me.cboControlLuce.Name = "cboControlLuce"
        Me.cboControlLuce.Size = New System.Drawing.Size(215, 21)
        Me.cboControlLuce.TabIndex = 49
        '
        'lblFDS
        '
        Me.lblFDS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFDS.Location = New System.Drawing.Point(475, 41)
        Me.lblFDS.Name = "lblFDS"
        Me.lblFDS.Size = New System.Drawing.Size(50, 20)
        Me.lblFDS.TabIndex = 48
        Me.lblFDS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(278, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(188, 13)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "Fattore di disponibilità della luce diurna"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(124, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Illuminamento mantenuto"
        '
        'cboLux
        '
        Me.cboLux.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLux.FormattingEnabled = True
        Me.cboLux.Items.AddRange(New Object() {"300 lux", "500 lux", "700 lux"})
        Me.cboLux.Location = New System.Drawing.Point(13, 91)
        Me.cboLux.Name = "cboLux"
        Me.cboLux.Size = New System.Drawing.Size(215, 21)
        Me.cboLux.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(149, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Penetrazione della luce diurna"
        '
        'cboD
        '
        Me.cboD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboD.FormattingEnabled = True
        Me.cboD.Items.AddRange(New Object() {"Nulla", "Debole", "Media", "Forte"})
        Me.cboD.Location = New System.Drawing.Point(13, 44)
        Me.cboD.Name = "cboD"
        Me.cboD.Size = New System.Drawing.Size(215, 21)
        Me.cboD.TabIndex = 2
        '
        'grdQ
        '
        Me.grdQ.AllowUserToAddRows = False
        Me.grdQ.AllowUserToDeleteRows = False
        Me.grdQ.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdQ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column7})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQ.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdQ.Location = New System.Drawing.Point(656, 28)
        Me.grdQ.Name = "grdQ"
        Me.grdQ.ReadOnly = True
        Me.grdQ.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdQ.Size = New System.Drawing.Size(232, 341)
        Me.grdQ.TabIndex = 61
        '
        'txtPn
        '
        Me.txtPn.Location = New System.Drawing.Point(410, 80)
        Me.txtPn.Name = "txtPn"
        Me.txtPn.Size = New System.Drawing.Size(50, 20)
        Me.txtPn.TabIndex = 64
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(462, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 63
        Me.Label14.Text = "W"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(345, 63)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(137, 26)
        Me.Label19.TabIndex = 62
        Me.Label19.Text = "Potenza totale installata per" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "illuminazione"
        '
        'txtFC
        '
        Me.txtFC.Location = New System.Drawing.Point(570, 80)
        Me.txtFC.Name = "txtFC"
        Me.txtFC.Size = New System.Drawing.Size(50, 20)
        Me.txtFC.TabIndex = 66
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(523, 63)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(117, 26)
        Me.Label20.TabIndex = 65
        Me.Label20.Text = "Fattore di illuminamento" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "costante"
        '
        'Column1
        '
        Me.Column1.HeaderText = "FD         [-]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "Consumo di energia parassita"
        Me.Column1.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "EL,nd [kWh]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.ToolTipText = "Consumo elettrico per illuminazione"
        Me.Column7.Width = 60
        '
        'FrmLocIllum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 628)
        Me.Controls.Add(Me.txtFC)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.grdQ)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpFO)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblAreaRes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.txtPn)
        Me.Controls.Add(Me.Label19)
        Me.Name = "FrmLocIllum"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Locale"
        Me.grpFO.ResumeLayout(False)
        Me.grpFO.PerformLayout()
        Me.pnlFO.ResumeLayout(False)
        Me.pnlFO.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdQ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboSubDest As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAreaRes As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents lblFO As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFA As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents grpFO As System.Windows.Forms.GroupBox
    Friend WithEvents chkBcentr As System.Windows.Forms.CheckBox
    Friend WithEvents pnlFO As System.Windows.Forms.Panel
    Friend WithEvents lblFoc As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboControlPres As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboLux As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboD As System.Windows.Forms.ComboBox
    Friend WithEvents lblFDS As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblFD As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblFDC As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboControlLuce As System.Windows.Forms.ComboBox
    Friend WithEvents grdQ As System.Windows.Forms.DataGridView
    Friend WithEvents txtPn As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents txtFC As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
End Class
