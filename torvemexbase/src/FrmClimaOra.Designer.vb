<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClimaOra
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
        Me.components = New System.ComponentModel.Container()
        Me.TtpGrafico = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpMese = New System.Windows.Forms.TabPage()
        Me.RbtGrafVvent = New System.Windows.Forms.RadioButton()
        Me.ChrCli = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.RbtGrafIrrNord = New System.Windows.Forms.RadioButton()
        Me.RbtGrafIrrEO = New System.Windows.Forms.RadioButton()
        Me.RbtGrafIrrSud = New System.Windows.Forms.RadioButton()
        Me.RbtGrafIrrOrizz = New System.Windows.Forms.RadioButton()
        Me.RbtGrafUrel = New System.Windows.Forms.RadioButton()
        Me.RbtGrafPress = New System.Windows.Forms.RadioButton()
        Me.RbtGrafTemp = New System.Windows.Forms.RadioButton()
        Me.tpAnno = New System.Windows.Forms.TabPage()
        Me.grpAnno = New System.Windows.Forms.GroupBox()
        Me.rbtNrisc = New System.Windows.Forms.RadioButton()
        Me.pnlAnno = New System.Windows.Forms.Panel()
        Me.rbtRad = New System.Windows.Forms.RadioButton()
        Me.rbtTemp = New System.Windows.Forms.RadioButton()
        Me.pnlDate = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DtpFin = New System.Windows.Forms.DateTimePicker()
        Me.DtpIni = New System.Windows.Forms.DateTimePicker()
        Me.rbtAnno = New System.Windows.Forms.RadioButton()
        Me.rbtRisc = New System.Windows.Forms.RadioButton()
        Me.rbtEstate = New System.Windows.Forms.RadioButton()
        Me.rbtUte = New System.Windows.Forms.RadioButton()
        Me.pnlRad = New System.Windows.Forms.Panel()
        Me.pnlVert = New System.Windows.Forms.Panel()
        Me.RbtOrientOrizz = New System.Windows.Forms.RadioButton()
        Me.rbtOrientSO = New System.Windows.Forms.RadioButton()
        Me.rbtOrientO = New System.Windows.Forms.RadioButton()
        Me.rbtOrientNO = New System.Windows.Forms.RadioButton()
        Me.rbtOrientN = New System.Windows.Forms.RadioButton()
        Me.rbtOrientNE = New System.Windows.Forms.RadioButton()
        Me.rbtOrientE = New System.Windows.Forms.RadioButton()
        Me.rbtOrientSE = New System.Windows.Forms.RadioButton()
        Me.rbtOrientS = New System.Windows.Forms.RadioButton()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.ChkRadTot = New System.Windows.Forms.CheckBox()
        Me.PnlNero = New System.Windows.Forms.Panel()
        Me.ChkRadDir = New System.Windows.Forms.CheckBox()
        Me.PnlArancio = New System.Windows.Forms.Panel()
        Me.ChkRadDiff = New System.Windows.Forms.CheckBox()
        Me.PnlRosso = New System.Windows.Forms.Panel()
        Me.ChrRad = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pnlVuoto = New System.Windows.Forms.Panel()
        Me.pnlTemp = New System.Windows.Forms.Panel()
        Me.ChrTemp = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpMese.SuspendLayout()
        CType(Me.ChrCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAnno.SuspendLayout()
        Me.grpAnno.SuspendLayout()
        Me.pnlAnno.SuspendLayout()
        Me.pnlDate.SuspendLayout()
        Me.pnlRad.SuspendLayout()
        Me.pnlVert.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChrRad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTemp.SuspendLayout()
        CType(Me.ChrTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TtpGrafico
        '
        Me.TtpGrafico.OwnerDraw = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(833, 767)
        Me.Panel2.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpMese)
        Me.TabControl1.Controls.Add(Me.tpAnno)
        Me.TabControl1.Location = New System.Drawing.Point(7, 5)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(820, 756)
        Me.TabControl1.TabIndex = 2
        '
        'tpMese
        '
        Me.tpMese.BackColor = System.Drawing.Color.White
        Me.tpMese.Controls.Add(Me.RbtGrafVvent)
        Me.tpMese.Controls.Add(Me.ChrCli)
        Me.tpMese.Controls.Add(Me.RbtGrafIrrNord)
        Me.tpMese.Controls.Add(Me.RbtGrafIrrEO)
        Me.tpMese.Controls.Add(Me.RbtGrafIrrSud)
        Me.tpMese.Controls.Add(Me.RbtGrafIrrOrizz)
        Me.tpMese.Controls.Add(Me.RbtGrafUrel)
        Me.tpMese.Controls.Add(Me.RbtGrafPress)
        Me.tpMese.Controls.Add(Me.RbtGrafTemp)
        Me.tpMese.Location = New System.Drawing.Point(4, 22)
        Me.tpMese.Margin = New System.Windows.Forms.Padding(2)
        Me.tpMese.Name = "tpMese"
        Me.tpMese.Padding = New System.Windows.Forms.Padding(2)
        Me.tpMese.Size = New System.Drawing.Size(812, 730)
        Me.tpMese.TabIndex = 0
        Me.tpMese.Text = "Dati mensili"
        '
        'RbtGrafVvent
        '
        Me.RbtGrafVvent.AutoSize = True
        Me.RbtGrafVvent.Location = New System.Drawing.Point(21, 103)
        Me.RbtGrafVvent.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafVvent.Name = "RbtGrafVvent"
        Me.RbtGrafVvent.Size = New System.Drawing.Size(137, 17)
        Me.RbtGrafVvent.TabIndex = 3
        Me.RbtGrafVvent.Tag = ""
        Me.RbtGrafVvent.Text = "Velocità del vento [m/s]"
        Me.RbtGrafVvent.UseVisualStyleBackColor = True
        '
        'ChrCli
        '
        Me.ChrCli.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ChrCli.Location = New System.Drawing.Point(4, 241)
        Me.ChrCli.Margin = New System.Windows.Forms.Padding(2)
        Me.ChrCli.Name = "ChrCli"
        Me.ChrCli.Size = New System.Drawing.Size(804, 472)
        Me.ChrCli.TabIndex = 15
        '
        'RbtGrafIrrNord
        '
        Me.RbtGrafIrrNord.AutoSize = True
        Me.RbtGrafIrrNord.Location = New System.Drawing.Point(21, 207)
        Me.RbtGrafIrrNord.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafIrrNord.Name = "RbtGrafIrrNord"
        Me.RbtGrafIrrNord.Size = New System.Drawing.Size(161, 17)
        Me.RbtGrafIrrNord.TabIndex = 7
        Me.RbtGrafIrrNord.Tag = ""
        Me.RbtGrafIrrNord.Text = "Irradiazione nord [kWh/m²]"
        Me.RbtGrafIrrNord.UseVisualStyleBackColor = True
        '
        'RbtGrafIrrEO
        '
        Me.RbtGrafIrrEO.AutoSize = True
        Me.RbtGrafIrrEO.Location = New System.Drawing.Point(21, 181)
        Me.RbtGrafIrrEO.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafIrrEO.Name = "RbtGrafIrrEO"
        Me.RbtGrafIrrEO.Size = New System.Drawing.Size(183, 17)
        Me.RbtGrafIrrEO.TabIndex = 6
        Me.RbtGrafIrrEO.Tag = ""
        Me.RbtGrafIrrEO.Text = "Irradiazione est-ovest [kWh/m²]"
        Me.RbtGrafIrrEO.UseVisualStyleBackColor = True
        '
        'RbtGrafIrrSud
        '
        Me.RbtGrafIrrSud.AutoSize = True
        Me.RbtGrafIrrSud.Location = New System.Drawing.Point(21, 155)
        Me.RbtGrafIrrSud.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafIrrSud.Name = "RbtGrafIrrSud"
        Me.RbtGrafIrrSud.Size = New System.Drawing.Size(157, 17)
        Me.RbtGrafIrrSud.TabIndex = 5
        Me.RbtGrafIrrSud.Tag = ""
        Me.RbtGrafIrrSud.Text = "Irradiazione sud [kWh/m²]"
        Me.RbtGrafIrrSud.UseVisualStyleBackColor = True
        '
        'RbtGrafIrrOrizz
        '
        Me.RbtGrafIrrOrizz.AutoSize = True
        Me.RbtGrafIrrOrizz.Location = New System.Drawing.Point(21, 129)
        Me.RbtGrafIrrOrizz.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafIrrOrizz.Name = "RbtGrafIrrOrizz"
        Me.RbtGrafIrrOrizz.Size = New System.Drawing.Size(190, 17)
        Me.RbtGrafIrrOrizz.TabIndex = 4
        Me.RbtGrafIrrOrizz.Tag = ""
        Me.RbtGrafIrrOrizz.Text = "Irradiazione orizzontale [kWh/m²]"
        Me.RbtGrafIrrOrizz.UseVisualStyleBackColor = True
        '
        'RbtGrafUrel
        '
        Me.RbtGrafUrel.AutoSize = True
        Me.RbtGrafUrel.Location = New System.Drawing.Point(21, 77)
        Me.RbtGrafUrel.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafUrel.Name = "RbtGrafUrel"
        Me.RbtGrafUrel.Size = New System.Drawing.Size(190, 17)
        Me.RbtGrafUrel.TabIndex = 2
        Me.RbtGrafUrel.Tag = ""
        Me.RbtGrafUrel.Text = "Umidità relativa dell'aria esterna [%]"
        Me.RbtGrafUrel.UseVisualStyleBackColor = True
        '
        'RbtGrafPress
        '
        Me.RbtGrafPress.AutoSize = True
        Me.RbtGrafPress.Location = New System.Drawing.Point(21, 51)
        Me.RbtGrafPress.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafPress.Name = "RbtGrafPress"
        Me.RbtGrafPress.Size = New System.Drawing.Size(216, 17)
        Me.RbtGrafPress.TabIndex = 1
        Me.RbtGrafPress.Tag = ""
        Me.RbtGrafPress.Text = "Pressione di vapore dell'aria esterna [Pa]"
        Me.RbtGrafPress.UseVisualStyleBackColor = True
        '
        'RbtGrafTemp
        '
        Me.RbtGrafTemp.AutoSize = True
        Me.RbtGrafTemp.Location = New System.Drawing.Point(21, 25)
        Me.RbtGrafTemp.Margin = New System.Windows.Forms.Padding(2)
        Me.RbtGrafTemp.Name = "RbtGrafTemp"
        Me.RbtGrafTemp.Size = New System.Drawing.Size(181, 17)
        Me.RbtGrafTemp.TabIndex = 0
        Me.RbtGrafTemp.Tag = ""
        Me.RbtGrafTemp.Text = "Temperatura dell'aria esterna [°C]"
        Me.RbtGrafTemp.UseVisualStyleBackColor = True
        '
        'tpAnno
        '
        Me.tpAnno.BackColor = System.Drawing.Color.White
        Me.tpAnno.Controls.Add(Me.grpAnno)
        Me.tpAnno.Controls.Add(Me.pnlRad)
        Me.tpAnno.Controls.Add(Me.pnlVuoto)
        Me.tpAnno.Controls.Add(Me.pnlTemp)
        Me.tpAnno.Location = New System.Drawing.Point(4, 22)
        Me.tpAnno.Margin = New System.Windows.Forms.Padding(2)
        Me.tpAnno.Name = "tpAnno"
        Me.tpAnno.Padding = New System.Windows.Forms.Padding(2)
        Me.tpAnno.Size = New System.Drawing.Size(812, 730)
        Me.tpAnno.TabIndex = 1
        Me.tpAnno.Text = "Dati orari"
        '
        'grpAnno
        '
        Me.grpAnno.Controls.Add(Me.rbtNrisc)
        Me.grpAnno.Controls.Add(Me.pnlAnno)
        Me.grpAnno.Controls.Add(Me.pnlDate)
        Me.grpAnno.Controls.Add(Me.rbtAnno)
        Me.grpAnno.Controls.Add(Me.rbtRisc)
        Me.grpAnno.Controls.Add(Me.rbtEstate)
        Me.grpAnno.Controls.Add(Me.rbtUte)
        Me.grpAnno.Location = New System.Drawing.Point(7, 5)
        Me.grpAnno.Name = "grpAnno"
        Me.grpAnno.Size = New System.Drawing.Size(495, 194)
        Me.grpAnno.TabIndex = 55
        Me.grpAnno.TabStop = False
        Me.grpAnno.Text = " Visualizza"
        '
        'rbtNrisc
        '
        Me.rbtNrisc.AutoSize = True
        Me.rbtNrisc.Location = New System.Drawing.Point(14, 91)
        Me.rbtNrisc.Name = "rbtNrisc"
        Me.rbtNrisc.Size = New System.Drawing.Size(185, 17)
        Me.rbtNrisc.TabIndex = 4
        Me.rbtNrisc.Text = "Periodo con riscaldamento spento"
        Me.rbtNrisc.UseVisualStyleBackColor = True
        '
        'pnlAnno
        '
        Me.pnlAnno.Controls.Add(Me.rbtRad)
        Me.pnlAnno.Controls.Add(Me.rbtTemp)
        Me.pnlAnno.Location = New System.Drawing.Point(7, 124)
        Me.pnlAnno.Name = "pnlAnno"
        Me.pnlAnno.Size = New System.Drawing.Size(457, 64)
        Me.pnlAnno.TabIndex = 61
        '
        'rbtRad
        '
        Me.rbtRad.AutoSize = True
        Me.rbtRad.Location = New System.Drawing.Point(7, 43)
        Me.rbtRad.Margin = New System.Windows.Forms.Padding(2)
        Me.rbtRad.Name = "rbtRad"
        Me.rbtRad.Size = New System.Drawing.Size(71, 17)
        Me.rbtRad.TabIndex = 60
        Me.rbtRad.Tag = "5"
        Me.rbtRad.Text = "Irradianza"
        Me.rbtRad.UseVisualStyleBackColor = True
        '
        'rbtTemp
        '
        Me.rbtTemp.AutoSize = True
        Me.rbtTemp.Location = New System.Drawing.Point(7, 14)
        Me.rbtTemp.Margin = New System.Windows.Forms.Padding(2)
        Me.rbtTemp.Name = "rbtTemp"
        Me.rbtTemp.Size = New System.Drawing.Size(85, 17)
        Me.rbtTemp.TabIndex = 59
        Me.rbtTemp.Tag = "0"
        Me.rbtTemp.Text = "Temperatura"
        Me.rbtTemp.UseVisualStyleBackColor = True
        '
        'pnlDate
        '
        Me.pnlDate.Controls.Add(Me.Label6)
        Me.pnlDate.Controls.Add(Me.Label5)
        Me.pnlDate.Controls.Add(Me.DtpFin)
        Me.pnlDate.Controls.Add(Me.DtpIni)
        Me.pnlDate.Location = New System.Drawing.Point(309, 16)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Size = New System.Drawing.Size(155, 58)
        Me.pnlDate.TabIndex = 40
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "al"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "dal"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpFin
        '
        Me.DtpFin.CustomFormat = "dd MMMM"
        Me.DtpFin.Enabled = False
        Me.DtpFin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFin.Location = New System.Drawing.Point(45, 29)
        Me.DtpFin.MaxDate = New Date(2015, 12, 31, 0, 0, 0, 0)
        Me.DtpFin.MinDate = New Date(2014, 1, 1, 0, 0, 0, 0)
        Me.DtpFin.Name = "DtpFin"
        Me.DtpFin.Size = New System.Drawing.Size(102, 20)
        Me.DtpFin.TabIndex = 32
        Me.DtpFin.Value = New Date(2015, 12, 31, 0, 0, 0, 0)
        '
        'DtpIni
        '
        Me.DtpIni.CustomFormat = "dd MMMM"
        Me.DtpIni.Enabled = False
        Me.DtpIni.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpIni.Location = New System.Drawing.Point(45, 3)
        Me.DtpIni.MaxDate = New Date(2015, 12, 31, 0, 0, 0, 0)
        Me.DtpIni.MinDate = New Date(2014, 1, 1, 0, 0, 0, 0)
        Me.DtpIni.Name = "DtpIni"
        Me.DtpIni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DtpIni.Size = New System.Drawing.Size(102, 20)
        Me.DtpIni.TabIndex = 31
        Me.DtpIni.Value = New Date(2015, 1, 1, 0, 0, 0, 0)
        '
        'rbtAnno
        '
        Me.rbtAnno.AutoSize = True
        Me.rbtAnno.Checked = True
        Me.rbtAnno.Location = New System.Drawing.Point(14, 22)
        Me.rbtAnno.Name = "rbtAnno"
        Me.rbtAnno.Size = New System.Drawing.Size(79, 17)
        Me.rbtAnno.TabIndex = 0
        Me.rbtAnno.TabStop = True
        Me.rbtAnno.Text = "Anno intero"
        Me.rbtAnno.UseVisualStyleBackColor = True
        '
        'rbtRisc
        '
        Me.rbtRisc.AutoSize = True
        Me.rbtRisc.Location = New System.Drawing.Point(14, 68)
        Me.rbtRisc.Name = "rbtRisc"
        Me.rbtRisc.Size = New System.Drawing.Size(188, 17)
        Me.rbtRisc.TabIndex = 2
        Me.rbtRisc.TabStop = True
        Me.rbtRisc.Text = "Periodo con riscaldamento acceso"
        Me.rbtRisc.UseVisualStyleBackColor = True
        '
        'rbtEstate
        '
        Me.rbtEstate.AutoSize = True
        Me.rbtEstate.Location = New System.Drawing.Point(14, 45)
        Me.rbtEstate.Name = "rbtEstate"
        Me.rbtEstate.Size = New System.Drawing.Size(55, 17)
        Me.rbtEstate.TabIndex = 1
        Me.rbtEstate.TabStop = True
        Me.rbtEstate.Text = "Estate"
        Me.rbtEstate.UseVisualStyleBackColor = True
        '
        'rbtUte
        '
        Me.rbtUte.AutoSize = True
        Me.rbtUte.Location = New System.Drawing.Point(220, 22)
        Me.rbtUte.Name = "rbtUte"
        Me.rbtUte.Size = New System.Drawing.Size(83, 17)
        Me.rbtUte.TabIndex = 3
        Me.rbtUte.Text = "Scelta libera"
        Me.rbtUte.UseVisualStyleBackColor = True
        '
        'pnlRad
        '
        Me.pnlRad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlRad.Controls.Add(Me.pnlVert)
        Me.pnlRad.Controls.Add(Me.ChkRadTot)
        Me.pnlRad.Controls.Add(Me.PnlNero)
        Me.pnlRad.Controls.Add(Me.ChkRadDir)
        Me.pnlRad.Controls.Add(Me.PnlArancio)
        Me.pnlRad.Controls.Add(Me.ChkRadDiff)
        Me.pnlRad.Controls.Add(Me.PnlRosso)
        Me.pnlRad.Controls.Add(Me.ChrRad)
        Me.pnlRad.Location = New System.Drawing.Point(7, 205)
        Me.pnlRad.Name = "pnlRad"
        Me.pnlRad.Size = New System.Drawing.Size(800, 520)
        Me.pnlRad.TabIndex = 57
        '
        'pnlVert
        '
        Me.pnlVert.Controls.Add(Me.RbtOrientOrizz)
        Me.pnlVert.Controls.Add(Me.rbtOrientSO)
        Me.pnlVert.Controls.Add(Me.rbtOrientO)
        Me.pnlVert.Controls.Add(Me.rbtOrientNO)
        Me.pnlVert.Controls.Add(Me.rbtOrientN)
        Me.pnlVert.Controls.Add(Me.rbtOrientNE)
        Me.pnlVert.Controls.Add(Me.rbtOrientE)
        Me.pnlVert.Controls.Add(Me.rbtOrientSE)
        Me.pnlVert.Controls.Add(Me.rbtOrientS)
        Me.pnlVert.Controls.Add(Me.PictureBox3)
        Me.pnlVert.Location = New System.Drawing.Point(14, 10)
        Me.pnlVert.Name = "pnlVert"
        Me.pnlVert.Size = New System.Drawing.Size(246, 128)
        Me.pnlVert.TabIndex = 122
        '
        'RbtOrientOrizz
        '
        Me.RbtOrientOrizz.AutoSize = True
        Me.RbtOrientOrizz.Checked = True
        Me.RbtOrientOrizz.Location = New System.Drawing.Point(165, 101)
        Me.RbtOrientOrizz.Name = "RbtOrientOrizz"
        Me.RbtOrientOrizz.Size = New System.Drawing.Size(77, 17)
        Me.RbtOrientOrizz.TabIndex = 0
        Me.RbtOrientOrizz.TabStop = True
        Me.RbtOrientOrizz.Tag = "0"
        Me.RbtOrientOrizz.Text = "Orizzontale"
        Me.RbtOrientOrizz.UseVisualStyleBackColor = True
        '
        'rbtOrientSO
        '
        Me.rbtOrientSO.AutoSize = True
        Me.rbtOrientSO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtOrientSO.Location = New System.Drawing.Point(12, 88)
        Me.rbtOrientSO.Name = "rbtOrientSO"
        Me.rbtOrientSO.Size = New System.Drawing.Size(40, 17)
        Me.rbtOrientSO.TabIndex = 8
        Me.rbtOrientSO.Tag = "45"
        Me.rbtOrientSO.Text = "SO"
        Me.rbtOrientSO.UseVisualStyleBackColor = True
        '
        'rbtOrientO
        '
        Me.rbtOrientO.AutoSize = True
        Me.rbtOrientO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtOrientO.Location = New System.Drawing.Point(4, 52)
        Me.rbtOrientO.Name = "rbtOrientO"
        Me.rbtOrientO.Size = New System.Drawing.Size(33, 17)
        Me.rbtOrientO.TabIndex = 7
        Me.rbtOrientO.Tag = "90"
        Me.rbtOrientO.Text = "O"
        Me.rbtOrientO.UseVisualStyleBackColor = True
        '
        'rbtOrientNO
        '
        Me.rbtOrientNO.AutoSize = True
        Me.rbtOrientNO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtOrientNO.Location = New System.Drawing.Point(11, 19)
        Me.rbtOrientNO.Name = "rbtOrientNO"
        Me.rbtOrientNO.Size = New System.Drawing.Size(41, 17)
        Me.rbtOrientNO.TabIndex = 6
        Me.rbtOrientNO.Tag = "135"
        Me.rbtOrientNO.Text = "NO"
        Me.rbtOrientNO.UseVisualStyleBackColor = True
        '
        'rbtOrientN
        '
        Me.rbtOrientN.AutoSize = True
        Me.rbtOrientN.Location = New System.Drawing.Point(73, 3)
        Me.rbtOrientN.Name = "rbtOrientN"
        Me.rbtOrientN.Size = New System.Drawing.Size(33, 17)
        Me.rbtOrientN.TabIndex = 5
        Me.rbtOrientN.Tag = "180"
        Me.rbtOrientN.Text = "N"
        Me.rbtOrientN.UseVisualStyleBackColor = True
        '
        'rbtOrientNE
        '
        Me.rbtOrientNE.AutoSize = True
        Me.rbtOrientNE.Location = New System.Drawing.Point(111, 19)
        Me.rbtOrientNE.Name = "rbtOrientNE"
        Me.rbtOrientNE.Size = New System.Drawing.Size(40, 17)
        Me.rbtOrientNE.TabIndex = 4
        Me.rbtOrientNE.Tag = "-135"
        Me.rbtOrientNE.Text = "NE"
        Me.rbtOrientNE.UseVisualStyleBackColor = True
        '
        'rbtOrientE
        '
        Me.rbtOrientE.AutoSize = True
        Me.rbtOrientE.Location = New System.Drawing.Point(123, 52)
        Me.rbtOrientE.Name = "rbtOrientE"
        Me.rbtOrientE.Size = New System.Drawing.Size(32, 17)
        Me.rbtOrientE.TabIndex = 3
        Me.rbtOrientE.Tag = "-90"
        Me.rbtOrientE.Text = "E"
        Me.rbtOrientE.UseVisualStyleBackColor = True
        '
        'rbtOrientSE
        '
        Me.rbtOrientSE.AutoSize = True
        Me.rbtOrientSE.Location = New System.Drawing.Point(111, 88)
        Me.rbtOrientSE.Name = "rbtOrientSE"
        Me.rbtOrientSE.Size = New System.Drawing.Size(39, 17)
        Me.rbtOrientSE.TabIndex = 2
        Me.rbtOrientSE.Tag = "-45"
        Me.rbtOrientSE.Text = "SE"
        Me.rbtOrientSE.UseVisualStyleBackColor = True
        '
        'rbtOrientS
        '
        Me.rbtOrientS.AutoSize = True
        Me.rbtOrientS.Location = New System.Drawing.Point(73, 101)
        Me.rbtOrientS.Name = "rbtOrientS"
        Me.rbtOrientS.Size = New System.Drawing.Size(32, 17)
        Me.rbtOrientS.TabIndex = 1
        Me.rbtOrientS.Tag = "0"
        Me.rbtOrientS.Text = "S"
        Me.rbtOrientS.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.torvemex.base.My.Resources.Resources.orient
        Me.PictureBox3.Location = New System.Drawing.Point(35, 16)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(89, 87)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'ChkRadTot
        '
        Me.ChkRadTot.AutoSize = True
        Me.ChkRadTot.Checked = True
        Me.ChkRadTot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRadTot.Location = New System.Drawing.Point(296, 90)
        Me.ChkRadTot.Name = "ChkRadTot"
        Me.ChkRadTot.Size = New System.Drawing.Size(145, 17)
        Me.ChkRadTot.TabIndex = 128
        Me.ChkRadTot.Tag = "serieRadOraTot"
        Me.ChkRadTot.Text = "Irradianza totale orientata"
        Me.ChkRadTot.UseVisualStyleBackColor = True
        '
        'PnlNero
        '
        Me.PnlNero.BackColor = System.Drawing.Color.Black
        Me.PnlNero.Location = New System.Drawing.Point(266, 33)
        Me.PnlNero.Name = "PnlNero"
        Me.PnlNero.Size = New System.Drawing.Size(22, 2)
        Me.PnlNero.TabIndex = 123
        '
        'ChkRadDir
        '
        Me.ChkRadDir.AutoSize = True
        Me.ChkRadDir.Location = New System.Drawing.Point(296, 58)
        Me.ChkRadDir.Name = "ChkRadDir"
        Me.ChkRadDir.Size = New System.Drawing.Size(202, 17)
        Me.ChkRadDir.TabIndex = 127
        Me.ChkRadDir.Tag = "serieRadDir"
        Me.ChkRadDir.Text = "Irradianza diretta sul piano orizzontale"
        Me.ChkRadDir.UseVisualStyleBackColor = True
        '
        'PnlArancio
        '
        Me.PnlArancio.BackColor = System.Drawing.Color.Green
        Me.PnlArancio.Location = New System.Drawing.Point(266, 65)
        Me.PnlArancio.Name = "PnlArancio"
        Me.PnlArancio.Size = New System.Drawing.Size(22, 2)
        Me.PnlArancio.TabIndex = 124
        '
        'ChkRadDiff
        '
        Me.ChkRadDiff.AutoSize = True
        Me.ChkRadDiff.Location = New System.Drawing.Point(296, 26)
        Me.ChkRadDiff.Name = "ChkRadDiff"
        Me.ChkRadDiff.Size = New System.Drawing.Size(204, 17)
        Me.ChkRadDiff.TabIndex = 126
        Me.ChkRadDiff.Tag = "serieRadDiff"
        Me.ChkRadDiff.Text = "Irradianza diffusa sul piano orizzontale"
        Me.ChkRadDiff.UseVisualStyleBackColor = True
        '
        'PnlRosso
        '
        Me.PnlRosso.BackColor = System.Drawing.Color.Red
        Me.PnlRosso.Location = New System.Drawing.Point(266, 97)
        Me.PnlRosso.Name = "PnlRosso"
        Me.PnlRosso.Size = New System.Drawing.Size(22, 2)
        Me.PnlRosso.TabIndex = 125
        '
        'ChrRad
        '
        Me.ChrRad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ChrRad.Location = New System.Drawing.Point(7, 144)
        Me.ChrRad.Name = "ChrRad"
        Me.ChrRad.Size = New System.Drawing.Size(787, 366)
        Me.ChrRad.TabIndex = 129
        '
        'pnlVuoto
        '
        Me.pnlVuoto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlVuoto.Location = New System.Drawing.Point(7, 205)
        Me.pnlVuoto.Name = "pnlVuoto"
        Me.pnlVuoto.Size = New System.Drawing.Size(800, 520)
        Me.pnlVuoto.TabIndex = 59
        '
        'pnlTemp
        '
        Me.pnlTemp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlTemp.Controls.Add(Me.ChrTemp)
        Me.pnlTemp.Location = New System.Drawing.Point(7, 205)
        Me.pnlTemp.Name = "pnlTemp"
        Me.pnlTemp.Size = New System.Drawing.Size(800, 520)
        Me.pnlTemp.TabIndex = 56
        '
        'ChrTemp
        '
        Me.ChrTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChrTemp.Location = New System.Drawing.Point(0, 0)
        Me.ChrTemp.Name = "ChrTemp"
        Me.ChrTemp.Size = New System.Drawing.Size(800, 520)
        Me.ChrTemp.TabIndex = 1
        '
        'FrmClimaOra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(833, 767)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "FrmClimaOra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualizzazione dati climatici esterni"
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpMese.ResumeLayout(False)
        Me.tpMese.PerformLayout()
        CType(Me.ChrCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAnno.ResumeLayout(False)
        Me.grpAnno.ResumeLayout(False)
        Me.grpAnno.PerformLayout()
        Me.pnlAnno.ResumeLayout(False)
        Me.pnlAnno.PerformLayout()
        Me.pnlDate.ResumeLayout(False)
        Me.pnlDate.PerformLayout()
        Me.pnlRad.ResumeLayout(False)
        Me.pnlRad.PerformLayout()
        Me.pnlVert.ResumeLayout(False)
        Me.pnlVert.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChrRad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTemp.ResumeLayout(False)
        CType(Me.ChrTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Protected WithEvents TtpGrafico As ToolTip
    Protected WithEvents Panel2 As Panel
    Protected WithEvents TabControl1 As TabControl
    Protected WithEvents tpMese As TabPage
    Friend WithEvents RbtGrafVvent As RadioButton
    Protected WithEvents ChrCli As DataVisualization.Charting.Chart
    Friend WithEvents RbtGrafIrrNord As RadioButton
    Friend WithEvents RbtGrafIrrEO As RadioButton
    Friend WithEvents RbtGrafIrrSud As RadioButton
    Friend WithEvents RbtGrafIrrOrizz As RadioButton
    Friend WithEvents RbtGrafUrel As RadioButton
    Friend WithEvents RbtGrafPress As RadioButton
    Friend WithEvents RbtGrafTemp As RadioButton
    Protected WithEvents tpAnno As TabPage
    Protected WithEvents grpAnno As GroupBox
    Friend WithEvents rbtNrisc As RadioButton
    Protected WithEvents pnlAnno As Panel
    Protected WithEvents rbtRad As RadioButton
    Protected WithEvents rbtTemp As RadioButton
    Protected WithEvents pnlDate As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Protected WithEvents DtpFin As DateTimePicker
    Protected WithEvents DtpIni As DateTimePicker
    Friend WithEvents rbtAnno As RadioButton
    Friend WithEvents rbtRisc As RadioButton
    Friend WithEvents rbtEstate As RadioButton
    Friend WithEvents rbtUte As RadioButton
    Protected WithEvents pnlRad As Panel
    Protected WithEvents pnlVert As Panel
    Friend WithEvents RbtOrientOrizz As RadioButton
    Friend WithEvents rbtOrientSO As RadioButton
    Friend WithEvents rbtOrientO As RadioButton
    Friend WithEvents rbtOrientNO As RadioButton
    Friend WithEvents rbtOrientN As RadioButton
    Friend WithEvents rbtOrientNE As RadioButton
    Friend WithEvents rbtOrientE As RadioButton
    Friend WithEvents rbtOrientSE As RadioButton
    Friend WithEvents rbtOrientS As RadioButton
    Protected WithEvents PictureBox3 As PictureBox
    Protected WithEvents ChkRadTot As CheckBox
    Protected WithEvents PnlNero As Panel
    Protected WithEvents ChkRadDir As CheckBox
    Protected WithEvents PnlArancio As Panel
    Protected WithEvents ChkRadDiff As CheckBox
    Protected WithEvents PnlRosso As Panel
    Protected WithEvents ChrRad As DataVisualization.Charting.Chart
    Protected WithEvents pnlVuoto As Panel
    Protected WithEvents pnlTemp As Panel
    Protected WithEvents ChrTemp As DataVisualization.Charting.Chart
End Class
