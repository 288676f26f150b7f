<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmElementi
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmElementi))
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
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabElementi = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnGiuOpa = New System.Windows.Forms.Button()
        Me.BtnSuOpa = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnImportOpa = New System.Windows.Forms.Button()
        Me.btnAggOpa = New System.Windows.Forms.Button()
        Me.GrdOpa = New System.Windows.Forms.DataGridView()
        Me.descr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colModOpa = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colDuplOpa = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colElimOpa = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnGiuFin = New System.Windows.Forms.Button()
        Me.BtnSuFin = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnImportFin = New System.Windows.Forms.Button()
        Me.btnAggFin = New System.Windows.Forms.Button()
        Me.GrdFin = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colModFin = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colDuplFin = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colElimFin = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnGiuPon = New System.Windows.Forms.Button()
        Me.BtnSuPon = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.btnImportPon = New System.Windows.Forms.Button()
        Me.btnAggPon = New System.Windows.Forms.Button()
        Me.GrdPon = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPsiInt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colModPon = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colDuplPon = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colElimPon = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabElementi.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdOpa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdFin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabElementi
        '
        Me.TabElementi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabElementi.Controls.Add(Me.TabPage1)
        Me.TabElementi.Controls.Add(Me.TabPage2)
        Me.TabElementi.Controls.Add(Me.TabPage3)
        Me.TabElementi.Location = New System.Drawing.Point(20, 86)
        Me.TabElementi.Name = "TabElementi"
        Me.TabElementi.SelectedIndex = 0
        Me.TabElementi.Size = New System.Drawing.Size(1225, 439)
        Me.TabElementi.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.BtnGiuOpa)
        Me.TabPage1.Controls.Add(Me.BtnSuOpa)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.btnImportOpa)
        Me.TabPage1.Controls.Add(Me.btnAggOpa)
        Me.TabPage1.Controls.Add(Me.GrdOpa)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1217, 413)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Elementi opachi"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 326)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(194, 80)
        Me.GroupBox1.TabIndex = 117
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Legenda"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 55)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "U = trasmittanza [W/m²K]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Yie = trasmittanza periodica [W/m²K]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "κi =capacità termica" &
    " interna [kJ/m²K]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "α = Assorbimento solare [-]"
        '
        'BtnGiuOpa
        '
        Me.BtnGiuOpa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnGiuOpa.FlatAppearance.BorderSize = 0
        Me.BtnGiuOpa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnGiuOpa.Image = CType(resources.GetObject("BtnGiuOpa.Image"), System.Drawing.Image)
        Me.BtnGiuOpa.Location = New System.Drawing.Point(11, 39)
        Me.BtnGiuOpa.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnGiuOpa.Name = "BtnGiuOpa"
        Me.BtnGiuOpa.Size = New System.Drawing.Size(48, 30)
        Me.BtnGiuOpa.TabIndex = 115
        Me.BtnGiuOpa.UseVisualStyleBackColor = True
        '
        'BtnSuOpa
        '
        Me.BtnSuOpa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnSuOpa.FlatAppearance.BorderSize = 0
        Me.BtnSuOpa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnSuOpa.Image = CType(resources.GetObject("BtnSuOpa.Image"), System.Drawing.Image)
        Me.BtnSuOpa.Location = New System.Drawing.Point(11, 11)
        Me.BtnSuOpa.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSuOpa.Name = "BtnSuOpa"
        Me.BtnSuOpa.Size = New System.Drawing.Size(48, 29)
        Me.BtnSuOpa.TabIndex = 116
        Me.BtnSuOpa.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(1127, 133)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 74)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 112
        Me.PictureBox1.TabStop = False
        '
        'btnImportOpa
        '
        Me.btnImportOpa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportOpa.BackColor = System.Drawing.Color.Transparent
        Me.btnImportOpa.FlatAppearance.BorderSize = 0
        Me.btnImportOpa.Location = New System.Drawing.Point(1127, 70)
        Me.btnImportOpa.Margin = New System.Windows.Forms.Padding(10)
        Me.btnImportOpa.Name = "btnImportOpa"
        Me.btnImportOpa.Size = New System.Drawing.Size(80, 50)
        Me.btnImportOpa.TabIndex = 2
        Me.btnImportOpa.Text = "Importa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "progetto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PAN"
        Me.btnImportOpa.UseVisualStyleBackColor = False
        '
        'btnAggOpa
        '
        Me.btnAggOpa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAggOpa.BackColor = System.Drawing.Color.Transparent
        Me.btnAggOpa.Location = New System.Drawing.Point(1127, 10)
        Me.btnAggOpa.Margin = New System.Windows.Forms.Padding(10)
        Me.btnAggOpa.Name = "btnAggOpa"
        Me.btnAggOpa.Size = New System.Drawing.Size(80, 40)
        Me.btnAggOpa.TabIndex = 0
        Me.btnAggOpa.Text = "Aggiungi"
        Me.btnAggOpa.UseVisualStyleBackColor = False
        '
        'GrdOpa
        '
        Me.GrdOpa.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.GrdOpa.AllowUserToAddRows = False
        Me.GrdOpa.AllowUserToDeleteRows = False
        Me.GrdOpa.AllowUserToResizeColumns = False
        Me.GrdOpa.AllowUserToResizeRows = False
        Me.GrdOpa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.GrdOpa.ColumnHeadersHeight = 60
        Me.GrdOpa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdOpa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.descr, Me.Column4, Me.Column6, Me.U, Me.Column9, Me.Column1, Me.Column2, Me.colModOpa, Me.colDuplOpa, Me.colElimOpa})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdOpa.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrdOpa.EnableHeadersVisualStyles = False
        Me.GrdOpa.Location = New System.Drawing.Point(10, 10)
        Me.GrdOpa.MultiSelect = False
        Me.GrdOpa.Name = "GrdOpa"
        Me.GrdOpa.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.NullValue = "rowindex"
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdOpa.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GrdOpa.RowHeadersWidth = 50
        Me.GrdOpa.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdOpa.Size = New System.Drawing.Size(1104, 313)
        Me.GrdOpa.TabIndex = 100
        '
        'descr
        '
        Me.descr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.NullValue = Nothing
        Me.descr.DefaultCellStyle = DataGridViewCellStyle4
        Me.descr.HeaderText = "Descrizione"
        Me.descr.MinimumWidth = 100
        Me.descr.Name = "descr"
        Me.descr.ReadOnly = True
        Me.descr.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column4
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column4.HeaderText = "Tipo"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column6
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N3"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column6.HeaderText = "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 80
        '
        'U
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N1"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.U.DefaultCellStyle = DataGridViewCellStyle7
        Me.U.HeaderText = "Capacità termica totale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "κ [kJ/m²K]"
        Me.U.MinimumWidth = 8
        Me.U.Name = "U"
        Me.U.ReadOnly = True
        Me.U.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.U.Visible = False
        Me.U.Width = 80
        '
        'Column9
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N3"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column9.HeaderText = "Yie" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.Column9.MinimumWidth = 8
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 80
        '
        'Column1
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column1.HeaderText = "κi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kJ/m²K]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N1"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column2.HeaderText = "α" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'colModOpa
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = "Modifica"
        Me.colModOpa.DefaultCellStyle = DataGridViewCellStyle11
        Me.colModOpa.HeaderText = ""
        Me.colModOpa.Name = "colModOpa"
        Me.colModOpa.ReadOnly = True
        Me.colModOpa.Width = 80
        '
        'colDuplOpa
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.NullValue = "Duplica"
        Me.colDuplOpa.DefaultCellStyle = DataGridViewCellStyle12
        Me.colDuplOpa.HeaderText = ""
        Me.colDuplOpa.Name = "colDuplOpa"
        Me.colDuplOpa.ReadOnly = True
        Me.colDuplOpa.Width = 80
        '
        'colElimOpa
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.NullValue = "Elimina"
        Me.colElimOpa.DefaultCellStyle = DataGridViewCellStyle13
        Me.colElimOpa.HeaderText = ""
        Me.colElimOpa.MinimumWidth = 8
        Me.colElimOpa.Name = "colElimOpa"
        Me.colElimOpa.ReadOnly = True
        Me.colElimOpa.Width = 80
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.BtnGiuFin)
        Me.TabPage2.Controls.Add(Me.BtnSuFin)
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.btnImportFin)
        Me.TabPage2.Controls.Add(Me.btnAggFin)
        Me.TabPage2.Controls.Add(Me.GrdFin)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1217, 413)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Elementi trasparenti"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 314)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 89)
        Me.GroupBox2.TabIndex = 122
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Legenda"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(328, 66)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'BtnGiuFin
        '
        Me.BtnGiuFin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnGiuFin.FlatAppearance.BorderSize = 0
        Me.BtnGiuFin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnGiuFin.Image = CType(resources.GetObject("BtnGiuFin.Image"), System.Drawing.Image)
        Me.BtnGiuFin.Location = New System.Drawing.Point(11, 39)
        Me.BtnGiuFin.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnGiuFin.Name = "BtnGiuFin"
        Me.BtnGiuFin.Size = New System.Drawing.Size(48, 30)
        Me.BtnGiuFin.TabIndex = 120
        Me.BtnGiuFin.UseVisualStyleBackColor = True
        '
        'BtnSuFin
        '
        Me.BtnSuFin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnSuFin.FlatAppearance.BorderSize = 0
        Me.BtnSuFin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnSuFin.Image = CType(resources.GetObject("BtnSuFin.Image"), System.Drawing.Image)
        Me.BtnSuFin.Location = New System.Drawing.Point(11, 11)
        Me.BtnSuFin.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSuFin.Name = "BtnSuFin"
        Me.BtnSuFin.Size = New System.Drawing.Size(48, 29)
        Me.BtnSuFin.TabIndex = 121
        Me.BtnSuFin.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(1127, 133)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(80, 74)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 117
        Me.PictureBox2.TabStop = False
        '
        'btnImportFin
        '
        Me.btnImportFin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportFin.BackColor = System.Drawing.Color.Transparent
        Me.btnImportFin.FlatAppearance.BorderSize = 0
        Me.btnImportFin.Location = New System.Drawing.Point(1127, 70)
        Me.btnImportFin.Margin = New System.Windows.Forms.Padding(10)
        Me.btnImportFin.Name = "btnImportFin"
        Me.btnImportFin.Size = New System.Drawing.Size(80, 50)
        Me.btnImportFin.TabIndex = 2
        Me.btnImportFin.Text = "Importa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "progetto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "APOLLO"
        Me.btnImportFin.UseVisualStyleBackColor = False
        '
        'btnAggFin
        '
        Me.btnAggFin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAggFin.BackColor = System.Drawing.Color.Transparent
        Me.btnAggFin.Location = New System.Drawing.Point(1127, 10)
        Me.btnAggFin.Margin = New System.Windows.Forms.Padding(10)
        Me.btnAggFin.Name = "btnAggFin"
        Me.btnAggFin.Size = New System.Drawing.Size(80, 40)
        Me.btnAggFin.TabIndex = 0
        Me.btnAggFin.Text = "Aggiungi"
        Me.btnAggFin.UseVisualStyleBackColor = False
        '
        'GrdFin
        '
        Me.GrdFin.AllowUserToAddRows = False
        Me.GrdFin.AllowUserToDeleteRows = False
        Me.GrdFin.AllowUserToResizeColumns = False
        Me.GrdFin.AllowUserToResizeRows = False
        Me.GrdFin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdFin.BackgroundColor = System.Drawing.Color.White
        Me.GrdFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdFin.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.GrdFin.ColumnHeadersHeight = 60
        Me.GrdFin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdFin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.A, Me.Column3, Me.Column5, Me.Column7, Me.colModFin, Me.colDuplFin, Me.colElimFin})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdFin.DefaultCellStyle = DataGridViewCellStyle15
        Me.GrdFin.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GrdFin.EnableHeadersVisualStyles = False
        Me.GrdFin.Location = New System.Drawing.Point(10, 10)
        Me.GrdFin.MultiSelect = False
        Me.GrdFin.Name = "GrdFin"
        Me.GrdFin.ReadOnly = True
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdFin.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.GrdFin.RowHeadersWidth = 50
        Me.GrdFin.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdFin.Size = New System.Drawing.Size(1104, 298)
        Me.GrdFin.TabIndex = 100
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.NullValue = Nothing
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N3"
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn2.HeaderText = "Uw" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'A
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        Me.A.DefaultCellStyle = DataGridViewCellStyle19
        Me.A.HeaderText = "Aw" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²]"
        Me.A.MinimumWidth = 8
        Me.A.Name = "A"
        Me.A.ReadOnly = True
        Me.A.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.A.Width = 80
        '
        'Column3
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N3"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column3.HeaderText = "U_shut" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 90
        '
        'Column5
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N3"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column5.HeaderText = "g_gl,n" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 80
        '
        'Column7
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N3"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column7.HeaderText = "g_(gl+sh)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[-]"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 80
        '
        'colModFin
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.NullValue = "Modifica"
        Me.colModFin.DefaultCellStyle = DataGridViewCellStyle23
        Me.colModFin.HeaderText = ""
        Me.colModFin.Name = "colModFin"
        Me.colModFin.ReadOnly = True
        Me.colModFin.Width = 80
        '
        'colDuplFin
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.NullValue = "Duplica"
        Me.colDuplFin.DefaultCellStyle = DataGridViewCellStyle24
        Me.colDuplFin.HeaderText = ""
        Me.colDuplFin.Name = "colDuplFin"
        Me.colDuplFin.ReadOnly = True
        Me.colDuplFin.Width = 80
        '
        'colElimFin
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.NullValue = "Elimina"
        Me.colElimFin.DefaultCellStyle = DataGridViewCellStyle25
        Me.colElimFin.HeaderText = ""
        Me.colElimFin.MinimumWidth = 8
        Me.colElimFin.Name = "colElimFin"
        Me.colElimFin.ReadOnly = True
        Me.colElimFin.Width = 80
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.BtnGiuPon)
        Me.TabPage3.Controls.Add(Me.BtnSuPon)
        Me.TabPage3.Controls.Add(Me.PictureBox3)
        Me.TabPage3.Controls.Add(Me.btnImportPon)
        Me.TabPage3.Controls.Add(Me.btnAggPon)
        Me.TabPage3.Controls.Add(Me.GrdPon)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1217, 413)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Ponti termici"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 361)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(186, 45)
        Me.GroupBox3.TabIndex = 126
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Legenda"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(183, 19)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Ψ = trasmittanza lineare [W/mK]"
        '
        'BtnGiuPon
        '
        Me.BtnGiuPon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnGiuPon.FlatAppearance.BorderSize = 0
        Me.BtnGiuPon.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnGiuPon.Image = CType(resources.GetObject("BtnGiuPon.Image"), System.Drawing.Image)
        Me.BtnGiuPon.Location = New System.Drawing.Point(11, 39)
        Me.BtnGiuPon.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnGiuPon.Name = "BtnGiuPon"
        Me.BtnGiuPon.Size = New System.Drawing.Size(48, 30)
        Me.BtnGiuPon.TabIndex = 124
        Me.BtnGiuPon.UseVisualStyleBackColor = True
        '
        'BtnSuPon
        '
        Me.BtnSuPon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnSuPon.FlatAppearance.BorderSize = 0
        Me.BtnSuPon.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnSuPon.Image = CType(resources.GetObject("BtnSuPon.Image"), System.Drawing.Image)
        Me.BtnSuPon.Location = New System.Drawing.Point(11, 11)
        Me.BtnSuPon.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSuPon.Name = "BtnSuPon"
        Me.BtnSuPon.Size = New System.Drawing.Size(48, 29)
        Me.BtnSuPon.TabIndex = 125
        Me.BtnSuPon.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox3.Location = New System.Drawing.Point(1127, 133)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(80, 74)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 119
        Me.PictureBox3.TabStop = False
        '
        'btnImportPon
        '
        Me.btnImportPon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportPon.BackColor = System.Drawing.Color.Transparent
        Me.btnImportPon.FlatAppearance.BorderSize = 0
        Me.btnImportPon.Location = New System.Drawing.Point(1127, 70)
        Me.btnImportPon.Margin = New System.Windows.Forms.Padding(10)
        Me.btnImportPon.Name = "btnImportPon"
        Me.btnImportPon.Size = New System.Drawing.Size(80, 50)
        Me.btnImportPon.TabIndex = 2
        Me.btnImportPon.Text = "Importa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "progetto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IRIS"
        Me.btnImportPon.UseVisualStyleBackColor = False
        '
        'btnAggPon
        '
        Me.btnAggPon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAggPon.BackColor = System.Drawing.Color.Transparent
        Me.btnAggPon.Location = New System.Drawing.Point(1127, 10)
        Me.btnAggPon.Margin = New System.Windows.Forms.Padding(10)
        Me.btnAggPon.Name = "btnAggPon"
        Me.btnAggPon.Size = New System.Drawing.Size(80, 40)
        Me.btnAggPon.TabIndex = 0
        Me.btnAggPon.Text = "Aggiungi"
        Me.btnAggPon.UseVisualStyleBackColor = False
        '
        'GrdPon
        '
        Me.GrdPon.AllowUserToAddRows = False
        Me.GrdPon.AllowUserToDeleteRows = False
        Me.GrdPon.AllowUserToResizeColumns = False
        Me.GrdPon.AllowUserToResizeRows = False
        Me.GrdPon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdPon.BackgroundColor = System.Drawing.Color.White
        Me.GrdPon.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdPon.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.GrdPon.ColumnHeadersHeight = 60
        Me.GrdPon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdPon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.Column8, Me.colPsiInt, Me.colModPon, Me.colDuplPon, Me.colElimPon})
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdPon.DefaultCellStyle = DataGridViewCellStyle27
        Me.GrdPon.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GrdPon.EnableHeadersVisualStyles = False
        Me.GrdPon.Location = New System.Drawing.Point(10, 10)
        Me.GrdPon.MultiSelect = False
        Me.GrdPon.Name = "GrdPon"
        Me.GrdPon.ReadOnly = True
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdPon.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.GrdPon.RowHeadersWidth = 50
        Me.GrdPon.Size = New System.Drawing.Size(1106, 345)
        Me.GrdPon.TabIndex = 100
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn3.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column8
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle30
        Me.Column8.HeaderText = "Tipo"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 200
        '
        'colPsiInt
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N3"
        Me.colPsiInt.DefaultCellStyle = DataGridViewCellStyle31
        Me.colPsiInt.HeaderText = "Ψ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/mK]"
        Me.colPsiInt.MinimumWidth = 8
        Me.colPsiInt.Name = "colPsiInt"
        Me.colPsiInt.ReadOnly = True
        Me.colPsiInt.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colPsiInt.Width = 80
        '
        'colModPon
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.NullValue = "Modifica"
        Me.colModPon.DefaultCellStyle = DataGridViewCellStyle32
        Me.colModPon.HeaderText = ""
        Me.colModPon.Name = "colModPon"
        Me.colModPon.ReadOnly = True
        Me.colModPon.Width = 80
        '
        'colDuplPon
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.NullValue = "Duplica"
        Me.colDuplPon.DefaultCellStyle = DataGridViewCellStyle33
        Me.colDuplPon.HeaderText = ""
        Me.colDuplPon.Name = "colDuplPon"
        Me.colDuplPon.ReadOnly = True
        Me.colDuplPon.Width = 80
        '
        'colElimPon
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.NullValue = "Elimina"
        Me.colElimPon.DefaultCellStyle = DataGridViewCellStyle34
        Me.colElimPon.HeaderText = ""
        Me.colElimPon.MinimumWidth = 8
        Me.colElimPon.Name = "colElimPon"
        Me.colElimPon.ReadOnly = True
        Me.colElimPon.Width = 80
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TabElementi)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1257, 528)
        Me.Panel1.TabIndex = 1
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox7.InitialImage = Nothing
        Me.PictureBox7.Location = New System.Drawing.Point(20, 21)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(50, 51)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 106
        Me.PictureBox7.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(90, 47)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 25)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Elementi disperdenti"
        '
        'FrmElementi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1257, 528)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmElementi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elementi disperdenti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabElementi.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdOpa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdFin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabElementi As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnImportOpa As Button
    Friend WithEvents btnAggOpa As Button
    Friend WithEvents GrdOpa As DataGridView
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents btnImportFin As Button
    Friend WithEvents btnAggFin As Button
    Friend WithEvents GrdFin As DataGridView
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents btnImportPon As Button
    Friend WithEvents btnAggPon As Button
    Friend WithEvents GrdPon As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnGiuOpa As Button
    Friend WithEvents BtnSuOpa As Button
    Friend WithEvents BtnGiuFin As Button
    Friend WithEvents BtnSuFin As Button
    Friend WithEvents BtnGiuPon As Button
    Friend WithEvents BtnSuPon As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents descr As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents U As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents colModOpa As DataGridViewButtonColumn
    Friend WithEvents colDuplOpa As DataGridViewButtonColumn
    Friend WithEvents colElimOpa As DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents colPsiInt As DataGridViewTextBoxColumn
    Friend WithEvents colModPon As DataGridViewButtonColumn
    Friend WithEvents colDuplPon As DataGridViewButtonColumn
    Friend WithEvents colElimPon As DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents A As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents colModFin As DataGridViewButtonColumn
    Friend WithEvents colDuplFin As DataGridViewButtonColumn
    Friend WithEvents colElimFin As DataGridViewButtonColumn
End Class
