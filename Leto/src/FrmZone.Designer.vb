<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmZone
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmZone))
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkSel = New System.Windows.Forms.CheckBox()
        Me.BtnGiuH = New System.Windows.Forms.Button()
        Me.BtnSuH = New System.Windows.Forms.Button()
        Me.BtnAddH = New System.Windows.Forms.Button()
        Me.GrdZoneH = New System.Windows.Forms.DataGridView()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnGiuU = New System.Windows.Forms.Button()
        Me.BtnSuU = New System.Windows.Forms.Button()
        Me.BtnAddU = New System.Windows.Forms.Button()
        Me.GrdZoneU = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnGiuUI = New System.Windows.Forms.Button()
        Me.BtnSuUI = New System.Windows.Forms.Button()
        Me.BtnAddUI = New System.Windows.Forms.Button()
        Me.GrdUI = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnElimCert = New System.Windows.Forms.Button()
        Me.BtnZonaCert = New System.Windows.Forms.Button()
        Me.BtnAnnulla = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GrdZoneH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GrdZoneU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GrdUI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1052, 713)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ChkSel)
        Me.GroupBox2.Controls.Add(Me.BtnGiuH)
        Me.GroupBox2.Controls.Add(Me.BtnSuH)
        Me.GroupBox2.Controls.Add(Me.BtnAddH)
        Me.GroupBox2.Controls.Add(Me.GrdZoneH)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(529, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(520, 350)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zone riscaldate"
        '
        'ChkSel
        '
        Me.ChkSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkSel.AutoSize = True
        Me.ChkSel.Location = New System.Drawing.Point(317, 36)
        Me.ChkSel.Name = "ChkSel"
        Me.ChkSel.Size = New System.Drawing.Size(15, 14)
        Me.ChkSel.TabIndex = 27
        Me.ChkSel.UseVisualStyleBackColor = True
        '
        'BtnGiuH
        '
        Me.BtnGiuH.BackgroundImage = CType(resources.GetObject("BtnGiuH.BackgroundImage"), System.Drawing.Image)
        Me.BtnGiuH.Location = New System.Drawing.Point(7, 93)
        Me.BtnGiuH.Name = "BtnGiuH"
        Me.BtnGiuH.Size = New System.Drawing.Size(28, 25)
        Me.BtnGiuH.TabIndex = 26
        Me.BtnGiuH.UseVisualStyleBackColor = True
        '
        'BtnSuH
        '
        Me.BtnSuH.BackgroundImage = CType(resources.GetObject("BtnSuH.BackgroundImage"), System.Drawing.Image)
        Me.BtnSuH.Location = New System.Drawing.Point(7, 62)
        Me.BtnSuH.Name = "BtnSuH"
        Me.BtnSuH.Size = New System.Drawing.Size(28, 25)
        Me.BtnSuH.TabIndex = 25
        Me.BtnSuH.UseVisualStyleBackColor = True
        '
        'BtnAddH
        '
        Me.BtnAddH.Location = New System.Drawing.Point(42, 23)
        Me.BtnAddH.Name = "BtnAddH"
        Me.BtnAddH.Size = New System.Drawing.Size(48, 38)
        Me.BtnAddH.TabIndex = 7
        Me.BtnAddH.Text = "+"
        Me.BtnAddH.UseVisualStyleBackColor = True
        '
        'GrdZoneH
        '
        Me.GrdZoneH.AllowUserToAddRows = False
        Me.GrdZoneH.AllowUserToDeleteRows = False
        Me.GrdZoneH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdZoneH.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdZoneH.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.GrdZoneH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdZoneH.ColumnHeadersHeight = 40
        Me.GrdZoneH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdZoneH.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Descrizione, Me.Column5, Me.Column6, Me.Column1, Me.Column2})
        Me.GrdZoneH.Location = New System.Drawing.Point(41, 22)
        Me.GrdZoneH.MultiSelect = False
        Me.GrdZoneH.Name = "GrdZoneH"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdZoneH.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.GrdZoneH.RowHeadersWidth = 50
        Me.GrdZoneH.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdZoneH.Size = New System.Drawing.Size(470, 320)
        Me.GrdZoneH.TabIndex = 5
        Me.GrdZoneH.Tag = "0"
        '
        'Descrizione
        '
        Me.Descrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Descrizione.DefaultCellStyle = DataGridViewCellStyle22
        Me.Descrizione.HeaderText = "Descrizione"
        Me.Descrizione.MinimumWidth = 100
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column5.HeaderText = "Unità immobiliare"
        Me.Column5.MinimumWidth = 100
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Column6
        '
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 50
        '
        'Column1
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.NullValue = "Duplica"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.NullValue = "Elimina"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle24
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 80
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.BtnGiuU)
        Me.GroupBox3.Controls.Add(Me.BtnSuU)
        Me.GroupBox3.Controls.Add(Me.BtnAddU)
        Me.GroupBox3.Controls.Add(Me.GrdZoneU)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(529, 359)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(520, 351)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Zone non riscaldate"
        '
        'BtnGiuU
        '
        Me.BtnGiuU.Image = CType(resources.GetObject("BtnGiuU.Image"), System.Drawing.Image)
        Me.BtnGiuU.Location = New System.Drawing.Point(7, 90)
        Me.BtnGiuU.Name = "BtnGiuU"
        Me.BtnGiuU.Size = New System.Drawing.Size(28, 25)
        Me.BtnGiuU.TabIndex = 26
        Me.BtnGiuU.UseVisualStyleBackColor = True
        '
        'BtnSuU
        '
        Me.BtnSuU.Image = CType(resources.GetObject("BtnSuU.Image"), System.Drawing.Image)
        Me.BtnSuU.Location = New System.Drawing.Point(7, 59)
        Me.BtnSuU.Name = "BtnSuU"
        Me.BtnSuU.Size = New System.Drawing.Size(28, 25)
        Me.BtnSuU.TabIndex = 25
        Me.BtnSuU.UseVisualStyleBackColor = True
        '
        'BtnAddU
        '
        Me.BtnAddU.Location = New System.Drawing.Point(42, 20)
        Me.BtnAddU.Name = "BtnAddU"
        Me.BtnAddU.Size = New System.Drawing.Size(48, 38)
        Me.BtnAddU.TabIndex = 9
        Me.BtnAddU.Text = "+"
        Me.BtnAddU.UseVisualStyleBackColor = True
        '
        'GrdZoneU
        '
        Me.GrdZoneU.AllowUserToAddRows = False
        Me.GrdZoneU.AllowUserToDeleteRows = False
        Me.GrdZoneU.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdZoneU.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdZoneU.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.GrdZoneU.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdZoneU.ColumnHeadersHeight = 40
        Me.GrdZoneU.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdZoneU.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Tipo, Me.Column3, Me.Column4})
        Me.GrdZoneU.Location = New System.Drawing.Point(41, 19)
        Me.GrdZoneU.MultiSelect = False
        Me.GrdZoneU.Name = "GrdZoneU"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdZoneU.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.GrdZoneU.RowHeadersWidth = 50
        Me.GrdZoneU.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdZoneU.Size = New System.Drawing.Size(470, 324)
        Me.GrdZoneU.TabIndex = 8
        Me.GrdZoneU.Tag = "1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Tipo
        '
        Me.Tipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tipo.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.Items.AddRange(New Object() {"Piano interrato o seminterrato", "Sottotetto", "Area interna di circolazione", "Serra solare", "Altro ambiente non riscaldato"})
        Me.Tipo.MinimumWidth = 100
        Me.Tipo.Name = "Tipo"
        Me.Tipo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Column3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = "Duplica"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'Column4
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = "Elimina"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 80
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.BtnGiuUI)
        Me.GroupBox1.Controls.Add(Me.BtnSuUI)
        Me.GroupBox1.Controls.Add(Me.BtnAddUI)
        Me.GroupBox1.Controls.Add(Me.GrdUI)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 350)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Unità immobiliari"
        '
        'BtnGiuUI
        '
        Me.BtnGiuUI.BackgroundImage = CType(resources.GetObject("BtnGiuUI.BackgroundImage"), System.Drawing.Image)
        Me.BtnGiuUI.Location = New System.Drawing.Point(7, 93)
        Me.BtnGiuUI.Name = "BtnGiuUI"
        Me.BtnGiuUI.Size = New System.Drawing.Size(28, 25)
        Me.BtnGiuUI.TabIndex = 26
        Me.BtnGiuUI.UseVisualStyleBackColor = True
        '
        'BtnSuUI
        '
        Me.BtnSuUI.BackgroundImage = CType(resources.GetObject("BtnSuUI.BackgroundImage"), System.Drawing.Image)
        Me.BtnSuUI.Location = New System.Drawing.Point(7, 62)
        Me.BtnSuUI.Name = "BtnSuUI"
        Me.BtnSuUI.Size = New System.Drawing.Size(28, 25)
        Me.BtnSuUI.TabIndex = 25
        Me.BtnSuUI.UseVisualStyleBackColor = True
        '
        'BtnAddUI
        '
        Me.BtnAddUI.Location = New System.Drawing.Point(42, 23)
        Me.BtnAddUI.Name = "BtnAddUI"
        Me.BtnAddUI.Size = New System.Drawing.Size(48, 38)
        Me.BtnAddUI.TabIndex = 7
        Me.BtnAddUI.Text = "+"
        Me.BtnAddUI.UseVisualStyleBackColor = True
        '
        'GrdUI
        '
        Me.GrdUI.AllowUserToAddRows = False
        Me.GrdUI.AllowUserToDeleteRows = False
        Me.GrdUI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdUI.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdUI.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.GrdUI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdUI.ColumnHeadersHeight = 40
        Me.GrdUI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdUI.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewButtonColumn1, Me.DataGridViewButtonColumn2})
        Me.GrdUI.Location = New System.Drawing.Point(41, 22)
        Me.GrdUI.MultiSelect = False
        Me.GrdUI.Name = "GrdUI"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrdUI.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.GrdUI.RowHeadersWidth = 50
        Me.GrdUI.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdUI.Size = New System.Drawing.Size(470, 320)
        Me.GrdUI.TabIndex = 5
        Me.GrdUI.Tag = "0"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn2.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn3.HeaderText = "Zone termiche"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewButtonColumn1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = "Associa zone"
        Me.DataGridViewButtonColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewButtonColumn1.HeaderText = ""
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.ReadOnly = True
        Me.DataGridViewButtonColumn1.Width = 80
        '
        'DataGridViewButtonColumn2
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.NullValue = "Elimina"
        Me.DataGridViewButtonColumn2.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewButtonColumn2.HeaderText = ""
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.Width = 80
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.BtnElimCert)
        Me.Panel1.Controls.Add(Me.BtnZonaCert)
        Me.Panel1.Controls.Add(Me.BtnAnnulla)
        Me.Panel1.Location = New System.Drawing.Point(3, 359)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(520, 351)
        Me.Panel1.TabIndex = 14
        '
        'BtnElimCert
        '
        Me.BtnElimCert.Location = New System.Drawing.Point(147, 20)
        Me.BtnElimCert.Name = "BtnElimCert"
        Me.BtnElimCert.Size = New System.Drawing.Size(100, 50)
        Me.BtnElimCert.TabIndex = 33
        Me.BtnElimCert.Text = "Elimina unità immobliari vuote"
        Me.BtnElimCert.UseVisualStyleBackColor = True
        '
        'BtnZonaCert
        '
        Me.BtnZonaCert.Location = New System.Drawing.Point(41, 20)
        Me.BtnZonaCert.Name = "BtnZonaCert"
        Me.BtnZonaCert.Size = New System.Drawing.Size(100, 50)
        Me.BtnZonaCert.TabIndex = 32
        Me.BtnZonaCert.Text = "Una zona per unità immobiliare"
        Me.BtnZonaCert.UseVisualStyleBackColor = True
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.Location = New System.Drawing.Point(253, 20)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(120, 50)
        Me.BtnAnnulla.TabIndex = 31
        Me.BtnAnnulla.Text = "Annulla tutte le associazioni zone-unità immobiliari"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
        '
        'FrmZone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1060, 722)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FrmZone"
        Me.Text = "Gestione zone"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GrdZoneH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GrdZoneU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.GrdUI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnGiuH As System.Windows.Forms.Button
    Friend WithEvents BtnSuH As System.Windows.Forms.Button
    Friend WithEvents BtnAddH As System.Windows.Forms.Button
    Friend WithEvents GrdZoneH As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnGiuU As System.Windows.Forms.Button
    Friend WithEvents BtnSuU As System.Windows.Forms.Button
    Friend WithEvents BtnAddU As System.Windows.Forms.Button
    Friend WithEvents GrdZoneU As System.Windows.Forms.DataGridView
    Friend WithEvents ChkSel As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnGiuUI As System.Windows.Forms.Button
    Friend WithEvents BtnSuUI As System.Windows.Forms.Button
    Friend WithEvents BtnAddUI As System.Windows.Forms.Button
    Friend WithEvents GrdUI As System.Windows.Forms.DataGridView
    Friend WithEvents Descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnElimCert As System.Windows.Forms.Button
    Friend WithEvents BtnZonaCert As System.Windows.Forms.Button
    Friend WithEvents BtnAnnulla As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tipo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewButtonColumn

End Class
