<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpRiscUta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImpRiscUta))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.errGen = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.btnRec = New System.Windows.Forms.Button()
        Me.txtFve = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtEtaRe = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.grdQrisc = New System.Windows.Forms.DataGridView()
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblQve = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.rbtBattElettr = New System.Windows.Forms.RadioButton()
        Me.rbtBattAcqua = New System.Windows.Forms.RadioButton()
        Me.grpUmid = New System.Windows.Forms.GroupBox()
        Me.grdQhum = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblWwvAux = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtWind = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtWdir = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtGh2o = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.chkUmid = New System.Windows.Forms.CheckBox()
        CType(Me.errGen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.grdQrisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUmid.SuspendLayout()
        CType(Me.grdQhum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errGen
        '
        Me.errGen.ContainerControl = Me
        Me.errGen.Icon = CType(resources.GetObject("errGen.Icon"), System.Drawing.Icon)
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.btnRec)
        Me.GroupBox15.Controls.Add(Me.txtFve)
        Me.GroupBox15.Controls.Add(Me.Label32)
        Me.GroupBox15.Controls.Add(Me.txtEtaRe)
        Me.GroupBox15.Controls.Add(Me.Label36)
        Me.GroupBox15.Controls.Add(Me.grdQrisc)
        Me.GroupBox15.Controls.Add(Me.lblQve)
        Me.GroupBox15.Controls.Add(Me.Label34)
        Me.GroupBox15.Controls.Add(Me.Label35)
        Me.GroupBox15.Controls.Add(Me.rbtBattElettr)
        Me.GroupBox15.Controls.Add(Me.rbtBattAcqua)
        Me.GroupBox15.Location = New System.Drawing.Point(23, 20)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(577, 505)
        Me.GroupBox15.TabIndex = 18
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Batterie di riscaldamento"
        '
        'btnRec
        '
        Me.btnRec.Location = New System.Drawing.Point(257, 103)
        Me.btnRec.Name = "btnRec"
        Me.btnRec.Size = New System.Drawing.Size(99, 40)
        Me.btnRec.TabIndex = 34
        Me.btnRec.Text = "Calcola efficienza del recuperatore"
        Me.btnRec.UseVisualStyleBackColor = True
        '
        'txtFve
        '
        Me.txtFve.Location = New System.Drawing.Point(492, 114)
        Me.txtFve.Name = "txtFve"
        Me.txtFve.Size = New System.Drawing.Size(50, 20)
        Me.txtFve.TabIndex = 33
        Me.txtFve.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(437, 117)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 32
        Me.Label32.Text = "FCve,adj"
        Me.Label32.Visible = False
        '
        'txtEtaRe
        '
        Me.txtEtaRe.Location = New System.Drawing.Point(201, 114)
        Me.txtEtaRe.Name = "txtEtaRe"
        Me.txtEtaRe.Size = New System.Drawing.Size(50, 20)
        Me.txtEtaRe.TabIndex = 31
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(21, 117)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(174, 13)
        Me.Label36.TabIndex = 30
        Me.Label36.Text = "Efficienza effettiva del recuperatore"
        '
        'grdQrisc
        '
        Me.grdQrisc.AllowUserToAddRows = False
        Me.grdQrisc.AllowUserToDeleteRows = False
        Me.grdQrisc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdQrisc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQrisc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column40, Me.Column41, Me.Column42, Me.Column43, Me.Column44, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn29})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQrisc.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdQrisc.Location = New System.Drawing.Point(15, 165)
        Me.grdQrisc.Name = "grdQrisc"
        Me.grdQrisc.ReadOnly = True
        Me.grdQrisc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQrisc.Size = New System.Drawing.Size(544, 322)
        Me.grdQrisc.TabIndex = 17
        '
        'Column40
        '
        Me.Column40.HeaderText = "Volume aria [m³]"
        Me.Column40.Name = "Column40"
        Me.Column40.ReadOnly = True
        Me.Column40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column40.Width = 60
        '
        'Column41
        '
        Me.Column41.HeaderText = "theta_in,ext [°C]"
        Me.Column41.Name = "Column41"
        Me.Column41.ReadOnly = True
        Me.Column41.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column41.Width = 60
        '
        'Column42
        '
        Me.Column42.HeaderText = "theta_e [°C]"
        Me.Column42.Name = "Column42"
        Me.Column42.ReadOnly = True
        Me.Column42.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column42.Width = 60
        '
        'Column43
        '
        Me.Column43.HeaderText = "theta_in [°C]"
        Me.Column43.Name = "Column43"
        Me.Column43.ReadOnly = True
        Me.Column43.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column43.Width = 60
        '
        'Column44
        '
        Me.Column44.HeaderText = "theta_out [°C]"
        Me.Column44.Name = "Column44"
        Me.Column44.ReadOnly = True
        Me.Column44.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column44.Width = 60
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "QH,risc,nd [kWh]"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn23.Width = 60
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "QH,risc,p [kWh]"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn29.Width = 60
        '
        'lblQve
        '
        Me.lblQve.BackColor = System.Drawing.SystemColors.Control
        Me.lblQve.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQve.Location = New System.Drawing.Point(201, 60)
        Me.lblQve.Name = "lblQve"
        Me.lblQve.Size = New System.Drawing.Size(50, 20)
        Me.lblQve.TabIndex = 29
        Me.lblQve.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(253, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 13)
        Me.Label34.TabIndex = 28
        Me.Label34.Text = "m³/h"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(126, 64)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(69, 13)
        Me.Label35.TabIndex = 27
        Me.Label35.Text = "Portata d'aria"
        '
        'rbtBattElettr
        '
        Me.rbtBattElettr.AutoSize = True
        Me.rbtBattElettr.Location = New System.Drawing.Point(36, 73)
        Me.rbtBattElettr.Name = "rbtBattElettr"
        Me.rbtBattElettr.Size = New System.Drawing.Size(62, 17)
        Me.rbtBattElettr.TabIndex = 1
        Me.rbtBattElettr.Tag = "1"
        Me.rbtBattElettr.Text = "elettrica"
        Me.rbtBattElettr.UseVisualStyleBackColor = True
        '
        'rbtBattAcqua
        '
        Me.rbtBattAcqua.AutoSize = True
        Me.rbtBattAcqua.Checked = True
        Me.rbtBattAcqua.Location = New System.Drawing.Point(36, 50)
        Me.rbtBattAcqua.Name = "rbtBattAcqua"
        Me.rbtBattAcqua.Size = New System.Drawing.Size(70, 17)
        Me.rbtBattAcqua.TabIndex = 0
        Me.rbtBattAcqua.TabStop = True
        Me.rbtBattAcqua.Tag = "0"
        Me.rbtBattAcqua.Text = "ad acqua"
        Me.rbtBattAcqua.UseVisualStyleBackColor = True
        '
        'grpUmid
        '
        Me.grpUmid.Controls.Add(Me.grdQhum)
        Me.grpUmid.Controls.Add(Me.lblWwvAux)
        Me.grpUmid.Controls.Add(Me.Label37)
        Me.grpUmid.Controls.Add(Me.Label42)
        Me.grpUmid.Controls.Add(Me.Label43)
        Me.grpUmid.Controls.Add(Me.txtWind)
        Me.grpUmid.Controls.Add(Me.Label45)
        Me.grpUmid.Controls.Add(Me.Label46)
        Me.grpUmid.Controls.Add(Me.txtWdir)
        Me.grpUmid.Controls.Add(Me.Label47)
        Me.grpUmid.Controls.Add(Me.Label58)
        Me.grpUmid.Controls.Add(Me.txtGh2o)
        Me.grpUmid.Controls.Add(Me.Label59)
        Me.grpUmid.Location = New System.Drawing.Point(620, 20)
        Me.grpUmid.Name = "grpUmid"
        Me.grpUmid.Size = New System.Drawing.Size(413, 505)
        Me.grpUmid.TabIndex = 19
        Me.grpUmid.TabStop = False
        Me.grpUmid.Text = "Umidificazione tramite immissione di vapore"
        Me.grpUmid.Visible = False
        '
        'grdQhum
        '
        Me.grdQhum.AllowUserToAddRows = False
        Me.grdQhum.AllowUserToDeleteRows = False
        Me.grdQhum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdQhum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQhum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQhum.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdQhum.Location = New System.Drawing.Point(15, 165)
        Me.grdQhum.Name = "grdQhum"
        Me.grdQhum.ReadOnly = True
        Me.grdQhum.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQhum.Size = New System.Drawing.Size(373, 322)
        Me.grdQhum.TabIndex = 20
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "QH,hum,el [kWh]"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn37.Width = 60
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "QH,hum,p [kWh]"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn38.Width = 60
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "Qwv,aux,el [kWh]"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn39.Width = 60
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "Qwv,aux,p [kWh]"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn40.Width = 60
        '
        'lblWwvAux
        '
        Me.lblWwvAux.BackColor = System.Drawing.SystemColors.Control
        Me.lblWwvAux.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWwvAux.Location = New System.Drawing.Point(187, 131)
        Me.lblWwvAux.Name = "lblWwvAux"
        Me.lblWwvAux.Size = New System.Drawing.Size(50, 20)
        Me.lblWwvAux.TabIndex = 26
        Me.lblWwvAux.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(239, 135)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(18, 13)
        Me.Label37.TabIndex = 25
        Me.Label37.Text = "W"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(27, 135)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(158, 13)
        Me.Label42.TabIndex = 23
        Me.Label42.Text = "Potenza della pompa degli ugelli"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(239, 101)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(44, 13)
        Me.Label43.TabIndex = 22
        Me.Label43.Text = "W h/kg"
        '
        'txtWind
        '
        Me.txtWind.Location = New System.Drawing.Point(187, 98)
        Me.txtWind.Name = "txtWind"
        Me.txtWind.Size = New System.Drawing.Size(50, 20)
        Me.txtWind.TabIndex = 21
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(14, 101)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(171, 13)
        Me.Label45.TabIndex = 20
        Me.Label45.Text = "Potenza elettrica assorbita indiretta"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(239, 68)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(44, 13)
        Me.Label46.TabIndex = 19
        Me.Label46.Text = "W h/kg"
        '
        'txtWdir
        '
        Me.txtWdir.Location = New System.Drawing.Point(187, 65)
        Me.txtWdir.Name = "txtWdir"
        Me.txtWdir.Size = New System.Drawing.Size(50, 20)
        Me.txtWdir.TabIndex = 18
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(22, 68)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(163, 13)
        Me.Label47.TabIndex = 17
        Me.Label47.Text = "Potenza elettrica assorbita diretta"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(239, 35)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(30, 13)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "kg/h"
        '
        'txtGh2o
        '
        Me.txtGh2o.Location = New System.Drawing.Point(187, 32)
        Me.txtGh2o.Name = "txtGh2o"
        Me.txtGh2o.Size = New System.Drawing.Size(50, 20)
        Me.txtGh2o.TabIndex = 15
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(23, 35)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(162, 13)
        Me.Label59.TabIndex = 14
        Me.Label59.Text = "Portata d'acqua dell'umidificatore"
        '
        'chkUmid
        '
        Me.chkUmid.AutoSize = True
        Me.chkUmid.Location = New System.Drawing.Point(629, 17)
        Me.chkUmid.Name = "chkUmid"
        Me.chkUmid.Size = New System.Drawing.Size(228, 17)
        Me.chkUmid.TabIndex = 20
        Me.chkUmid.Text = "Umidificazione tramite immissione di vapore"
        Me.chkUmid.UseVisualStyleBackColor = True
        '
        'FrmImpRiscUta
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1276, 1006)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkUmid)
        Me.Controls.Add(Me.grpUmid)
        Me.Controls.Add(Me.GroupBox15)
        Me.Name = "frmImpRiscUta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di riscaldamento - Unità di trattamento dell'aria"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.errGen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.grdQrisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUmid.ResumeLayout(False)
        Me.grpUmid.PerformLayout()
        CType(Me.grdQhum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents errGen As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkUmid As System.Windows.Forms.CheckBox
    Friend WithEvents grpUmid As System.Windows.Forms.GroupBox
    Friend WithEvents grdQhum As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblWwvAux As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtWind As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtWdir As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtGh2o As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFve As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtEtaRe As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents grdQrisc As System.Windows.Forms.DataGridView
    Friend WithEvents Column40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblQve As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents rbtBattElettr As System.Windows.Forms.RadioButton
    Friend WithEvents rbtBattAcqua As System.Windows.Forms.RadioButton
    Friend WithEvents btnRec As System.Windows.Forms.Button
End Class
