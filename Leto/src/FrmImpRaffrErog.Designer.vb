<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpRaffrErog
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
        Me.ChkBvalv = New System.Windows.Forms.CheckBox()
        Me.ChkBonOff = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RbtTfVar = New System.Windows.Forms.RadioButton()
        Me.RbtTfCost = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PnlVdesDistr = New System.Windows.Forms.Panel()
        Me.TxtVdesDistr = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.RbtVvar = New System.Windows.Forms.RadioButton()
        Me.RbtVcost = New System.Windows.Forms.RadioButton()
        Me.grdQe = New System.Windows.Forms.DataGridView()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblEtaRg = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CboReg = New System.Windows.Forms.ComboBox()
        Me.CboCar = New System.Windows.Forms.ComboBox()
        Me.grdThetaWemiss = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PnlB = New System.Windows.Forms.Panel()
        Me.TxtB = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtN = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ChkCalc = New System.Windows.Forms.CheckBox()
        Me.TxtPhiEdes = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtThetaRdes = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtThetaFdes = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblEtaE = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlWvn = New System.Windows.Forms.Panel()
        Me.ChkFunzEmiss = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtWauxE = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CboVent = New System.Windows.Forms.ComboBox()
        Me.CboEmiss = New System.Windows.Forms.ComboBox()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.PnlVdesDistr.SuspendLayout()
        CType(Me.grdQe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdThetaWemiss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PnlB.SuspendLayout()
        Me.pnlWvn.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChkBvalv
        '
        Me.ChkBvalv.AutoSize = True
        Me.ChkBvalv.Location = New System.Drawing.Point(649, 256)
        Me.ChkBvalv.Name = "ChkBvalv"
        Me.ChkBvalv.Size = New System.Drawing.Size(118, 30)
        Me.ChkBvalv.TabIndex = 10
        Me.ChkBvalv.Text = "Presenza di valvole" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "termostatiche"
        Me.ChkBvalv.UseVisualStyleBackColor = True
        Me.ChkBvalv.Visible = False
        '
        'ChkBonOff
        '
        Me.ChkBonOff.AutoSize = True
        Me.ChkBonOff.Location = New System.Drawing.Point(649, 233)
        Me.ChkBonOff.Name = "ChkBonOff"
        Me.ChkBonOff.Size = New System.Drawing.Size(91, 17)
        Me.ChkBonOff.TabIndex = 9
        Me.ChkBonOff.Text = "Circuito on-off"
        Me.ChkBonOff.UseVisualStyleBackColor = True
        Me.ChkBonOff.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RbtTfVar)
        Me.GroupBox7.Controls.Add(Me.RbtTfCost)
        Me.GroupBox7.Location = New System.Drawing.Point(635, 170)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(162, 57)
        Me.GroupBox7.TabIndex = 8
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Temperatura di mandata"
        '
        'RbtTfVar
        '
        Me.RbtTfVar.AutoSize = True
        Me.RbtTfVar.Location = New System.Drawing.Point(84, 27)
        Me.RbtTfVar.Name = "RbtTfVar"
        Me.RbtTfVar.Size = New System.Drawing.Size(64, 17)
        Me.RbtTfVar.TabIndex = 1
        Me.RbtTfVar.TabStop = True
        Me.RbtTfVar.Tag = "0"
        Me.RbtTfVar.Text = "variabile"
        Me.RbtTfVar.UseVisualStyleBackColor = True
        '
        'RbtTfCost
        '
        Me.RbtTfCost.AutoSize = True
        Me.RbtTfCost.Location = New System.Drawing.Point(12, 27)
        Me.RbtTfCost.Name = "RbtTfCost"
        Me.RbtTfCost.Size = New System.Drawing.Size(66, 17)
        Me.RbtTfCost.TabIndex = 0
        Me.RbtTfCost.TabStop = True
        Me.RbtTfCost.Tag = "1"
        Me.RbtTfCost.Text = "costante"
        Me.RbtTfCost.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PnlVdesDistr)
        Me.GroupBox6.Controls.Add(Me.RbtVvar)
        Me.GroupBox6.Controls.Add(Me.RbtVcost)
        Me.GroupBox6.Location = New System.Drawing.Point(803, 170)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(162, 129)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Portata"
        '
        'PnlVdesDistr
        '
        Me.PnlVdesDistr.Controls.Add(Me.TxtVdesDistr)
        Me.PnlVdesDistr.Controls.Add(Me.Label19)
        Me.PnlVdesDistr.Controls.Add(Me.Label25)
        Me.PnlVdesDistr.Location = New System.Drawing.Point(18, 57)
        Me.PnlVdesDistr.Name = "PnlVdesDistr"
        Me.PnlVdesDistr.Size = New System.Drawing.Size(126, 58)
        Me.PnlVdesDistr.TabIndex = 2
        Me.PnlVdesDistr.Visible = False
        '
        'TxtVdesDistr
        '
        Me.TxtVdesDistr.Location = New System.Drawing.Point(30, 25)
        Me.TxtVdesDistr.Name = "TxtVdesDistr"
        Me.TxtVdesDistr.Size = New System.Drawing.Size(50, 20)
        Me.TxtVdesDistr.TabIndex = 20
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(86, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "kg/h"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 13)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Portata di progetto"
        '
        'RbtVvar
        '
        Me.RbtVvar.AutoSize = True
        Me.RbtVvar.Location = New System.Drawing.Point(84, 23)
        Me.RbtVvar.Name = "RbtVvar"
        Me.RbtVvar.Size = New System.Drawing.Size(64, 17)
        Me.RbtVvar.TabIndex = 1
        Me.RbtVvar.TabStop = True
        Me.RbtVvar.Tag = "0"
        Me.RbtVvar.Text = "variabile"
        Me.RbtVvar.UseVisualStyleBackColor = True
        '
        'RbtVcost
        '
        Me.RbtVcost.AutoSize = True
        Me.RbtVcost.Location = New System.Drawing.Point(12, 23)
        Me.RbtVcost.Name = "RbtVcost"
        Me.RbtVcost.Size = New System.Drawing.Size(66, 17)
        Me.RbtVcost.TabIndex = 0
        Me.RbtVcost.TabStop = True
        Me.RbtVcost.Tag = "1"
        Me.RbtVcost.Text = "costante"
        Me.RbtVcost.UseVisualStyleBackColor = True
        '
        'grdQe
        '
        Me.grdQe.AllowUserToAddRows = False
        Me.grdQe.AllowUserToDeleteRows = False
        Me.grdQe.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQe.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdQe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQe.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdQe.Location = New System.Drawing.Point(511, 321)
        Me.grdQe.Name = "grdQe"
        Me.grdQe.ReadOnly = True
        Me.grdQe.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQe.Size = New System.Drawing.Size(477, 352)
        Me.grdQe.TabIndex = 6
        '
        'Column5
        '
        Me.Column5.HeaderText = "Giorni attivazione"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "QC,nd [kWh]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "Ql,e [kWh]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        '
        'Column8
        '
        Me.Column8.HeaderText = "Qaux,e [kWh]"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "Ql,rg [kWh]"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 60
        '
        'Column10
        '
        Me.Column10.HeaderText = "Qd,out [kWh]"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 60
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblEtaRg)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.CboReg)
        Me.GroupBox3.Controls.Add(Me.CboCar)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(635, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(330, 147)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tipo di regolazione"
        '
        'lblEtaRg
        '
        Me.lblEtaRg.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaRg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaRg.Location = New System.Drawing.Point(147, 107)
        Me.lblEtaRg.Name = "lblEtaRg"
        Me.lblEtaRg.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaRg.TabIndex = 21
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(9, 109)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(132, 13)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Rendimento di regolazione"
        '
        'CboReg
        '
        Me.CboReg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboReg.FormattingEnabled = True
        Me.CboReg.Items.AddRange(New Object() {"Regolazione centralizzata", "Controllori zona", "Controllo singolo ambiente"})
        Me.CboReg.Location = New System.Drawing.Point(14, 39)
        Me.CboReg.Name = "CboReg"
        Me.CboReg.Size = New System.Drawing.Size(291, 21)
        Me.CboReg.TabIndex = 17
        '
        'CboCar
        '
        Me.CboCar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCar.FormattingEnabled = True
        Me.CboCar.Items.AddRange(New Object() {"On off", "Modulante (banda 2°C)", "Modulante (banda 1°C)"})
        Me.CboCar.Location = New System.Drawing.Point(147, 71)
        Me.CboCar.Name = "CboCar"
        Me.CboCar.Size = New System.Drawing.Size(158, 21)
        Me.CboCar.TabIndex = 18
        '
        'grdThetaWemiss
        '
        Me.grdThetaWemiss.AllowUserToAddRows = False
        Me.grdThetaWemiss.AllowUserToDeleteRows = False
        Me.grdThetaWemiss.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdThetaWemiss.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaWemiss.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdThetaWemiss.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaWemiss.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column36, Me.Column2, Me.Column3, Me.Column4, Me.Column37})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaWemiss.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdThetaWemiss.Location = New System.Drawing.Point(16, 321)
        Me.grdThetaWemiss.Name = "grdThetaWemiss"
        Me.grdThetaWemiss.ReadOnly = True
        Me.grdThetaWemiss.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaWemiss.Size = New System.Drawing.Size(490, 352)
        Me.grdThetaWemiss.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "Fattore di carico"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 70
        '
        'Column36
        '
        Me.Column36.HeaderText = "Potenza media [kW]"
        Me.Column36.Name = "Column36"
        Me.Column36.ReadOnly = True
        Me.Column36.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column36.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Temperat. media  [°C]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "Temperat. mandata [°C]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Temperat. ritorno [°C]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'Column37
        '
        Me.Column37.HeaderText = "Portata [kg/h]"
        Me.Column37.Name = "Column37"
        Me.Column37.ReadOnly = True
        Me.Column37.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column37.Width = 60
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.LblEtaE)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.pnlWvn)
        Me.GroupBox1.Controls.Add(Me.CboEmiss)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(603, 287)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Terminali di emissione"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PnlB)
        Me.GroupBox2.Controls.Add(Me.TxtN)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.ChkCalc)
        Me.GroupBox2.Controls.Add(Me.TxtPhiEdes)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.TxtThetaRdes)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TxtThetaFdes)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(322, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(266, 187)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        '
        'PnlB
        '
        Me.PnlB.Controls.Add(Me.TxtB)
        Me.PnlB.Controls.Add(Me.Label16)
        Me.PnlB.Location = New System.Drawing.Point(7, 148)
        Me.PnlB.Name = "PnlB"
        Me.PnlB.Size = New System.Drawing.Size(239, 31)
        Me.PnlB.TabIndex = 28
        Me.PnlB.Visible = False
        '
        'TxtB
        '
        Me.TxtB.Location = New System.Drawing.Point(111, 6)
        Me.TxtB.Name = "TxtB"
        Me.TxtB.Size = New System.Drawing.Size(50, 20)
        Me.TxtB.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 1)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 26)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Costante B della " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "curva caratteristica"
        '
        'TxtN
        '
        Me.TxtN.Location = New System.Drawing.Point(118, 122)
        Me.TxtN.Name = "TxtN"
        Me.TxtN.Size = New System.Drawing.Size(50, 20)
        Me.TxtN.TabIndex = 27
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 117)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 26)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Esponente n della" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "curva caratteristica"
        '
        'ChkCalc
        '
        Me.ChkCalc.AutoSize = True
        Me.ChkCalc.Location = New System.Drawing.Point(204, 88)
        Me.ChkCalc.Name = "ChkCalc"
        Me.ChkCalc.Size = New System.Drawing.Size(60, 17)
        Me.ChkCalc.TabIndex = 24
        Me.ChkCalc.Text = "calcola"
        Me.ChkCalc.UseVisualStyleBackColor = True
        '
        'TxtPhiEdes
        '
        Me.TxtPhiEdes.Location = New System.Drawing.Point(118, 86)
        Me.TxtPhiEdes.Name = "TxtPhiEdes"
        Me.TxtPhiEdes.Size = New System.Drawing.Size(50, 20)
        Me.TxtPhiEdes.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(174, 89)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "kW"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 39)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Potenza termica di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "progetto delle unità" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "terminali"
        '
        'TxtThetaRdes
        '
        Me.TxtThetaRdes.Location = New System.Drawing.Point(118, 49)
        Me.TxtThetaRdes.Name = "TxtThetaRdes"
        Me.TxtThetaRdes.Size = New System.Drawing.Size(50, 20)
        Me.TxtThetaRdes.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(174, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "°C"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 26)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Temperatura di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ritorno di progetto"
        '
        'TxtThetaFdes
        '
        Me.TxtThetaFdes.Location = New System.Drawing.Point(118, 12)
        Me.TxtThetaFdes.Name = "TxtThetaFdes"
        Me.TxtThetaFdes.Size = New System.Drawing.Size(50, 20)
        Me.TxtThetaFdes.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(174, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "°C"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 26)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Temperatura di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mandata di progetto"
        '
        'LblEtaE
        '
        Me.LblEtaE.BackColor = System.Drawing.SystemColors.Control
        Me.LblEtaE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEtaE.Location = New System.Drawing.Point(147, 69)
        Me.LblEtaE.Name = "LblEtaE"
        Me.LblEtaE.Size = New System.Drawing.Size(50, 20)
        Me.LblEtaE.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Rendimento di emissione"
        '
        'pnlWvn
        '
        Me.pnlWvn.Controls.Add(Me.ChkFunzEmiss)
        Me.pnlWvn.Controls.Add(Me.Label4)
        Me.pnlWvn.Controls.Add(Me.TxtWauxE)
        Me.pnlWvn.Controls.Add(Me.Label10)
        Me.pnlWvn.Controls.Add(Me.Label12)
        Me.pnlWvn.Controls.Add(Me.CboVent)
        Me.pnlWvn.Location = New System.Drawing.Point(4, 127)
        Me.pnlWvn.Name = "pnlWvn"
        Me.pnlWvn.Size = New System.Drawing.Size(312, 102)
        Me.pnlWvn.TabIndex = 17
        Me.pnlWvn.Visible = False
        '
        'ChkFunzEmiss
        '
        Me.ChkFunzEmiss.AutoSize = True
        Me.ChkFunzEmiss.Location = New System.Drawing.Point(143, 71)
        Me.ChkFunzEmiss.Name = "ChkFunzEmiss"
        Me.ChkFunzEmiss.Size = New System.Drawing.Size(158, 17)
        Me.ChkFunzEmiss.TabIndex = 18
        Me.ChkFunzEmiss.Text = "Funzionamento intermittente"
        Me.ChkFunzEmiss.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(68, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Portata d'aria"
        '
        'TxtWauxE
        '
        Me.TxtWauxE.Location = New System.Drawing.Point(143, 45)
        Me.TxtWauxE.Name = "TxtWauxE"
        Me.TxtWauxE.Size = New System.Drawing.Size(50, 20)
        Me.TxtWauxE.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(191, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "W"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(35, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Fabbisogno elettrico"
        '
        'CboVent
        '
        Me.CboVent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVent.FormattingEnabled = True
        Me.CboVent.Items.AddRange(New Object() {"Fino a 200 m³/h", "200-400 m³/h", "400-600 m³/h", "1500 m³/h", "2500 m³/h", "3000 m³/h", "4000 m³/h", "6000 m³/h", "8000 m³/h"})
        Me.CboVent.Location = New System.Drawing.Point(143, 9)
        Me.CboVent.Name = "CboVent"
        Me.CboVent.Size = New System.Drawing.Size(106, 21)
        Me.CboVent.TabIndex = 16
        Me.CboVent.Tag = "0"
        '
        'CboEmiss
        '
        Me.CboEmiss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEmiss.FormattingEnabled = True
        Me.CboEmiss.Items.AddRange(New Object() {"Ventilconvettori idronici", "Terminali ad espansione diretta, unità interne sistemi split, ecc.", "Armadi autonomi,ventilconvettori industriali posti in ambiente, travi fredde", "Bocchette in sistemi ad aria condizionata, anemostati, diffusori lineari a soffitto, terminali sistemi a dislocamento", "Pannelli isolati annegati a pavimento", "Pannelli isolati annegati a soffitto"})
        Me.CboEmiss.Location = New System.Drawing.Point(12, 22)
        Me.CboEmiss.Name = "CboEmiss"
        Me.CboEmiss.Size = New System.Drawing.Size(576, 21)
        Me.CboEmiss.TabIndex = 0
        '
        'FrmImpRaffrErog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1165, 970)
        Me.ControlBox = False
        Me.Controls.Add(Me.ChkBvalv)
        Me.Controls.Add(Me.ChkBonOff)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.grdThetaWemiss)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grdQe)
        Me.Name = "FrmImpRaffrErog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di raffrescamento - Emissione e regolazione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.PnlVdesDistr.ResumeLayout(False)
        Me.PnlVdesDistr.PerformLayout()
        CType(Me.grdQe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.grdThetaWemiss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PnlB.ResumeLayout(False)
        Me.PnlB.PerformLayout()
        Me.pnlWvn.ResumeLayout(False)
        Me.pnlWvn.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CboEmiss As System.Windows.Forms.ComboBox
    Friend WithEvents LblEtaE As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CboVent As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtWauxE As System.Windows.Forms.TextBox
    Friend WithEvents pnlWvn As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtThetaRdes As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtThetaFdes As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PnlB As System.Windows.Forms.Panel
    Friend WithEvents TxtB As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtN As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ChkCalc As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPhiEdes As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents grdThetaWemiss As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CboReg As System.Windows.Forms.ComboBox
    Friend WithEvents CboCar As System.Windows.Forms.ComboBox
    Friend WithEvents lblEtaRg As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents grdQe As System.Windows.Forms.DataGridView
    Friend WithEvents ChkFunzEmiss As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtVvar As System.Windows.Forms.RadioButton
    Friend WithEvents RbtVcost As System.Windows.Forms.RadioButton
    Friend WithEvents ChkBonOff As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtTfVar As System.Windows.Forms.RadioButton
    Friend WithEvents RbtTfCost As System.Windows.Forms.RadioButton
    Friend WithEvents ChkBvalv As System.Windows.Forms.CheckBox
    Friend WithEvents PnlVdesDistr As System.Windows.Forms.Panel
    Friend WithEvents TxtVdesDistr As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
