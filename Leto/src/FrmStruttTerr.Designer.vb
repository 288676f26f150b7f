<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStruttTerr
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
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GrdOpa = New System.Windows.Forms.DataGridView()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column32 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GrpOpa = New System.Windows.Forms.GroupBox()
        Me.btnAggOpa = New System.Windows.Forms.Button()
        Me.grpPonti = New System.Windows.Forms.GroupBox()
        Me.btnAggPon = New System.Windows.Forms.Button()
        Me.GrdPon = New System.Windows.Forms.DataGridView()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column37 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbtBvesp1 = New System.Windows.Forms.RadioButton()
        Me.RbtBvesp0 = New System.Windows.Forms.RadioButton()
        Me.GrpHD = New System.Windows.Forms.GroupBox()
        Me.GrdHD = New System.Windows.Forms.DataGridView()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chrTorta = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.GrdOpa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpOpa.SuspendLayout()
        Me.grpPonti.SuspendLayout()
        CType(Me.GrdPon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GrpHD.SuspendLayout()
        CType(Me.GrdHD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chrTorta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrdOpa
        '
        Me.GrdOpa.AllowUserToAddRows = False
        Me.GrdOpa.AllowUserToDeleteRows = False
        Me.GrdOpa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdOpa.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdOpa.BackgroundColor = System.Drawing.Color.White
        Me.GrdOpa.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdOpa.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GrdOpa.ColumnHeadersHeight = 45
        Me.GrdOpa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdOpa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column24, Me.Column14, Me.Column6, Me.Column7, Me.Column4, Me.Column23, Me.Column30, Me.Column31, Me.Column32})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdOpa.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrdOpa.Location = New System.Drawing.Point(15, 25)
        Me.GrdOpa.Name = "GrdOpa"
        Me.GrdOpa.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdOpa.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GrdOpa.RowHeadersWidth = 50
        Me.GrdOpa.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdOpa.Size = New System.Drawing.Size(854, 325)
        Me.GrdOpa.TabIndex = 19
        '
        'Column24
        '
        Me.Column24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column24.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column24.HeaderText = "Descrizione"
        Me.Column24.MinimumWidth = 100
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        '
        'Column14
        '
        DataGridViewCellStyle12.Format = "N2"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column14.HeaderText = "Area" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [m" & Global.Microsoft.VisualBasic.ChrW(178) & "]"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Width = 60
        '
        'Column6
        '
        DataGridViewCellStyle13.Format = "N3"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column6.HeaderText = "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m" & Global.Microsoft.VisualBasic.ChrW(178) & "K]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 60
        '
        'Column7
        '
        DataGridViewCellStyle14.Format = "N1"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column7.HeaderText = "κ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kJ/m" & Global.Microsoft.VisualBasic.ChrW(178) & "K]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 60
        '
        'Column4
        '
        DataGridViewCellStyle15.Format = "N3"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column4.HeaderText = "Yie" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m" & Global.Microsoft.VisualBasic.ChrW(178) & "K]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 60
        '
        'Column23
        '
        Me.Column23.HeaderText = "H" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/K]"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        '
        'Column30
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = "Modifica"
        Me.Column30.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column30.HeaderText = ""
        Me.Column30.Name = "Column30"
        Me.Column30.ReadOnly = True
        Me.Column30.Width = 80
        '
        'Column31
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = "Duplica"
        Me.Column31.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column31.HeaderText = ""
        Me.Column31.Name = "Column31"
        Me.Column31.ReadOnly = True
        Me.Column31.Width = 80
        '
        'Column32
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = "Elimina"
        Me.Column32.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column32.HeaderText = ""
        Me.Column32.Name = "Column32"
        Me.Column32.ReadOnly = True
        Me.Column32.Width = 80
        '
        'GrpOpa
        '
        Me.GrpOpa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpOpa.Controls.Add(Me.btnAggOpa)
        Me.GrpOpa.Controls.Add(Me.GrdOpa)
        Me.GrpOpa.Location = New System.Drawing.Point(3, 64)
        Me.GrpOpa.Name = "GrpOpa"
        Me.GrpOpa.Size = New System.Drawing.Size(875, 356)
        Me.GrpOpa.TabIndex = 24
        Me.GrpOpa.TabStop = False
        Me.GrpOpa.Text = "Elementi opachi"
        '
        'btnAggOpa
        '
        Me.btnAggOpa.Location = New System.Drawing.Point(16, 26)
        Me.btnAggOpa.Name = "btnAggOpa"
        Me.btnAggOpa.Size = New System.Drawing.Size(48, 43)
        Me.btnAggOpa.TabIndex = 20
        Me.btnAggOpa.Text = "+"
        Me.btnAggOpa.UseVisualStyleBackColor = True
        '
        'grpPonti
        '
        Me.grpPonti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPonti.Controls.Add(Me.btnAggPon)
        Me.grpPonti.Controls.Add(Me.GrdPon)
        Me.grpPonti.Location = New System.Drawing.Point(3, 426)
        Me.grpPonti.Name = "grpPonti"
        Me.grpPonti.Size = New System.Drawing.Size(875, 356)
        Me.grpPonti.TabIndex = 26
        Me.grpPonti.TabStop = False
        Me.grpPonti.Text = "Ponti termici"
        '
        'btnAggPon
        '
        Me.btnAggPon.Location = New System.Drawing.Point(16, 26)
        Me.btnAggPon.Name = "btnAggPon"
        Me.btnAggPon.Size = New System.Drawing.Size(48, 43)
        Me.btnAggPon.TabIndex = 3
        Me.btnAggPon.Text = "+"
        Me.btnAggPon.UseVisualStyleBackColor = True
        '
        'GrdPon
        '
        Me.GrdPon.AllowUserToAddRows = False
        Me.GrdPon.AllowUserToDeleteRows = False
        Me.GrdPon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdPon.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdPon.BackgroundColor = System.Drawing.Color.White
        Me.GrdPon.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdPon.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.GrdPon.ColumnHeadersHeight = 45
        Me.GrdPon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdPon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column25, Me.Column22, Me.Column1, Me.Column27, Me.Column29, Me.Column36, Me.Column37, Me.Column38})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdPon.DefaultCellStyle = DataGridViewCellStyle9
        Me.GrdPon.Location = New System.Drawing.Point(15, 25)
        Me.GrdPon.Name = "GrdPon"
        Me.GrdPon.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdPon.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.GrdPon.RowHeadersWidth = 50
        Me.GrdPon.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdPon.Size = New System.Drawing.Size(854, 322)
        Me.GrdPon.TabIndex = 2
        '
        'Column25
        '
        Me.Column25.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column25.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column25.HeaderText = "Descrizione"
        Me.Column25.MinimumWidth = 100
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        '
        'Column22
        '
        DataGridViewCellStyle19.Format = "N2"
        Me.Column22.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column22.HeaderText = "Lungh." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [m]"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Width = 60
        '
        'Column1
        '
        DataGridViewCellStyle20.Format = "0.0%"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column1.HeaderText = "Pertinenza [%]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 60
        '
        'Column27
        '
        DataGridViewCellStyle21.Format = "N3"
        Me.Column27.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column27.HeaderText = "Ψ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        Me.Column27.Width = 60
        '
        'Column29
        '
        Me.Column29.HeaderText = "H" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/K]"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        '
        'Column36
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.NullValue = "Modifica"
        Me.Column36.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column36.HeaderText = ""
        Me.Column36.Name = "Column36"
        Me.Column36.ReadOnly = True
        Me.Column36.Width = 80
        '
        'Column37
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.NullValue = "Duplica"
        Me.Column37.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column37.HeaderText = ""
        Me.Column37.Name = "Column37"
        Me.Column37.ReadOnly = True
        Me.Column37.Width = 80
        '
        'Column38
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.NullValue = "Elimina"
        Me.Column38.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column38.HeaderText = ""
        Me.Column38.Name = "Column38"
        Me.Column38.ReadOnly = True
        Me.Column38.Width = 80
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GrpHD, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grpPonti, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GrpOpa, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1159, 785)
        Me.TableLayoutPanel1.TabIndex = 37
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtBvesp1)
        Me.GroupBox1.Controls.Add(Me.RbtBvesp0)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(218, 55)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        '
        'RbtBvesp1
        '
        Me.RbtBvesp1.AutoSize = True
        Me.RbtBvesp1.Location = New System.Drawing.Point(88, 22)
        Me.RbtBvesp1.Name = "RbtBvesp1"
        Me.RbtBvesp1.Size = New System.Drawing.Size(109, 17)
        Me.RbtBvesp1.TabIndex = 14
        Me.RbtBvesp1.Tag = "1"
        Me.RbtBvesp1.Text = "su vespaio aerato"
        Me.RbtBvesp1.UseVisualStyleBackColor = True
        '
        'RbtBvesp0
        '
        Me.RbtBvesp0.AutoSize = True
        Me.RbtBvesp0.Location = New System.Drawing.Point(10, 22)
        Me.RbtBvesp0.Name = "RbtBvesp0"
        Me.RbtBvesp0.Size = New System.Drawing.Size(72, 17)
        Me.RbtBvesp0.TabIndex = 13
        Me.RbtBvesp0.Tag = "0"
        Me.RbtBvesp0.Text = "su terreno"
        Me.RbtBvesp0.UseVisualStyleBackColor = True
        '
        'GrpHD
        '
        Me.GrpHD.Controls.Add(Me.GrdHD)
        Me.GrpHD.Controls.Add(Me.chrTorta)
        Me.GrpHD.Location = New System.Drawing.Point(884, 64)
        Me.GrpHD.Name = "GrpHD"
        Me.TableLayoutPanel1.SetRowSpan(Me.GrpHD, 2)
        Me.GrpHD.Size = New System.Drawing.Size(272, 452)
        Me.GrpHD.TabIndex = 37
        Me.GrpHD.TabStop = False
        Me.GrpHD.Text = "Coefficienti di trasmissione"
        '
        'GrdHD
        '
        Me.GrdHD.AllowUserToAddRows = False
        Me.GrdHD.AllowUserToDeleteRows = False
        Me.GrdHD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdHD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdHD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column39, Me.Column40})
        Me.GrdHD.Location = New System.Drawing.Point(6, 25)
        Me.GrdHD.Name = "GrdHD"
        Me.GrdHD.ReadOnly = True
        Me.GrdHD.RowHeadersWidth = 140
        Me.GrdHD.Size = New System.Drawing.Size(260, 150)
        Me.GrdHD.TabIndex = 54
        '
        'Column39
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        Me.Column39.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column39.HeaderText = "HD [W/K]"
        Me.Column39.Name = "Column39"
        Me.Column39.ReadOnly = True
        Me.Column39.Width = 60
        '
        'Column40
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "0.0 %"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.Column40.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column40.HeaderText = ""
        Me.Column40.Name = "Column40"
        Me.Column40.ReadOnly = True
        Me.Column40.Width = 60
        '
        'chrTorta
        '
        Me.chrTorta.Location = New System.Drawing.Point(6, 181)
        Me.chrTorta.Name = "chrTorta"
        Me.chrTorta.Size = New System.Drawing.Size(260, 260)
        Me.chrTorta.TabIndex = 52
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(1, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 496)
        Me.Panel2.TabIndex = 38
        '
        'FrmStruttTerr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1161, 788)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmStruttTerr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Involucro"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GrdOpa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpOpa.ResumeLayout(False)
        Me.grpPonti.ResumeLayout(False)
        CType(Me.GrdPon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GrpHD.ResumeLayout(False)
        CType(Me.GrdHD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrTorta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrdOpa As DataGridView
    Friend WithEvents GrpOpa As GroupBox
    Friend WithEvents grpPonti As GroupBox
    Friend WithEvents GrdPon As DataGridView
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents GrpHD As GroupBox
    Friend WithEvents chrTorta As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents btnAggOpa As Button
    Friend WithEvents btnAggPon As Button
    Friend WithEvents GrdHD As DataGridView
    Friend WithEvents Column39 As DataGridViewTextBoxColumn
    Friend WithEvents Column40 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RbtBvesp1 As RadioButton
    Friend WithEvents RbtBvesp0 As RadioButton
    Friend WithEvents Column25 As DataGridViewTextBoxColumn
    Friend WithEvents Column22 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column27 As DataGridViewTextBoxColumn
    Friend WithEvents Column29 As DataGridViewImageColumn
    Friend WithEvents Column36 As DataGridViewButtonColumn
    Friend WithEvents Column37 As DataGridViewButtonColumn
    Friend WithEvents Column38 As DataGridViewButtonColumn
    Friend WithEvents Column24 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column23 As DataGridViewImageColumn
    Friend WithEvents Column30 As DataGridViewButtonColumn
    Friend WithEvents Column31 As DataGridViewButtonColumn
    Friend WithEvents Column32 As DataGridViewButtonColumn
End Class
