<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCarico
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 1.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 2.0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 3.0R)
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
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.GrpCar = New System.Windows.Forms.GroupBox()
        Me.BtnExp = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtTprog = New System.Windows.Forms.TextBox()
        Me.GrdZone = New System.Windows.Forms.DataGridView()
        Me.RbtCaricoEdif = New System.Windows.Forms.RadioButton()
        Me.RbtCaricoBE = New System.Windows.Forms.RadioButton()
        Me.RbtCaricoZona = New System.Windows.Forms.RadioButton()
        Me.GrdPhiT = New System.Windows.Forms.DataGridView()
        Me.PnlDescr = New System.Windows.Forms.Panel()
        Me.LblDescr = New System.Windows.Forms.Label()
        Me.LblZonaUI = New System.Windows.Forms.Label()
        Me.ChrPhi = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PnlPhi = New System.Windows.Forms.Panel()
        Me.GrdPhi = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdPhiGain = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdPhiHU = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdPhiV = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ColUI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiHL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiSpc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDett = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColGraf = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColPhiTpar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiTfin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiTpon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiTie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiTia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiTiaBE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiTiaeA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiTiaeU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiTig = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDeltaT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiHU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPhiGain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpCar.SuspendLayout()
        CType(Me.GrdZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPhiT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlDescr.SuspendLayout()
        CType(Me.ChrPhi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PnlPhi.SuspendLayout()
        CType(Me.GrdPhi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPhiGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPhiHU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPhiV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpCar
        '
        Me.GrpCar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.SetColumnSpan(Me.GrpCar, 2)
        Me.GrpCar.Controls.Add(Me.BtnExp)
        Me.GrpCar.Controls.Add(Me.Label14)
        Me.GrpCar.Controls.Add(Me.Label13)
        Me.GrpCar.Controls.Add(Me.TxtTprog)
        Me.GrpCar.Controls.Add(Me.GrdZone)
        Me.GrpCar.Controls.Add(Me.RbtCaricoEdif)
        Me.GrpCar.Controls.Add(Me.RbtCaricoBE)
        Me.GrpCar.Controls.Add(Me.RbtCaricoZona)
        Me.GrpCar.Location = New System.Drawing.Point(3, 3)
        Me.GrpCar.Name = "GrpCar"
        Me.GrpCar.Size = New System.Drawing.Size(1521, 253)
        Me.GrpCar.TabIndex = 0
        Me.GrpCar.TabStop = False
        Me.GrpCar.Text = "Valutazione dei carichi di progetto"
        '
        'BtnExp
        '
        Me.BtnExp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExp.Location = New System.Drawing.Point(1431, 9)
        Me.BtnExp.Name = "BtnExp"
        Me.BtnExp.Size = New System.Drawing.Size(80, 40)
        Me.BtnExp.TabIndex = 7
        Me.BtnExp.Text = "Esporta carichi"
        Me.BtnExp.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(1396, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "°C"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(1229, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 26)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Temperatura esterna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di progetto"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTprog
        '
        Me.TxtTprog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTprog.Location = New System.Drawing.Point(1340, 27)
        Me.TxtTprog.Name = "TxtTprog"
        Me.TxtTprog.Size = New System.Drawing.Size(50, 20)
        Me.TxtTprog.TabIndex = 4
        '
        'GrdZone
        '
        Me.GrdZone.AllowUserToAddRows = False
        Me.GrdZone.AllowUserToDeleteRows = False
        Me.GrdZone.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdZone.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdZone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColUI, Me.ColZona, Me.ColPhiHL, Me.ColA, Me.ColPhiSpc, Me.ColDett, Me.ColGraf, Me.ColPhiTpar, Me.ColPhiTfin, Me.ColPhiTpon, Me.ColPhiTie, Me.ColPhiTia, Me.ColPhiTiaBE, Me.ColPhiTiaeA, Me.ColPhiTiaeU, Me.ColPhiTig, Me.ColDeltaT, Me.ColPhiT, Me.ColHV, Me.ColPhiV, Me.ColPhiHU, Me.ColPhiGain})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdZone.DefaultCellStyle = DataGridViewCellStyle4
        Me.GrdZone.Location = New System.Drawing.Point(10, 53)
        Me.GrdZone.Name = "GrdZone"
        Me.GrdZone.ReadOnly = True
        Me.GrdZone.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdZone.Size = New System.Drawing.Size(1501, 192)
        Me.GrdZone.TabIndex = 3
        '
        'RbtCaricoEdif
        '
        Me.RbtCaricoEdif.AutoSize = True
        Me.RbtCaricoEdif.Location = New System.Drawing.Point(313, 30)
        Me.RbtCaricoEdif.Name = "RbtCaricoEdif"
        Me.RbtCaricoEdif.Size = New System.Drawing.Size(88, 17)
        Me.RbtCaricoEdif.TabIndex = 2
        Me.RbtCaricoEdif.TabStop = True
        Me.RbtCaricoEdif.Tag = "2"
        Me.RbtCaricoEdif.Text = "Intero edificio"
        Me.RbtCaricoEdif.UseVisualStyleBackColor = True
        '
        'RbtCaricoBE
        '
        Me.RbtCaricoBE.AutoSize = True
        Me.RbtCaricoBE.Location = New System.Drawing.Point(203, 30)
        Me.RbtCaricoBE.Name = "RbtCaricoBE"
        Me.RbtCaricoBE.Size = New System.Drawing.Size(104, 17)
        Me.RbtCaricoBE.TabIndex = 1
        Me.RbtCaricoBE.TabStop = True
        Me.RbtCaricoBE.Tag = "1"
        Me.RbtCaricoBE.Text = "Unità immobiliare"
        Me.RbtCaricoBE.UseVisualStyleBackColor = True
        '
        'RbtCaricoZona
        '
        Me.RbtCaricoZona.AutoSize = True
        Me.RbtCaricoZona.Location = New System.Drawing.Point(22, 30)
        Me.RbtCaricoZona.Name = "RbtCaricoZona"
        Me.RbtCaricoZona.Size = New System.Drawing.Size(175, 17)
        Me.RbtCaricoZona.TabIndex = 0
        Me.RbtCaricoZona.TabStop = True
        Me.RbtCaricoZona.Tag = "0"
        Me.RbtCaricoZona.Text = "Zona termica (singolo ambiente)"
        Me.RbtCaricoZona.UseVisualStyleBackColor = True
        '
        'GrdPhiT
        '
        Me.GrdPhiT.AllowUserToAddRows = False
        Me.GrdPhiT.AllowUserToDeleteRows = False
        Me.GrdPhiT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdPhiT.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdPhiT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdPhiT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdPhiT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column4, Me.Column1, Me.Column14, Me.DataGridViewTextBoxColumn1, Me.Column16, Me.Column15, Me.Column5})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdPhiT.DefaultCellStyle = DataGridViewCellStyle5
        Me.GrdPhiT.Location = New System.Drawing.Point(3, 308)
        Me.GrdPhiT.Name = "GrdPhiT"
        Me.GrdPhiT.ReadOnly = True
        Me.GrdPhiT.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdPhiT.Size = New System.Drawing.Size(833, 352)
        Me.GrdPhiT.TabIndex = 2
        Me.GrdPhiT.Visible = False
        '
        'PnlDescr
        '
        Me.PnlDescr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.SetColumnSpan(Me.PnlDescr, 2)
        Me.PnlDescr.Controls.Add(Me.LblDescr)
        Me.PnlDescr.Controls.Add(Me.LblZonaUI)
        Me.PnlDescr.Location = New System.Drawing.Point(3, 262)
        Me.PnlDescr.Name = "PnlDescr"
        Me.PnlDescr.Size = New System.Drawing.Size(1521, 40)
        Me.PnlDescr.TabIndex = 7
        '
        'LblDescr
        '
        Me.LblDescr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblDescr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDescr.Location = New System.Drawing.Point(94, 11)
        Me.LblDescr.Name = "LblDescr"
        Me.LblDescr.Size = New System.Drawing.Size(1420, 20)
        Me.LblDescr.TabIndex = 1
        Me.LblDescr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblZonaUI
        '
        Me.LblZonaUI.AutoSize = True
        Me.LblZonaUI.Location = New System.Drawing.Point(19, 15)
        Me.LblZonaUI.Name = "LblZonaUI"
        Me.LblZonaUI.Size = New System.Drawing.Size(69, 13)
        Me.LblZonaUI.TabIndex = 0
        Me.LblZonaUI.Text = "Zona termica"
        '
        'ChrPhi
        '
        Me.ChrPhi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea5.Name = "ChartArea1"
        Me.ChrPhi.ChartAreas.Add(ChartArea5)
        Me.TableLayoutPanel2.SetColumnSpan(Me.ChrPhi, 2)
        Legend5.Name = "Legend1"
        Me.ChrPhi.Legends.Add(Legend5)
        Me.ChrPhi.Location = New System.Drawing.Point(3, 672)
        Me.ChrPhi.Name = "ChrPhi"
        Me.ChrPhi.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Pastel
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series5.IsValueShownAsLabel = True
        Series5.LabelFormat = " 0.0"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        DataPoint1.IsValueShownAsLabel = True
        DataPoint1.LegendText = "punto 1"
        Series5.Points.Add(DataPoint1)
        Series5.Points.Add(DataPoint2)
        Series5.Points.Add(DataPoint3)
        Series5.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.ChrPhi.Series.Add(Series5)
        Me.ChrPhi.Size = New System.Drawing.Size(1521, 163)
        Me.ChrPhi.TabIndex = 8
        Me.ChrPhi.Text = "Carichi"
        Me.ChrPhi.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GrpCar, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PnlDescr, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChrPhi, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.PnlPhi, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.GrdPhiT, 0, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1527, 838)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'PnlPhi
        '
        Me.PnlPhi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlPhi.Controls.Add(Me.GrdPhi)
        Me.PnlPhi.Controls.Add(Me.GrdPhiGain)
        Me.PnlPhi.Controls.Add(Me.GrdPhiHU)
        Me.PnlPhi.Controls.Add(Me.GrdPhiV)
        Me.PnlPhi.Location = New System.Drawing.Point(842, 308)
        Me.PnlPhi.Name = "PnlPhi"
        Me.PnlPhi.Size = New System.Drawing.Size(682, 358)
        Me.PnlPhi.TabIndex = 10
        Me.PnlPhi.Visible = False
        '
        'GrdPhi
        '
        Me.GrdPhi.AllowUserToAddRows = False
        Me.GrdPhi.AllowUserToDeleteRows = False
        Me.GrdPhi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdPhi.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.GrdPhi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdPhi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdPhi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdPhi.DefaultCellStyle = DataGridViewCellStyle6
        Me.GrdPhi.Location = New System.Drawing.Point(6, 236)
        Me.GrdPhi.Name = "GrdPhi"
        Me.GrdPhi.ReadOnly = True
        Me.GrdPhi.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdPhi.Size = New System.Drawing.Size(669, 116)
        Me.GrdPhi.TabIndex = 11
        Me.GrdPhi.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn18.HeaderText = "Carichi"
        Me.DataGridViewTextBoxColumn18.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewCellStyle8.Format = "N0"
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn19.HeaderText = "Φ [W]"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Width = 60
        '
        'DataGridViewTextBoxColumn20
        '
        DataGridViewCellStyle9.Format = "0%"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn20.HeaderText = "Φ [%]"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 60
        '
        'GrdPhiGain
        '
        Me.GrdPhiGain.AllowUserToAddRows = False
        Me.GrdPhiGain.AllowUserToDeleteRows = False
        Me.GrdPhiGain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdPhiGain.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.GrdPhiGain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdPhiGain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdPhiGain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdPhiGain.DefaultCellStyle = DataGridViewCellStyle10
        Me.GrdPhiGain.Location = New System.Drawing.Point(6, 169)
        Me.GrdPhiGain.Name = "GrdPhiGain"
        Me.GrdPhiGain.ReadOnly = True
        Me.GrdPhiGain.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdPhiGain.Size = New System.Drawing.Size(669, 60)
        Me.GrdPhiGain.TabIndex = 5
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn15.HeaderText = "Apporti interni"
        Me.DataGridViewTextBoxColumn15.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn22
        '
        DataGridViewCellStyle12.Format = "N0"
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn22.HeaderText = "Φ [W]"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Width = 60
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewCellStyle13.Format = "0%"
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn23.HeaderText = "Φ [%]"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 60
        '
        'GrdPhiHU
        '
        Me.GrdPhiHU.AllowUserToAddRows = False
        Me.GrdPhiHU.AllowUserToDeleteRows = False
        Me.GrdPhiHU.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdPhiHU.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.GrdPhiHU.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdPhiHU.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdPhiHU.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdPhiHU.DefaultCellStyle = DataGridViewCellStyle14
        Me.GrdPhiHU.Location = New System.Drawing.Point(6, 86)
        Me.GrdPhiHU.Name = "GrdPhiHU"
        Me.GrdPhiHU.ReadOnly = True
        Me.GrdPhiHU.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdPhiHU.Size = New System.Drawing.Size(669, 75)
        Me.GrdPhiHU.TabIndex = 4
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn3.HeaderText = "Carichi per intermittenza"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle16.Format = "N1"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn11.HeaderText = "Ricambi [1/h]"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 60
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Durata attiv. [h]"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 60
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle17.Format = "N0"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn13.HeaderText = "Carico [W/m²]"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 60
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn14.HeaderText = "Area [m²]"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 60
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle19.Format = "N0"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn16.HeaderText = "Φ [W]"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Width = 60
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle20.Format = "0%"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn17.HeaderText = "Φ [%]"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 60
        '
        'GrdPhiV
        '
        Me.GrdPhiV.AllowUserToAddRows = False
        Me.GrdPhiV.AllowUserToDeleteRows = False
        Me.GrdPhiV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdPhiV.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.GrdPhiV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdPhiV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdPhiV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdPhiV.DefaultCellStyle = DataGridViewCellStyle21
        Me.GrdPhiV.Location = New System.Drawing.Point(6, 3)
        Me.GrdPhiV.Name = "GrdPhiV"
        Me.GrdPhiV.ReadOnly = True
        Me.GrdPhiV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdPhiV.Size = New System.Drawing.Size(669, 75)
        Me.GrdPhiV.TabIndex = 3
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn2.HeaderText = "Carichi per ventilazione"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle23.Format = "N1"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn4.HeaderText = "Ricambi [1/h]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Volume [m³]"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "K aria [Wh/m³K]"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 60
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N1"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn7.HeaderText = "H_V [W/K]"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 60
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle25.Format = "N1"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn8.HeaderText = "ΔT [K]"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle26.Format = "N0"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn9.HeaderText = "Φ [W]"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 60
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle27.Format = "0%"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn10.HeaderText = "Φ [%]"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 60
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(718, 612)
        Me.Panel1.TabIndex = 6
        '
        'ColUI
        '
        Me.ColUI.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColUI.DefaultCellStyle = DataGridViewCellStyle28
        Me.ColUI.HeaderText = "Unità immobiliare"
        Me.ColUI.MinimumWidth = 100
        Me.ColUI.Name = "ColUI"
        Me.ColUI.ReadOnly = True
        '
        'ColZona
        '
        Me.ColZona.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColZona.DefaultCellStyle = DataGridViewCellStyle29
        Me.ColZona.HeaderText = "Zona termica"
        Me.ColZona.MinimumWidth = 100
        Me.ColZona.Name = "ColZona"
        Me.ColZona.ReadOnly = True
        '
        'ColPhiHL
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N0"
        Me.ColPhiHL.DefaultCellStyle = DataGridViewCellStyle30
        Me.ColPhiHL.HeaderText = "Φ_HL Carico di progetto [W]"
        Me.ColPhiHL.Name = "ColPhiHL"
        Me.ColPhiHL.ReadOnly = True
        Me.ColPhiHL.Width = 60
        '
        'ColA
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.ColA.DefaultCellStyle = DataGridViewCellStyle31
        Me.ColA.HeaderText = "Area calpestabile [m²]"
        Me.ColA.Name = "ColA"
        Me.ColA.ReadOnly = True
        Me.ColA.Width = 60
        '
        'ColPhiSpc
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        Me.ColPhiSpc.DefaultCellStyle = DataGridViewCellStyle32
        Me.ColPhiSpc.HeaderText = "Carico specifico [W/m²]"
        Me.ColPhiSpc.Name = "ColPhiSpc"
        Me.ColPhiSpc.ReadOnly = True
        Me.ColPhiSpc.Width = 60
        '
        'ColDett
        '
        Me.ColDett.HeaderText = ""
        Me.ColDett.Name = "ColDett"
        Me.ColDett.ReadOnly = True
        Me.ColDett.Width = 60
        '
        'ColGraf
        '
        Me.ColGraf.HeaderText = ""
        Me.ColGraf.Name = "ColGraf"
        Me.ColGraf.ReadOnly = True
        Me.ColGraf.Width = 60
        '
        'ColPhiTpar
        '
        DataGridViewCellStyle33.Format = "N1"
        Me.ColPhiTpar.DefaultCellStyle = DataGridViewCellStyle33
        Me.ColPhiTpar.HeaderText = "Φ_T,ie vs esterno opachi [W]"
        Me.ColPhiTpar.Name = "ColPhiTpar"
        Me.ColPhiTpar.ReadOnly = True
        Me.ColPhiTpar.Width = 60
        '
        'ColPhiTfin
        '
        DataGridViewCellStyle34.Format = "N1"
        DataGridViewCellStyle34.NullValue = Nothing
        Me.ColPhiTfin.DefaultCellStyle = DataGridViewCellStyle34
        Me.ColPhiTfin.HeaderText = "Φ_T,ie vs esterno serramenti [W]"
        Me.ColPhiTfin.Name = "ColPhiTfin"
        Me.ColPhiTfin.ReadOnly = True
        Me.ColPhiTfin.Width = 60
        '
        'ColPhiTpon
        '
        DataGridViewCellStyle35.Format = "N1"
        Me.ColPhiTpon.DefaultCellStyle = DataGridViewCellStyle35
        Me.ColPhiTpon.HeaderText = "Φ_T,ie vs esterno ponti termici [W]"
        Me.ColPhiTpon.Name = "ColPhiTpon"
        Me.ColPhiTpon.ReadOnly = True
        Me.ColPhiTpon.Width = 60
        '
        'ColPhiTie
        '
        DataGridViewCellStyle36.Format = "N1"
        Me.ColPhiTie.DefaultCellStyle = DataGridViewCellStyle36
        Me.ColPhiTie.HeaderText = "Φ_T,ie vs esterno totale     [W]"
        Me.ColPhiTie.Name = "ColPhiTie"
        Me.ColPhiTie.ReadOnly = True
        Me.ColPhiTie.Width = 60
        '
        'ColPhiTia
        '
        DataGridViewCellStyle37.Format = "N1"
        Me.ColPhiTia.DefaultCellStyle = DataGridViewCellStyle37
        Me.ColPhiTia.HeaderText = "Φ_T,ia vs altre zone della stessa u.i. [W]"
        Me.ColPhiTia.Name = "ColPhiTia"
        Me.ColPhiTia.ReadOnly = True
        Me.ColPhiTia.Width = 60
        '
        'ColPhiTiaBE
        '
        DataGridViewCellStyle38.Format = "N1"
        Me.ColPhiTiaBE.DefaultCellStyle = DataGridViewCellStyle38
        Me.ColPhiTiaBE.HeaderText = "Φ_T,iaBE vs altre u.i.       [W]"
        Me.ColPhiTiaBE.Name = "ColPhiTiaBE"
        Me.ColPhiTiaBE.ReadOnly = True
        Me.ColPhiTiaBE.Width = 60
        '
        'ColPhiTiaeA
        '
        DataGridViewCellStyle39.Format = "N1"
        Me.ColPhiTiaeA.DefaultCellStyle = DataGridViewCellStyle39
        Me.ColPhiTiaeA.HeaderText = "Φ_T,iaA vs altri edifici      [W]"
        Me.ColPhiTiaeA.Name = "ColPhiTiaeA"
        Me.ColPhiTiaeA.ReadOnly = True
        Me.ColPhiTiaeA.Width = 60
        '
        'ColPhiTiaeU
        '
        DataGridViewCellStyle40.Format = "N1"
        Me.ColPhiTiaeU.DefaultCellStyle = DataGridViewCellStyle40
        Me.ColPhiTiaeU.HeaderText = "Φ_T,iaU vs locali non riscaldati [W]"
        Me.ColPhiTiaeU.Name = "ColPhiTiaeU"
        Me.ColPhiTiaeU.ReadOnly = True
        Me.ColPhiTiaeU.Width = 60
        '
        'ColPhiTig
        '
        DataGridViewCellStyle41.Format = "N1"
        Me.ColPhiTig.DefaultCellStyle = DataGridViewCellStyle41
        Me.ColPhiTig.HeaderText = "Φ_T,ig vs terreno [W]"
        Me.ColPhiTig.Name = "ColPhiTig"
        Me.ColPhiTig.ReadOnly = True
        Me.ColPhiTig.Width = 60
        '
        'ColDeltaT
        '
        DataGridViewCellStyle42.Format = "N0"
        Me.ColDeltaT.DefaultCellStyle = DataGridViewCellStyle42
        Me.ColDeltaT.HeaderText = "ΔT [K]"
        Me.ColDeltaT.Name = "ColDeltaT"
        Me.ColDeltaT.ReadOnly = True
        Me.ColDeltaT.Width = 60
        '
        'ColPhiT
        '
        DataGridViewCellStyle43.Format = "N0"
        DataGridViewCellStyle43.NullValue = Nothing
        Me.ColPhiT.DefaultCellStyle = DataGridViewCellStyle43
        Me.ColPhiT.HeaderText = "Φ_T Carico per trasmissione [W]"
        Me.ColPhiT.Name = "ColPhiT"
        Me.ColPhiT.ReadOnly = True
        Me.ColPhiT.Width = 60
        '
        'ColHV
        '
        DataGridViewCellStyle44.Format = "N1"
        Me.ColHV.DefaultCellStyle = DataGridViewCellStyle44
        Me.ColHV.HeaderText = "Hv      [W/K]"
        Me.ColHV.Name = "ColHV"
        Me.ColHV.ReadOnly = True
        Me.ColHV.Width = 60
        '
        'ColPhiV
        '
        DataGridViewCellStyle45.Format = "N0"
        Me.ColPhiV.DefaultCellStyle = DataGridViewCellStyle45
        Me.ColPhiV.HeaderText = "Φ_V Carico per ventilazione [W]"
        Me.ColPhiV.Name = "ColPhiV"
        Me.ColPhiV.ReadOnly = True
        Me.ColPhiV.Width = 60
        '
        'ColPhiHU
        '
        DataGridViewCellStyle46.Format = "N0"
        Me.ColPhiHU.DefaultCellStyle = DataGridViewCellStyle46
        Me.ColPhiHU.HeaderText = "Φ_hu Carico per riscaldamento intermittente [W]"
        Me.ColPhiHU.Name = "ColPhiHU"
        Me.ColPhiHU.ReadOnly = True
        Me.ColPhiHU.Width = 60
        '
        'ColPhiGain
        '
        DataGridViewCellStyle47.Format = "N0"
        Me.ColPhiGain.DefaultCellStyle = DataGridViewCellStyle47
        Me.ColPhiGain.HeaderText = "Φ_gain Apporti [W]"
        Me.ColPhiGain.Name = "ColPhiGain"
        Me.ColPhiGain.ReadOnly = True
        Me.ColPhiGain.Width = 60
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle48
        Me.Column2.HeaderText = "Carichi per trasmissione"
        Me.Column2.MinimumWidth = 100
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle49
        Me.Column3.HeaderText = "Vs"
        Me.Column3.MinimumWidth = 100
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        DataGridViewCellStyle50.Format = "N3"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle50
        Me.Column4.HeaderText = "U/Ψ [W/m²K][W/mK]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 60
        '
        'Column1
        '
        DataGridViewCellStyle51.Format = "N1"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle51
        Me.Column1.HeaderText = "A/L [m²][m]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column14
        '
        DataGridViewCellStyle52.Format = "N2"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle52
        Me.Column14.HeaderText = "b_trx"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 60
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle53.Format = "N1"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle53
        Me.DataGridViewTextBoxColumn1.HeaderText = "H_T [W/K]"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'Column16
        '
        DataGridViewCellStyle54.Format = "N1"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle54
        Me.Column16.HeaderText = "ΔT           [K]"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Width = 60
        '
        'Column15
        '
        DataGridViewCellStyle55.Format = "N0"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle55
        Me.Column15.HeaderText = "Φ       [W]"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Width = 60
        '
        'Column5
        '
        DataGridViewCellStyle56.Format = "0%"
        DataGridViewCellStyle56.NullValue = Nothing
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle56
        Me.Column5.HeaderText = "Φ       [%]"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 60
        '
        'FrmCarico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1534, 844)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmCarico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carico termico per riscaldamento"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GrpCar.ResumeLayout(False)
        Me.GrpCar.PerformLayout()
        CType(Me.GrdZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPhiT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlDescr.ResumeLayout(False)
        Me.PnlDescr.PerformLayout()
        CType(Me.ChrPhi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.PnlPhi.ResumeLayout(False)
        CType(Me.GrdPhi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPhiGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPhiHU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPhiV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpCar As System.Windows.Forms.GroupBox
    Friend WithEvents RbtCaricoEdif As System.Windows.Forms.RadioButton
    Friend WithEvents RbtCaricoBE As System.Windows.Forms.RadioButton
    Friend WithEvents RbtCaricoZona As System.Windows.Forms.RadioButton
    Friend WithEvents GrdPhiT As System.Windows.Forms.DataGridView
    Friend WithEvents GrdZone As System.Windows.Forms.DataGridView
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtTprog As System.Windows.Forms.TextBox
    Friend WithEvents PnlDescr As Panel
    Friend WithEvents LblZonaUI As Label
    Friend WithEvents ChrPhi As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents LblDescr As Label
    Friend WithEvents BtnExp As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents GrdPhiV As DataGridView
    Friend WithEvents PnlPhi As Panel
    Friend WithEvents GrdPhiHU As DataGridView
    Friend WithEvents GrdPhi As DataGridView
    Friend WithEvents GrdPhiGain As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents ColUI As DataGridViewTextBoxColumn
    Friend WithEvents ColZona As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiHL As DataGridViewTextBoxColumn
    Friend WithEvents ColA As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiSpc As DataGridViewTextBoxColumn
    Friend WithEvents ColDett As DataGridViewButtonColumn
    Friend WithEvents ColGraf As DataGridViewButtonColumn
    Friend WithEvents ColPhiTpar As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiTfin As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiTpon As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiTie As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiTia As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiTiaBE As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiTiaeA As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiTiaeU As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiTig As DataGridViewTextBoxColumn
    Friend WithEvents ColDeltaT As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiT As DataGridViewTextBoxColumn
    Friend WithEvents ColHV As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiV As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiHU As DataGridViewTextBoxColumn
    Friend WithEvents ColPhiGain As DataGridViewTextBoxColumn
End Class
