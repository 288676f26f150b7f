<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpRaffrDistrA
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
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        GroupBox5 = New GroupBox()
        BtnAggAuxA = New Button()
        GrdAuxA = New DataGridView()
        DataGridViewTextBoxColumn9 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn10 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn11 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn15 = New DataGridViewTextBoxColumn()
        Column4 = New DataGridViewButtonColumn()
        Column5 = New DataGridViewButtonColumn()
        Column6 = New DataGridViewButtonColumn()
        LblEtaDtotA = New Label()
        Label7 = New Label()
        GroupBox9 = New GroupBox()
        LblEtaDA = New Label()
        PnlCircA = New Panel()
        Label31 = New Label()
        CboCircA = New ComboBox()
        PnlDistrComA = New Panel()
        BtnElimCircA = New Button()
        BtnModCircA = New Button()
        BtnAggCircA = New Button()
        GroupBox10 = New GroupBox()
        GrdThetaAdistr = New DataGridView()
        DataGridViewTextBoxColumn23 = New DataGridViewTextBoxColumn()
        GrpTubiA = New GroupBox()
        BtnAggTuboA = New Button()
        GrdTubiA = New DataGridView()
        DataGridViewTextBoxColumn24 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn25 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn26 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn27 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn28 = New DataGridViewTextBoxColumn()
        Column1 = New DataGridViewButtonColumn()
        Column2 = New DataGridViewButtonColumn()
        Column3 = New DataGridViewButtonColumn()
        GroupBox12 = New GroupBox()
        ComboBox1 = New ComboBox()
        Label23 = New Label()
        Label24 = New Label()
        ComboBox2 = New ComboBox()
        LblDistrA = New Label()
        DataGridViewTextBoxColumn21 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn22 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn20 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn19 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn18 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn17 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn16 = New DataGridViewTextBoxColumn()
        GrdQdA = New DataGridView()
        TableLayoutPanel1 = New TableLayoutPanel()
        Panel1 = New Panel()
        GroupBox5.SuspendLayout()
        CType(GrdAuxA, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox9.SuspendLayout()
        PnlCircA.SuspendLayout()
        PnlDistrComA.SuspendLayout()
        GroupBox10.SuspendLayout()
        CType(GrdThetaAdistr, ComponentModel.ISupportInitialize).BeginInit()
        GrpTubiA.SuspendLayout()
        CType(GrdTubiA, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox12.SuspendLayout()
        CType(GrdQdA, ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel1.SuspendLayout()
        Panel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' GroupBox5
        ' 
        GroupBox5.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox5.Controls.Add(BtnAggAuxA)
        GroupBox5.Controls.Add(GrdAuxA)
        GroupBox5.ForeColor = Color.Black
        GroupBox5.Location = New Point(614, 66)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New Size(605, 379)
        GroupBox5.TabIndex = 16
        GroupBox5.TabStop = False
        GroupBox5.Text = "Ausiliari della distribuzione"
        ' 
        ' BtnAggAuxA
        ' 
        BtnAggAuxA.Location = New Point(6, 19)
        BtnAggAuxA.Name = "BtnAggAuxA"
        BtnAggAuxA.Size = New Size(40, 46)
        BtnAggAuxA.TabIndex = 18
        BtnAggAuxA.Text = "+"
        BtnAggAuxA.UseVisualStyleBackColor = True
        ' 
        ' GrdAuxA
        ' 
        GrdAuxA.AllowUserToAddRows = False
        GrdAuxA.AllowUserToDeleteRows = False
        GrdAuxA.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GrdAuxA.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        GrdAuxA.BorderStyle = BorderStyle.None
        DataGridViewCellStyle37.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = SystemColors.Control
        DataGridViewCellStyle37.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle37.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = DataGridViewTriState.True
        GrdAuxA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle37
        GrdAuxA.ColumnHeadersHeight = 47
        GrdAuxA.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        GrdAuxA.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn9, DataGridViewTextBoxColumn10, DataGridViewTextBoxColumn11, DataGridViewTextBoxColumn15, Column4, Column5, Column6})
        DataGridViewCellStyle38.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = SystemColors.Window
        DataGridViewCellStyle38.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle38.ForeColor = Color.Black
        DataGridViewCellStyle38.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = DataGridViewTriState.False
        GrdAuxA.DefaultCellStyle = DataGridViewCellStyle38
        GrdAuxA.Location = New Point(6, 19)
        GrdAuxA.Name = "GrdAuxA"
        GrdAuxA.ReadOnly = True
        GrdAuxA.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        GrdAuxA.Size = New Size(593, 354)
        GrdAuxA.TabIndex = 0
        ' 
        ' DataGridViewTextBoxColumn9
        ' 
        DataGridViewTextBoxColumn9.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle39.WrapMode = DataGridViewTriState.True
        DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle39
        DataGridViewTextBoxColumn9.HeaderText = "Descrizione"
        DataGridViewTextBoxColumn9.MinimumWidth = 100
        DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        DataGridViewTextBoxColumn9.ReadOnly = True
        ' 
        ' DataGridViewTextBoxColumn10
        ' 
        DataGridViewCellStyle40.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle40
        DataGridViewTextBoxColumn10.HeaderText = "Potenza aeraulica [W]"
        DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        DataGridViewTextBoxColumn10.ReadOnly = True
        DataGridViewTextBoxColumn10.Width = 60
        ' 
        ' DataGridViewTextBoxColumn11
        ' 
        DataGridViewCellStyle41.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle41
        DataGridViewTextBoxColumn11.HeaderText = "Rendimento"
        DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        DataGridViewTextBoxColumn11.ReadOnly = True
        DataGridViewTextBoxColumn11.Width = 60
        ' 
        ' DataGridViewTextBoxColumn15
        ' 
        DataGridViewCellStyle42.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle42
        DataGridViewTextBoxColumn15.HeaderText = "Potenza elettrica [W]"
        DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        DataGridViewTextBoxColumn15.ReadOnly = True
        DataGridViewTextBoxColumn15.Width = 60
        ' 
        ' Column4
        ' 
        DataGridViewCellStyle43.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.NullValue = "Modifica"
        Column4.DefaultCellStyle = DataGridViewCellStyle43
        Column4.HeaderText = ""
        Column4.Name = "Column4"
        Column4.ReadOnly = True
        Column4.Width = 80
        ' 
        ' Column5
        ' 
        DataGridViewCellStyle44.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.NullValue = "Duplica"
        Column5.DefaultCellStyle = DataGridViewCellStyle44
        Column5.HeaderText = ""
        Column5.Name = "Column5"
        Column5.ReadOnly = True
        Column5.Width = 80
        ' 
        ' Column6
        ' 
        DataGridViewCellStyle45.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle45.NullValue = "Elimina"
        Column6.DefaultCellStyle = DataGridViewCellStyle45
        Column6.HeaderText = ""
        Column6.Name = "Column6"
        Column6.ReadOnly = True
        Column6.Width = 80
        ' 
        ' LblEtaDtotA
        ' 
        LblEtaDtotA.BackColor = SystemColors.Control
        LblEtaDtotA.BorderStyle = BorderStyle.Fixed3D
        LblEtaDtotA.Location = New Point(227, 27)
        LblEtaDtotA.Name = "LblEtaDtotA"
        LblEtaDtotA.Size = New Size(50, 20)
        LblEtaDtotA.TabIndex = 15
        LblEtaDtotA.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Location = New Point(12, 31)
        Label7.Name = "Label7"
        Label7.Size = New Size(209, 13)
        Label7.TabIndex = 14
        Label7.Text = "Rendimento di distribuzione (rete aeraulica)"
        ' 
        ' GroupBox9
        ' 
        GroupBox9.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox9.Controls.Add(LblEtaDA)
        GroupBox9.Controls.Add(PnlCircA)
        GroupBox9.Controls.Add(LblDistrA)
        GroupBox9.Controls.Add(GroupBox10)
        GroupBox9.Controls.Add(GroupBox12)
        GroupBox9.Controls.Add(PnlDistrComA)
        GroupBox9.Location = New Point(3, 3)
        GroupBox9.Name = "GroupBox9"
        TableLayoutPanel1.SetRowSpan(GroupBox9, 3)
        GroupBox9.Size = New Size(605, 786)
        GroupBox9.TabIndex = 17
        GroupBox9.TabStop = False
        ' 
        ' LblEtaDA
        ' 
        LblEtaDA.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        LblEtaDA.BackColor = SystemColors.Control
        LblEtaDA.BorderStyle = BorderStyle.Fixed3D
        LblEtaDA.Location = New Point(546, 27)
        LblEtaDA.Name = "LblEtaDA"
        LblEtaDA.Size = New Size(50, 20)
        LblEtaDA.TabIndex = 13
        ' 
        ' PnlCircA
        ' 
        PnlCircA.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        PnlCircA.Controls.Add(Label31)
        PnlCircA.Controls.Add(CboCircA)
        PnlCircA.Location = New Point(8, 58)
        PnlCircA.Name = "PnlCircA"
        PnlCircA.Size = New Size(597, 39)
        PnlCircA.TabIndex = 3
        PnlCircA.Visible = False
        ' 
        ' Label31
        ' 
        Label31.AutoSize = True
        Label31.Location = New Point(3, 13)
        Label31.Name = "Label31"
        Label31.Size = New Size(106, 13)
        Label31.TabIndex = 1
        Label31.Text = "Selezionare il circuito"
        ' 
        ' CboCircA
        ' 
        CboCircA.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        CboCircA.DropDownStyle = ComboBoxStyle.DropDownList
        CboCircA.FormattingEnabled = True
        CboCircA.Location = New Point(111, 10)
        CboCircA.Name = "CboCircA"
        CboCircA.Size = New Size(472, 21)
        CboCircA.TabIndex = 0
        ' 
        ' PnlDistrComA
        ' 
        PnlDistrComA.Controls.Add(BtnElimCircA)
        PnlDistrComA.Controls.Add(BtnModCircA)
        PnlDistrComA.Controls.Add(BtnAggCircA)
        PnlDistrComA.Location = New Point(9, 11)
        PnlDistrComA.Name = "PnlDistrComA"
        PnlDistrComA.Size = New Size(263, 46)
        PnlDistrComA.TabIndex = 14
        PnlDistrComA.Visible = False
        ' 
        ' BtnElimCircA
        ' 
        BtnElimCircA.Location = New Point(178, 3)
        BtnElimCircA.Name = "BtnElimCircA"
        BtnElimCircA.Size = New Size(80, 40)
        BtnElimCircA.TabIndex = 20
        BtnElimCircA.Text = "Elimina circuito"
        BtnElimCircA.UseVisualStyleBackColor = True
        ' 
        ' BtnModCircA
        ' 
        BtnModCircA.Location = New Point(90, 3)
        BtnModCircA.Name = "BtnModCircA"
        BtnModCircA.Size = New Size(80, 40)
        BtnModCircA.TabIndex = 19
        BtnModCircA.Text = "Modifica circuito"
        BtnModCircA.UseVisualStyleBackColor = True
        ' 
        ' BtnAggCircA
        ' 
        BtnAggCircA.Location = New Point(2, 3)
        BtnAggCircA.Name = "BtnAggCircA"
        BtnAggCircA.Size = New Size(80, 40)
        BtnAggCircA.TabIndex = 18
        BtnAggCircA.Tag = "0"
        BtnAggCircA.Text = "Aggiungi circuito" & ChrW(13) & ChrW(10)
        BtnAggCircA.UseVisualStyleBackColor = True
        ' 
        ' GroupBox10
        ' 
        GroupBox10.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox10.Controls.Add(GrdThetaAdistr)
        GroupBox10.Controls.Add(GrpTubiA)
        GroupBox10.ForeColor = Color.Black
        GroupBox10.Location = New Point(9, 100)
        GroupBox10.Name = "GroupBox10"
        GroupBox10.Size = New Size(589, 680)
        GroupBox10.TabIndex = 10
        GroupBox10.TabStop = False
        GroupBox10.Text = "Circuito"
        ' 
        ' GrdThetaAdistr
        ' 
        GrdThetaAdistr.AllowUserToAddRows = False
        GrdThetaAdistr.AllowUserToDeleteRows = False
        GrdThetaAdistr.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        GrdThetaAdistr.BackgroundColor = SystemColors.ControlDark
        GrdThetaAdistr.BorderStyle = BorderStyle.None
        DataGridViewCellStyle46.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = SystemColors.Control
        DataGridViewCellStyle46.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle46.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle46.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = DataGridViewTriState.True
        GrdThetaAdistr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle46
        GrdThetaAdistr.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        GrdThetaAdistr.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn23})
        DataGridViewCellStyle47.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.BackColor = SystemColors.Control
        DataGridViewCellStyle47.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle47.ForeColor = Color.Black
        DataGridViewCellStyle47.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = DataGridViewTriState.False
        GrdThetaAdistr.DefaultCellStyle = DataGridViewCellStyle47
        GrdThetaAdistr.Location = New Point(24, 348)
        GrdThetaAdistr.Name = "GrdThetaAdistr"
        GrdThetaAdistr.ReadOnly = True
        GrdThetaAdistr.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        GrdThetaAdistr.Size = New Size(204, 326)
        GrdThetaAdistr.TabIndex = 4
        ' 
        ' DataGridViewTextBoxColumn23
        ' 
        DataGridViewTextBoxColumn23.HeaderText = "Temperatura media nel circuito [°C]"
        DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        DataGridViewTextBoxColumn23.ReadOnly = True
        DataGridViewTextBoxColumn23.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' GrpTubiA
        ' 
        GrpTubiA.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GrpTubiA.Controls.Add(BtnAggTuboA)
        GrpTubiA.Controls.Add(GrdTubiA)
        GrpTubiA.ForeColor = Color.Black
        GrpTubiA.Location = New Point(10, 19)
        GrpTubiA.Name = "GrpTubiA"
        GrpTubiA.Size = New Size(572, 323)
        GrpTubiA.TabIndex = 5
        GrpTubiA.TabStop = False
        GrpTubiA.Text = "Tubazioni"
        ' 
        ' BtnAggTuboA
        ' 
        BtnAggTuboA.Location = New Point(13, 22)
        BtnAggTuboA.Name = "BtnAggTuboA"
        BtnAggTuboA.Size = New Size(40, 40)
        BtnAggTuboA.TabIndex = 15
        BtnAggTuboA.Text = "+"
        BtnAggTuboA.UseVisualStyleBackColor = True
        ' 
        ' GrdTubiA
        ' 
        GrdTubiA.AllowUserToAddRows = False
        GrdTubiA.AllowUserToDeleteRows = False
        GrdTubiA.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GrdTubiA.BackgroundColor = SystemColors.ControlDark
        GrdTubiA.BorderStyle = BorderStyle.None
        DataGridViewCellStyle48.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = SystemColors.Control
        DataGridViewCellStyle48.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle48.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = DataGridViewTriState.True
        GrdTubiA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        GrdTubiA.ColumnHeadersHeight = 41
        GrdTubiA.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        GrdTubiA.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn24, DataGridViewTextBoxColumn25, DataGridViewTextBoxColumn26, DataGridViewTextBoxColumn27, DataGridViewTextBoxColumn28, Column1, Column2, Column3})
        DataGridViewCellStyle49.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle49.BackColor = SystemColors.Control
        DataGridViewCellStyle49.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle49.ForeColor = Color.Black
        DataGridViewCellStyle49.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = DataGridViewTriState.False
        GrdTubiA.DefaultCellStyle = DataGridViewCellStyle49
        GrdTubiA.Location = New Point(13, 22)
        GrdTubiA.Name = "GrdTubiA"
        GrdTubiA.ReadOnly = True
        GrdTubiA.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        GrdTubiA.Size = New Size(553, 295)
        GrdTubiA.TabIndex = 14
        ' 
        ' DataGridViewTextBoxColumn24
        ' 
        DataGridViewTextBoxColumn24.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle50.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle50.WrapMode = DataGridViewTriState.True
        DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle50
        DataGridViewTextBoxColumn24.HeaderText = "Descrizione"
        DataGridViewTextBoxColumn24.MinimumWidth = 100
        DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        DataGridViewTextBoxColumn24.ReadOnly = True
        ' 
        ' DataGridViewTextBoxColumn25
        ' 
        DataGridViewCellStyle51.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle51
        DataGridViewTextBoxColumn25.HeaderText = "Psi [W/mK]"
        DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        DataGridViewTextBoxColumn25.ReadOnly = True
        DataGridViewTextBoxColumn25.Width = 50
        ' 
        ' DataGridViewTextBoxColumn26
        ' 
        DataGridViewCellStyle52.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle52
        DataGridViewTextBoxColumn26.HeaderText = "L [m]"
        DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        DataGridViewTextBoxColumn26.ReadOnly = True
        DataGridViewTextBoxColumn26.Width = 50
        ' 
        ' DataGridViewTextBoxColumn27
        ' 
        DataGridViewCellStyle53.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle53
        DataGridViewTextBoxColumn27.HeaderText = "Leq [m]"
        DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        DataGridViewTextBoxColumn27.ReadOnly = True
        DataGridViewTextBoxColumn27.Visible = False
        DataGridViewTextBoxColumn27.Width = 50
        ' 
        ' DataGridViewTextBoxColumn28
        ' 
        DataGridViewCellStyle54.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle54
        DataGridViewTextBoxColumn28.HeaderText = "q_ve [m³/h]"
        DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        DataGridViewTextBoxColumn28.ReadOnly = True
        DataGridViewTextBoxColumn28.Width = 50
        ' 
        ' Column1
        ' 
        DataGridViewCellStyle55.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle55.NullValue = "Modifica"
        Column1.DefaultCellStyle = DataGridViewCellStyle55
        Column1.HeaderText = ""
        Column1.Name = "Column1"
        Column1.ReadOnly = True
        Column1.Width = 80
        ' 
        ' Column2
        ' 
        DataGridViewCellStyle56.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle56.NullValue = "Duplica"
        Column2.DefaultCellStyle = DataGridViewCellStyle56
        Column2.HeaderText = ""
        Column2.Name = "Column2"
        Column2.ReadOnly = True
        Column2.Width = 80
        ' 
        ' Column3
        ' 
        DataGridViewCellStyle57.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle57.NullValue = "Elimina"
        Column3.DefaultCellStyle = DataGridViewCellStyle57
        Column3.HeaderText = ""
        Column3.Name = "Column3"
        Column3.ReadOnly = True
        Column3.Width = 80
        ' 
        ' GroupBox12
        ' 
        GroupBox12.Controls.Add(ComboBox1)
        GroupBox12.Controls.Add(Label23)
        GroupBox12.Controls.Add(Label24)
        GroupBox12.Controls.Add(ComboBox2)
        GroupBox12.ForeColor = Color.Black
        GroupBox12.Location = New Point(11, 105)
        GroupBox12.Name = "GroupBox12"
        GroupBox12.Size = New Size(483, 180)
        GroupBox12.TabIndex = 9
        GroupBox12.TabStop = False
        GroupBox12.Text = "Tipo di rete di distribuzione"
        GroupBox12.Visible = False
        ' 
        ' ComboBox1
        ' 
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox1.FormattingEnabled = True
        ComboBox1.Items.AddRange(New Object() {"1 piano", "2 piani", "3 piani", "4 piani", "5 piani", "Più di 5 piani"})
        ComboBox1.Location = New Point(132, 82)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New Size(84, 21)
        ComboBox1.TabIndex = 19
        ' 
        ' Label23
        ' 
        Label23.AutoSize = True
        Label23.Location = New Point(29, 124)
        Label23.Name = "Label23"
        Label23.Size = New Size(291, 26)
        Label23.TabIndex = 24
        Label23.Text = "Reti interne a temperatura compresa tra 10°C e 15°C" & ChrW(13) & ChrW(10) & "isolate per evitare la condensazione e con barriera di vapore" & ChrW(13) & ChrW(10)
        ' 
        ' Label24
        ' 
        Label24.AutoSize = True
        Label24.Location = New Point(29, 85)
        Label24.Name = "Label24"
        Label24.Size = New Size(95, 13)
        Label24.TabIndex = 10
        Label24.Text = "Altezza dell'edificio"
        ' 
        ' ComboBox2
        ' 
        ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox2.FormattingEnabled = True
        ComboBox2.Items.AddRange(New Object() {"Rete ad anello nel piano terreno e montanti verticali", "Rete a distribuzione orizzontale di piano"})
        ComboBox2.Location = New Point(17, 36)
        ComboBox2.Name = "ComboBox2"
        ComboBox2.Size = New Size(448, 21)
        ComboBox2.TabIndex = 9
        ' 
        ' LblDistrA
        ' 
        LblDistrA.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        LblDistrA.Location = New Point(340, 27)
        LblDistrA.Name = "LblDistrA"
        LblDistrA.Size = New Size(200, 20)
        LblDistrA.TabIndex = 12
        LblDistrA.Text = "Rendimento distribuzione"
        LblDistrA.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' DataGridViewTextBoxColumn21
        ' 
        DataGridViewTextBoxColumn21.HeaderText = "Qaux,d [kWh]"
        DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        DataGridViewTextBoxColumn21.ReadOnly = True
        DataGridViewTextBoxColumn21.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn21.Width = 60
        ' 
        ' DataGridViewTextBoxColumn22
        ' 
        DataGridViewTextBoxColumn22.HeaderText = "Qld [kWh]"
        DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        DataGridViewTextBoxColumn22.ReadOnly = True
        DataGridViewTextBoxColumn22.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn22.Width = 60
        ' 
        ' DataGridViewTextBoxColumn20
        ' 
        DataGridViewTextBoxColumn20.HeaderText = "Qldg [kWh]"
        DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        DataGridViewTextBoxColumn20.ReadOnly = True
        DataGridViewTextBoxColumn20.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn20.Width = 60
        ' 
        ' DataGridViewTextBoxColumn19
        ' 
        DataGridViewTextBoxColumn19.HeaderText = "Qldp [kWh]"
        DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        DataGridViewTextBoxColumn19.ReadOnly = True
        DataGridViewTextBoxColumn19.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn19.Width = 60
        ' 
        ' DataGridViewTextBoxColumn18
        ' 
        DataGridViewTextBoxColumn18.HeaderText = "Qldc [kWh]"
        DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        DataGridViewTextBoxColumn18.ReadOnly = True
        DataGridViewTextBoxColumn18.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn18.Width = 60
        ' 
        ' DataGridViewTextBoxColumn17
        ' 
        DataGridViewTextBoxColumn17.HeaderText = "Qldu [kWh]"
        DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        DataGridViewTextBoxColumn17.ReadOnly = True
        DataGridViewTextBoxColumn17.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn17.Width = 60
        ' 
        ' DataGridViewTextBoxColumn16
        ' 
        DataGridViewTextBoxColumn16.HeaderText = "Qd,out [kWh]"
        DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        DataGridViewTextBoxColumn16.ReadOnly = True
        DataGridViewTextBoxColumn16.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn16.Width = 60
        ' 
        ' GrdQdA
        ' 
        GrdQdA.AllowUserToAddRows = False
        GrdQdA.AllowUserToDeleteRows = False
        GrdQdA.BackgroundColor = SystemColors.ControlDark
        GrdQdA.BorderStyle = BorderStyle.None
        DataGridViewCellStyle58.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle58.BackColor = SystemColors.Control
        DataGridViewCellStyle58.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle58.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle58.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = DataGridViewTriState.True
        GrdQdA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle58
        GrdQdA.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        GrdQdA.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn16, DataGridViewTextBoxColumn17, DataGridViewTextBoxColumn18, DataGridViewTextBoxColumn19, DataGridViewTextBoxColumn20, DataGridViewTextBoxColumn22, DataGridViewTextBoxColumn21})
        DataGridViewCellStyle59.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.BackColor = SystemColors.Control
        DataGridViewCellStyle59.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle59.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle59.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle59.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = DataGridViewTriState.False
        GrdQdA.DefaultCellStyle = DataGridViewCellStyle59
        GrdQdA.Location = New Point(614, 451)
        GrdQdA.Name = "GrdQdA"
        GrdQdA.ReadOnly = True
        GrdQdA.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        GrdQdA.Size = New Size(547, 338)
        GrdQdA.TabIndex = 13
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel1.Controls.Add(GroupBox9, 0, 0)
        TableLayoutPanel1.Controls.Add(GroupBox5, 1, 1)
        TableLayoutPanel1.Controls.Add(Panel1, 1, 0)
        TableLayoutPanel1.Controls.Add(GrdQdA, 1, 2)
        TableLayoutPanel1.Location = New Point(5, 5)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 3
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.Size = New Size(1222, 792)
        TableLayoutPanel1.TabIndex = 18
        ' 
        ' Panel1
        ' 
        Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Panel1.Controls.Add(LblEtaDtotA)
        Panel1.Controls.Add(Label7)
        Panel1.Location = New Point(614, 3)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(605, 57)
        Panel1.TabIndex = 18
        ' 
        ' FrmImpRaffrDistrA
        ' 
        AutoScaleMode = AutoScaleMode.None
        AutoScroll = True
        BackColor = Color.White
        ClientSize = New Size(1230, 800)
        ControlBox = False
        Controls.Add(TableLayoutPanel1)
        Name = "FrmImpRaffrDistrA"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Impianto di raffrescamento"
        WindowState = FormWindowState.Maximized
        GroupBox5.ResumeLayout(False)
        CType(GrdAuxA, ComponentModel.ISupportInitialize).EndInit()
        GroupBox9.ResumeLayout(False)
        PnlCircA.ResumeLayout(False)
        PnlCircA.PerformLayout()
        PnlDistrComA.ResumeLayout(False)
        GroupBox10.ResumeLayout(False)
        CType(GrdThetaAdistr, ComponentModel.ISupportInitialize).EndInit()
        GrpTubiA.ResumeLayout(False)
        CType(GrdTubiA, ComponentModel.ISupportInitialize).EndInit()
        GroupBox12.ResumeLayout(False)
        GroupBox12.PerformLayout()
        CType(GrdQdA, ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel1.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents BtnAggAuxA As Button
    Friend WithEvents GrdAuxA As DataGridView
    Friend WithEvents LblEtaDtotA As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents LblEtaDA As Label
    Friend WithEvents LblDistrA As Label
    Friend WithEvents PnlDistrComA As Panel
    Friend WithEvents BtnElimCircA As Button
    Friend WithEvents BtnModCircA As Button
    Friend WithEvents BtnAggCircA As Button
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents GrdThetaAdistr As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents GrpTubiA As GroupBox
    Friend WithEvents BtnAggTuboA As Button
    Friend WithEvents GrdTubiA As DataGridView
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents PnlCircA As Panel
    Friend WithEvents Label31 As Label
    Friend WithEvents CboCircA As ComboBox
    Friend WithEvents GrdQdA As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewButtonColumn
    Friend WithEvents Column5 As DataGridViewButtonColumn
    Friend WithEvents Column6 As DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewButtonColumn
    Friend WithEvents Column2 As DataGridViewButtonColumn
    Friend WithEvents Column3 As DataGridViewButtonColumn
End Class
