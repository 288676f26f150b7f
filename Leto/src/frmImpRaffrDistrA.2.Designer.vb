<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpRaffrDistrA
    Inherits System.Windows.Forms.Form

    'Form override dispose to clean up the component list.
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

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnDuplAuxA = New System.Windows.Forms.Button()
        Me.btnModAuxA = New System.Windows.Forms.Button()
        Me.btnElimAuxA = New System.Windows.Forms.Button()
        Me.btnAggAuxA = New System.Windows.Forms.Button()
        Me.grdAuxA = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblEtaDtotA = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.lblEtaDA = New System.Windows.Forms.Label()
        Me.lblDistrA = New System.Windows.Forms.Label()
        Me.pnlCircA = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboCircA = New System.Windows.Forms.ComboBox()
        Me.pnlDistrComA = New System.Windows.Forms.Panel()
        Me.btnElimCircA = New System.Windows.Forms.Button()
        Me.btnModCircA = New System.Windows.Forms.Button()
        Me.btnAggCircA = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.grdThetaAdistr = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpTubiA = New System.Windows.Forms.GroupBox()
        Me.btnDuplTuboA = New System.Windows.Forms.Button()
        Me.btnModTuboA = New System.Windows.Forms.Button()
        Me.btnElimTuboA = New System.Windows.Forms.Button()
        Me.btnAggTuboA = New System.Windows.Forms.Button()
        Me.grdTubiA = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdQdA = New System.Windows.Forms.DataGridView()
        Me.GroupBox5.SuspendLayout()
        CType(Me.grdAuxA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.pnlCircA.SuspendLayout()
        Me.pnlDistrComA.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.grdThetaAdistr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTubiA.SuspendLayout()
        CType(Me.grdTubiA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.grdQdA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnDuplAuxA)
        Me.GroupBox5.Controls.Add(Me.btnModAuxA)
        Me.GroupBox5.Controls.Add(Me.btnElimAuxA)
        Me.GroupBox5.Controls.Add(Me.btnAggAuxA)
        Me.GroupBox5.Controls.Add(Me.grdAuxA)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(518, 78)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(538, 239)
        Me.GroupBox5.TabIndex = 16
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ausiliari della distribuzione"
        '
        'btnDuplAuxA
        '
        Me.btnDuplAuxA.Enabled = False
        Me.btnDuplAuxA.Location = New System.Drawing.Point(448, 117)
        Me.btnDuplAuxA.Name = "btnDuplAuxA"
        Me.btnDuplAuxA.Size = New System.Drawing.Size(80, 40)
        Me.btnDuplAuxA.TabIndex = 21
        Me.btnDuplAuxA.Text = "Duplica"
        Me.btnDuplAuxA.UseVisualStyleBackColor = True
        '
        'btnModAuxA
        '
        Me.btnModAuxA.Enabled = False
        Me.btnModAuxA.Location = New System.Drawing.Point(448, 71)
        Me.btnModAuxA.Name = "btnModAuxA"
        Me.btnModAuxA.Size = New System.Drawing.Size(80, 40)
        Me.btnModAuxA.TabIndex = 20
        Me.btnModAuxA.Text = "Modifica"
        Me.btnModAuxA.UseVisualStyleBackColor = True
        '
        'btnElimAuxA
        '
        Me.btnElimAuxA.Enabled = False
        Me.btnElimAuxA.Location = New System.Drawing.Point(448, 163)
        Me.btnElimAuxA.Name = "btnElimAuxA"
        Me.btnElimAuxA.Size = New System.Drawing.Size(80, 40)
        Me.btnElimAuxA.TabIndex = 19
        Me.btnElimAuxA.Text = "Elimina"
        Me.btnElimAuxA.UseVisualStyleBackColor = True
        '
        'btnAggAuxA
        '
        Me.btnAggAuxA.Location = New System.Drawing.Point(448, 25)
        Me.btnAggAuxA.Name = "btnAggAuxA"
        Me.btnAggAuxA.Size = New System.Drawing.Size(80, 40)
        Me.btnAggAuxA.TabIndex = 18
        Me.btnAggAuxA.Text = "Aggiungi"
        Me.btnAggAuxA.UseVisualStyleBackColor = True
        '
        'grdAuxA
        '
        Me.grdAuxA.AllowUserToAddRows = False
        Me.grdAuxA.AllowUserToDeleteRows = False
        Me.grdAuxA.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdAuxA.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAuxA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdAuxA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAuxA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn15})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAuxA.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdAuxA.Location = New System.Drawing.Point(21, 25)
        Me.grdAuxA.Name = "grdAuxA"
        Me.grdAuxA.ReadOnly = True
        Me.grdAuxA.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdAuxA.Size = New System.Drawing.Size(418, 200)
        Me.grdAuxA.TabIndex = 0
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn9.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 150
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn10.HeaderText = "Potenza aeraulica [W]"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 60
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn11.HeaderText = "Rendimento"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 60
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn15.HeaderText = "Potenza elettrica [W]"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 60
        '
        'lblEtaDtotA
        '
        Me.lblEtaDtotA.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaDtotA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaDtotA.Location = New System.Drawing.Point(881, 44)
        Me.lblEtaDtotA.Name = "lblEtaDtotA"
        Me.lblEtaDtotA.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaDtotA.TabIndex = 15
        Me.lblEtaDtotA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(666, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(209, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Rendimento di distribuzione (rete aeraulica)"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblEtaDA)
        Me.GroupBox9.Controls.Add(Me.lblDistrA)
        Me.GroupBox9.Controls.Add(Me.pnlCircA)
        Me.GroupBox9.Controls.Add(Me.pnlDistrComA)
        Me.GroupBox9.Controls.Add(Me.GroupBox10)
        Me.GroupBox9.Controls.Add(Me.GroupBox12)
        Me.GroupBox9.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(502, 692)
        Me.GroupBox9.TabIndex = 17
        Me.GroupBox9.TabStop = False
        '
        'lblEtaDA
        '
        Me.lblEtaDA.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaDA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaDA.Location = New System.Drawing.Point(422, 34)
        Me.lblEtaDA.Name = "lblEtaDA"
        Me.lblEtaDA.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaDA.TabIndex = 13
        '
        'lblDistrA
        '
        Me.lblDistrA.AutoSize = True
        Me.lblDistrA.Location = New System.Drawing.Point(300, 16)
        Me.lblDistrA.Name = "lblDistrA"
        Me.lblDistrA.Size = New System.Drawing.Size(125, 13)
        Me.lblDistrA.TabIndex = 12
        Me.lblDistrA.Text = "Rendimento distribuzione"
        '
        'pnlCircA
        '
        Me.pnlCircA.Controls.Add(Me.Label31)
        Me.pnlCircA.Controls.Add(Me.cboCircA)
        Me.pnlCircA.Location = New System.Drawing.Point(8, 58)
        Me.pnlCircA.Name = "pnlCircA"
        Me.pnlCircA.Size = New System.Drawing.Size(487, 39)
        Me.pnlCircA.TabIndex = 3
        Me.pnlCircA.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(106, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Selezionare il circuito"
        '
        'cboCircA
        '
        Me.cboCircA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCircA.FormattingEnabled = True
        Me.cboCircA.Location = New System.Drawing.Point(111, 10)
        Me.cboCircA.Name = "cboCircA"
        Me.cboCircA.Size = New System.Drawing.Size(370, 21)
        Me.cboCircA.TabIndex = 0
        '
        'pnlDistrComA
        '
        Me.pnlDistrComA.Controls.Add(Me.btnElimCircA)
        Me.pnlDistrComA.Controls.Add(Me.btnModCircA)
        Me.pnlDistrComA.Controls.Add(Me.btnAggCircA)
        Me.pnlDistrComA.Location = New System.Drawing.Point(9, 11)
        Me.pnlDistrComA.Name = "pnlDistrComA"
        Me.pnlDistrComA.Size = New System.Drawing.Size(263, 46)
        Me.pnlDistrComA.TabIndex = 14
        Me.pnlDistrComA.Visible = False
        '
        'btnElimCircA
        '
        Me.btnElimCircA.Location = New System.Drawing.Point(178, 3)
        Me.btnElimCircA.Name = "btnElimCircA"
        Me.btnElimCircA.Size = New System.Drawing.Size(80, 40)
        Me.btnElimCircA.TabIndex = 20
        Me.btnElimCircA.Text = "Elimina circuito"
        Me.btnElimCircA.UseVisualStyleBackColor = True
        '
        'btnModCircA
        '
        Me.btnModCircA.Location = New System.Drawing.Point(90, 3)
        Me.btnModCircA.Name = "btnModCircA"
        Me.btnModCircA.Size = New System.Drawing.Size(80, 40)
        Me.btnModCircA.TabIndex = 19
        Me.btnModCircA.Text = "Modifica circuito"
        Me.btnModCircA.UseVisualStyleBackColor = True
        '
        'btnAggCircA
        '
        Me.btnAggCircA.Location = New System.Drawing.Point(2, 3)
        Me.btnAggCircA.Name = "btnAggCircA"
        Me.btnAggCircA.Size = New System.Drawing.Size(80, 40)
        Me.btnAggCircA.TabIndex = 18
        Me.btnAggCircA.Tag = "0"
        Me.btnAggCircA.Text = "Aggiungi circuito" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnAggCircA.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.grdThetaAdistr)
        Me.GroupBox10.Controls.Add(Me.grpTubiA)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(9, 100)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(487, 582)
        Me.GroupBox10.TabIndex = 10
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Circuito"
        '
        'grdThetaAdistr
        '
        Me.grdThetaAdistr.AllowUserToAddRows = False
        Me.grdThetaAdistr.AllowUserToDeleteRows = False
        Me.grdThetaAdistr.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdThetaAdistr.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThetaAdistr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdThetaAdistr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaAdistr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn23})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaAdistr.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdThetaAdistr.Location = New System.Drawing.Point(26, 259)
        Me.grdThetaAdistr.Name = "grdThetaAdistr"
        Me.grdThetaAdistr.ReadOnly = True
        Me.grdThetaAdistr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaAdistr.Size = New System.Drawing.Size(204, 313)
        Me.grdThetaAdistr.TabIndex = 4
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Temperatura media nel circuito [°C]"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'grpTubiA
        '
        Me.grpTubiA.Controls.Add(Me.btnDuplTuboA)
        Me.grpTubiA.Controls.Add(Me.btnModTuboA)
        Me.grpTubiA.Controls.Add(Me.btnElimTuboA)
        Me.grpTubiA.Controls.Add(Me.btnAggTuboA)
        Me.grpTubiA.Controls.Add(Me.grdTubiA)
        Me.grpTubiA.ForeColor = System.Drawing.Color.Black
        Me.grpTubiA.Location = New System.Drawing.Point(11, 26)
        Me.grpTubiA.Name = "grpTubiA"
        Me.grpTubiA.Size = New System.Drawing.Size(470, 212)
        Me.grpTubiA.TabIndex = 5
        Me.grpTubiA.TabStop = False
        Me.grpTubiA.Text = "Tubazioni"
        '
        'btnDuplTuboA
        '
        Me.btnDuplTuboA.Location = New System.Drawing.Point(387, 112)
        Me.btnDuplTuboA.Name = "btnDuplTuboA"
        Me.btnDuplTuboA.Size = New System.Drawing.Size(80, 40)
        Me.btnDuplTuboA.TabIndex = 18
        Me.btnDuplTuboA.Text = "Duplica"
        Me.btnDuplTuboA.UseVisualStyleBackColor = True
        '
        'btnModTuboA
        '
        Me.btnModTuboA.Location = New System.Drawing.Point(387, 67)
        Me.btnModTuboA.Name = "btnModTuboA"
        Me.btnModTuboA.Size = New System.Drawing.Size(80, 40)
        Me.btnModTuboA.TabIndex = 17
        Me.btnModTuboA.Text = "Modifica"
        Me.btnModTuboA.UseVisualStyleBackColor = True
        '
        'btnElimTuboA
        '
        Me.btnElimTuboA.Enabled = False
        Me.btnElimTuboA.Location = New System.Drawing.Point(387, 157)
        Me.btnElimTuboA.Name = "btnElimTuboA"
        Me.btnElimTuboA.Size = New System.Drawing.Size(80, 40)
        Me.btnElimTuboA.TabIndex = 16
        Me.btnElimTuboA.Text = "Elimina"
        Me.btnElimTuboA.UseVisualStyleBackColor = True
        '
        'btnAggTuboA
        '
        Me.btnAggTuboA.Location = New System.Drawing.Point(387, 22)
        Me.btnAggTuboA.Name = "btnAggTuboA"
        Me.btnAggTuboA.Size = New System.Drawing.Size(80, 40)
        Me.btnAggTuboA.TabIndex = 15
        Me.btnAggTuboA.Text = "Aggiungi"
        Me.btnAggTuboA.UseVisualStyleBackColor = True
        '
        'grdTubiA
        '
        Me.grdTubiA.AllowUserToAddRows = False
        Me.grdTubiA.AllowUserToDeleteRows = False
        Me.grdTubiA.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdTubiA.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTubiA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdTubiA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTubiA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTubiA.DefaultCellStyle = DataGridViewCellStyle10
        Me.grdTubiA.Location = New System.Drawing.Point(13, 22)
        Me.grdTubiA.Name = "grdTubiA"
        Me.grdTubiA.ReadOnly = True
        Me.grdTubiA.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdTubiA.Size = New System.Drawing.Size(370, 175)
        Me.grdTubiA.TabIndex = 14
        '
        'DataGridViewTextBoxColumn24
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn24.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Width = 150
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "Psi [W/mK]"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Width = 50
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "L [m]"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Width = 50
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "Leq [m]"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Visible = False
        Me.DataGridViewTextBoxColumn27.Width = 50
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "q_ve [m³/h]"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Width = 50
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ComboBox1)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Controls.Add(Me.Label24)
        Me.GroupBox12.Controls.Add(Me.ComboBox2)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Black
        Me.GroupBox12.Location = New System.Drawing.Point(11, 105)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(483, 180)
        Me.GroupBox12.TabIndex = 9
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Tipo di rete di distribuzione"
        Me.GroupBox12.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1 piano", "2 piani", "3 piani", "4 piani", "5 piani", "Più di 5 piani"})
        Me.ComboBox1.Location = New System.Drawing.Point(132, 82)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(84, 21)
        Me.ComboBox1.TabIndex = 19
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(29, 124)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(291, 26)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Reti interne a temperatura compresa tra 10°C e 15°C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "isolate per e" & _
    "vitare la condensazione e con barriera di vapore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(29, 85)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(95, 13)
        Me.Label24.TabIndex = 10
        Me.Label24.Text = "Altezza dell'edificio"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Rete ad anello nel piano terreno e montanti verticali", "Rete a distribuzione orizzontale di piano"})
        Me.ComboBox2.Location = New System.Drawing.Point(17, 36)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(448, 21)
        Me.ComboBox2.TabIndex = 9
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Qaux,d [kWh]"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.Width = 60
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Qld [kWh]"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Width = 60
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Qldg [kWh]"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn20.Width = 60
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Qldp [kWh]"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Width = 60
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Qldc [kWh]"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Width = 60
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Qldu [kWh]"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 60
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Qd,out [kWh]"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Width = 60
        '
        'grdQdA
        '
        Me.grdQdA.AllowUserToAddRows = False
        Me.grdQdA.AllowUserToDeleteRows = False
        Me.grdQdA.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQdA.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQdA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdQdA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQdA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn21})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQdA.DefaultCellStyle = DataGridViewCellStyle13
        Me.grdQdA.Location = New System.Drawing.Point(518, 341)
        Me.grdQdA.Name = "grdQdA"
        Me.grdQdA.ReadOnly = True
        Me.grdQdA.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQdA.Size = New System.Drawing.Size(538, 338)
        Me.grdQdA.TabIndex = 13
        '
        'frmImpRaffrDistrA
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1165, 858)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lblEtaDtotA)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.grdQdA)
        Me.Name = "frmImpRaffrDistrA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di raffrescamento"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.grdAuxA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.pnlCircA.ResumeLayout(False)
        Me.pnlCircA.PerformLayout()
        Me.pnlDistrComA.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.grdThetaAdistr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTubiA.ResumeLayout(False)
        CType(Me.grdTubiA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.grdQdA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDuplAuxA As System.Windows.Forms.Button
    Friend WithEvents btnModAuxA As System.Windows.Forms.Button
    Friend WithEvents btnElimAuxA As System.Windows.Forms.Button
    Friend WithEvents btnDuplTuboA As System.Windows.Forms.Button
    Friend WithEvents btnModTuboA As System.Windows.Forms.Button
    Friend WithEvents btnElimTuboA As System.Windows.Forms.Button
End Class
