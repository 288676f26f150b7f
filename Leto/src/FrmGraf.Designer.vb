<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGraf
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
    Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGraf))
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
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.BtnTab = New System.Windows.Forms.Button()
    Me.PnlGraf = New System.Windows.Forms.Panel()
    Me.PicGraf = New System.Windows.Forms.PictureBox()
    Me.GrpOrient = New System.Windows.Forms.GroupBox()
    Me.BtnRotOrario = New System.Windows.Forms.Button()
    Me.BtnRotAntiOr = New System.Windows.Forms.Button()
    Me.LblOrientNO = New System.Windows.Forms.Label()
    Me.LblOrientSO = New System.Windows.Forms.Label()
    Me.LblOrientNE = New System.Windows.Forms.Label()
    Me.LblOrientSE = New System.Windows.Forms.Label()
    Me.LblOrientE = New System.Windows.Forms.Label()
    Me.LblOrientO = New System.Windows.Forms.Label()
    Me.LblOrientN = New System.Windows.Forms.Label()
    Me.LblOrientS = New System.Windows.Forms.Label()
    Me.GrdSpessOrizz = New System.Windows.Forms.DataGridView()
    Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.GrdAV = New System.Windows.Forms.DataGridView()
    Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.TxtAlt = New System.Windows.Forms.TextBox()
    Me.BtnRedo = New System.Windows.Forms.Button()
    Me.Label34 = New System.Windows.Forms.Label()
    Me.BtnUndo = New System.Windows.Forms.Button()
    Me.Label35 = New System.Windows.Forms.Label()
    Me.GrdStrutt = New System.Windows.Forms.DataGridView()
    Me.GrdSpessVert = New System.Windows.Forms.DataGridView()
    Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.ChkPonti = New System.Windows.Forms.CheckBox()
    Me.ChkPianta = New System.Windows.Forms.CheckBox()
    Me.BtnZoomPiu = New System.Windows.Forms.Button()
    Me.BtnZoomMeno = New System.Windows.Forms.Button()
    Me.GrpDisp = New System.Windows.Forms.GroupBox()
    Me.RbtElemPonti = New System.Windows.Forms.RadioButton()
    Me.RbtElemOpaO = New System.Windows.Forms.RadioButton()
    Me.RbtElemOpaV = New System.Windows.Forms.RadioButton()
    Me.RbtElemTrasp = New System.Windows.Forms.RadioButton()
    Me.GrdElem = New System.Windows.Forms.DataGridView()
    Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColColore = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.CtmPar = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.MnuIns = New System.Windows.Forms.ToolStripMenuItem()
    Me.MnuDivOrizz = New System.Windows.Forms.ToolStripMenuItem()
    Me.MnuDivVert = New System.Windows.Forms.ToolStripMenuItem()
    Me.MnuElim = New System.Windows.Forms.ToolStripMenuItem()
    Me.MnuCopia = New System.Windows.Forms.ToolStripMenuItem()
    Me.TipMat = New System.Windows.Forms.ToolTip(Me.components)
    Me.ColElemPrinc = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.ColAmbConf = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.ColZoConf = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.ColArea = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColHt = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.TableLayoutPanel1.SuspendLayout()
    Me.PnlGraf.SuspendLayout()
    CType(Me.PicGraf, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GrpOrient.SuspendLayout()
    CType(Me.GrdSpessOrizz, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel4.SuspendLayout()
    CType(Me.GrdAV, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GrdStrutt, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GrdSpessVert, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel2.SuspendLayout()
    Me.GrpDisp.SuspendLayout()
    CType(Me.GrdElem, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CtmPar.SuspendLayout()
    Me.SuspendLayout()
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.ColumnCount = 3
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.BtnTab, 2, 3)
    Me.TableLayoutPanel1.Controls.Add(Me.PnlGraf, 0, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.GrpOrient, 1, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.GrdSpessOrizz, 0, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 2, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.GrdStrutt, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.GrdSpessVert, 2, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 2, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.GrpDisp, 0, 3)
    Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 4
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(1161, 776)
    Me.TableLayoutPanel1.TabIndex = 0
    '
    'BtnTab
    '
    Me.BtnTab.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.BtnTab.Location = New System.Drawing.Point(1000, 670)
    Me.BtnTab.Name = "BtnTab"
    Me.BtnTab.Size = New System.Drawing.Size(100, 40)
    Me.BtnTab.TabIndex = 66
    Me.BtnTab.Text = "Grafico -> Tabelle"
    Me.BtnTab.UseVisualStyleBackColor = True
    '
    'PnlGraf
    '
    Me.PnlGraf.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PnlGraf.AutoScroll = True
    Me.PnlGraf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TableLayoutPanel1.SetColumnSpan(Me.PnlGraf, 2)
    Me.PnlGraf.Controls.Add(Me.PicGraf)
    Me.PnlGraf.Location = New System.Drawing.Point(3, 209)
    Me.PnlGraf.Name = "PnlGraf"
    Me.PnlGraf.Size = New System.Drawing.Size(934, 334)
    Me.PnlGraf.TabIndex = 54
    '
    'PicGraf
    '
    Me.PicGraf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.PicGraf.Cursor = System.Windows.Forms.Cursors.Default
    Me.PicGraf.Location = New System.Drawing.Point(0, 0)
    Me.PicGraf.Name = "PicGraf"
    Me.PicGraf.Size = New System.Drawing.Size(495, 240)
    Me.PicGraf.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.PicGraf.TabIndex = 43
    Me.PicGraf.TabStop = False
    '
    'GrpOrient
    '
    Me.GrpOrient.BackgroundImage = My.Resources.Resources.RosaVenti1
    Me.GrpOrient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.GrpOrient.Controls.Add(Me.BtnRotOrario)
    Me.GrpOrient.Controls.Add(Me.BtnRotAntiOr)
    Me.GrpOrient.Controls.Add(Me.LblOrientNO)
    Me.GrpOrient.Controls.Add(Me.LblOrientSO)
    Me.GrpOrient.Controls.Add(Me.LblOrientNE)
    Me.GrpOrient.Controls.Add(Me.LblOrientSE)
    Me.GrpOrient.Controls.Add(Me.LblOrientE)
    Me.GrpOrient.Controls.Add(Me.LblOrientO)
    Me.GrpOrient.Controls.Add(Me.LblOrientN)
    Me.GrpOrient.Controls.Add(Me.LblOrientS)
    Me.GrpOrient.Location = New System.Drawing.Point(737, 3)
    Me.GrpOrient.Name = "GrpOrient"
    Me.GrpOrient.Size = New System.Drawing.Size(200, 200)
    Me.GrpOrient.TabIndex = 0
    Me.GrpOrient.TabStop = False
    Me.GrpOrient.Text = "Orientamento"
    '
    'BtnRotOrario
    '
    Me.BtnRotOrario.BackgroundImage = My.Resources.Resources.frecciaRotOrario
    Me.BtnRotOrario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
    Me.BtnRotOrario.Location = New System.Drawing.Point(168, 14)
    Me.BtnRotOrario.Name = "BtnRotOrario"
    Me.BtnRotOrario.Size = New System.Drawing.Size(32, 32)
    Me.BtnRotOrario.TabIndex = 9
    Me.BtnRotOrario.UseVisualStyleBackColor = True
    '
    'BtnRotAntiOr
    '
    Me.BtnRotAntiOr.BackgroundImage = My.Resources.Resources.frecciaRotAntiOrario
    Me.BtnRotAntiOr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
    Me.BtnRotAntiOr.Location = New System.Drawing.Point(0, 14)
    Me.BtnRotAntiOr.Name = "BtnRotAntiOr"
    Me.BtnRotAntiOr.Size = New System.Drawing.Size(32, 32)
    Me.BtnRotAntiOr.TabIndex = 8
    Me.BtnRotAntiOr.UseVisualStyleBackColor = True
    '
    'LblOrientNO
    '
    Me.LblOrientNO.Location = New System.Drawing.Point(31, 37)
    Me.LblOrientNO.Name = "LblOrientNO"
    Me.LblOrientNO.Size = New System.Drawing.Size(25, 25)
    Me.LblOrientNO.TabIndex = 1
    Me.LblOrientNO.Tag = "6"
    Me.LblOrientNO.Text = "NO"
    Me.LblOrientNO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LblOrientSO
    '
    Me.LblOrientSO.Location = New System.Drawing.Point(31, 139)
    Me.LblOrientSO.Name = "LblOrientSO"
    Me.LblOrientSO.Size = New System.Drawing.Size(25, 25)
    Me.LblOrientSO.TabIndex = 3
    Me.LblOrientSO.Tag = "8"
    Me.LblOrientSO.Text = "SO"
    Me.LblOrientSO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LblOrientNE
    '
    Me.LblOrientNE.Location = New System.Drawing.Point(145, 37)
    Me.LblOrientNE.Name = "LblOrientNE"
    Me.LblOrientNE.Size = New System.Drawing.Size(25, 25)
    Me.LblOrientNE.TabIndex = 7
    Me.LblOrientNE.Tag = "4"
    Me.LblOrientNE.Text = "NE"
    Me.LblOrientNE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LblOrientSE
    '
    Me.LblOrientSE.Location = New System.Drawing.Point(145, 139)
    Me.LblOrientSE.Name = "LblOrientSE"
    Me.LblOrientSE.Size = New System.Drawing.Size(25, 25)
    Me.LblOrientSE.TabIndex = 5
    Me.LblOrientSE.Tag = "2"
    Me.LblOrientSE.Text = "SE"
    Me.LblOrientSE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LblOrientE
    '
    Me.LblOrientE.Location = New System.Drawing.Point(174, 88)
    Me.LblOrientE.Name = "LblOrientE"
    Me.LblOrientE.Size = New System.Drawing.Size(25, 25)
    Me.LblOrientE.TabIndex = 6
    Me.LblOrientE.Tag = "3"
    Me.LblOrientE.Text = "E"
    Me.LblOrientE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LblOrientO
    '
    Me.LblOrientO.Location = New System.Drawing.Point(3, 88)
    Me.LblOrientO.Name = "LblOrientO"
    Me.LblOrientO.Size = New System.Drawing.Size(25, 25)
    Me.LblOrientO.TabIndex = 2
    Me.LblOrientO.Tag = "7"
    Me.LblOrientO.Text = "O"
    Me.LblOrientO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LblOrientN
    '
    Me.LblOrientN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblOrientN.Location = New System.Drawing.Point(88, 7)
    Me.LblOrientN.Name = "LblOrientN"
    Me.LblOrientN.Size = New System.Drawing.Size(25, 25)
    Me.LblOrientN.TabIndex = 0
    Me.LblOrientN.Tag = "5"
    Me.LblOrientN.Text = "N"
    Me.LblOrientN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LblOrientS
    '
    Me.LblOrientS.Location = New System.Drawing.Point(88, 173)
    Me.LblOrientS.Name = "LblOrientS"
    Me.LblOrientS.Size = New System.Drawing.Size(25, 25)
    Me.LblOrientS.TabIndex = 4
    Me.LblOrientS.Tag = "1"
    Me.LblOrientS.Text = "S"
    Me.LblOrientS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'GrdSpessOrizz
    '
    Me.GrdSpessOrizz.AllowUserToAddRows = False
    Me.GrdSpessOrizz.AllowUserToDeleteRows = False
    Me.GrdSpessOrizz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GrdSpessOrizz.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
    Me.GrdSpessOrizz.BorderStyle = System.Windows.Forms.BorderStyle.None
    DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.GrdSpessOrizz.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
    Me.GrdSpessOrizz.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.GrdSpessOrizz.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
    Me.TableLayoutPanel1.SetColumnSpan(Me.GrdSpessOrizz, 2)
    DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Info
    DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.GrdSpessOrizz.DefaultCellStyle = DataGridViewCellStyle18
    Me.GrdSpessOrizz.Location = New System.Drawing.Point(3, 549)
    Me.GrdSpessOrizz.Name = "GrdSpessOrizz"
    Me.GrdSpessOrizz.RowHeadersWidth = 80
    DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.GrdSpessOrizz.RowsDefaultCellStyle = DataGridViewCellStyle19
    Me.GrdSpessOrizz.Size = New System.Drawing.Size(934, 50)
    Me.GrdSpessOrizz.TabIndex = 55
    '
    'Column6
    '
    Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.Column6.HeaderText = "1"
    Me.Column6.MinimumWidth = 60
    Me.Column6.Name = "Column6"
    '
    'Panel4
    '
    Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Panel4.Controls.Add(Me.GrdAV)
    Me.Panel4.Controls.Add(Me.TxtAlt)
    Me.Panel4.Controls.Add(Me.BtnRedo)
    Me.Panel4.Controls.Add(Me.Label34)
    Me.Panel4.Controls.Add(Me.BtnUndo)
    Me.Panel4.Controls.Add(Me.Label35)
    Me.Panel4.Location = New System.Drawing.Point(943, 3)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(215, 198)
    Me.Panel4.TabIndex = 60
    '
    'GrdAV
    '
    Me.GrdAV.AllowUserToAddRows = False
    Me.GrdAV.AllowUserToDeleteRows = False
    Me.GrdAV.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
    Me.GrdAV.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.GrdAV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.GrdAV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
    DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.GrdAV.DefaultCellStyle = DataGridViewCellStyle20
    Me.GrdAV.Location = New System.Drawing.Point(5, 98)
    Me.GrdAV.Name = "GrdAV"
    Me.GrdAV.ReadOnly = True
    Me.GrdAV.RowHeadersWidth = 80
    Me.GrdAV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.GrdAV.Size = New System.Drawing.Size(205, 97)
    Me.GrdAV.TabIndex = 65
    '
    'Column1
    '
    Me.Column1.HeaderText = "Lordo"
    Me.Column1.Name = "Column1"
    Me.Column1.ReadOnly = True
    Me.Column1.Width = 60
    '
    'Column2
    '
    Me.Column2.HeaderText = "Netto"
    Me.Column2.Name = "Column2"
    Me.Column2.ReadOnly = True
    Me.Column2.Width = 60
    '
    'TxtAlt
    '
    Me.TxtAlt.Location = New System.Drawing.Point(98, 61)
    Me.TxtAlt.Name = "TxtAlt"
    Me.TxtAlt.Size = New System.Drawing.Size(50, 20)
    Me.TxtAlt.TabIndex = 64
    '
    'BtnRedo
    '
    Me.BtnRedo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.BtnRedo.BackgroundImage = CType(resources.GetObject("BtnRedo.BackgroundImage"), System.Drawing.Image)
    Me.BtnRedo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.BtnRedo.Enabled = False
    Me.BtnRedo.Location = New System.Drawing.Point(170, 6)
    Me.BtnRedo.Name = "BtnRedo"
    Me.BtnRedo.Size = New System.Drawing.Size(40, 40)
    Me.BtnRedo.TabIndex = 62
    Me.TipMat.SetToolTip(Me.BtnRedo, "Redo (Ctrl+Y)")
    Me.BtnRedo.UseVisualStyleBackColor = True
    '
    'Label34
    '
    Me.Label34.AutoSize = True
    Me.Label34.Location = New System.Drawing.Point(20, 64)
    Me.Label34.Name = "Label34"
    Me.Label34.Size = New System.Drawing.Size(72, 13)
    Me.Label34.TabIndex = 63
    Me.Label34.Text = "Altezza media"
    Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'BtnUndo
    '
    Me.BtnUndo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.BtnUndo.BackgroundImage = CType(resources.GetObject("BtnUndo.BackgroundImage"), System.Drawing.Image)
    Me.BtnUndo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.BtnUndo.Enabled = False
    Me.BtnUndo.Location = New System.Drawing.Point(124, 6)
    Me.BtnUndo.Name = "BtnUndo"
    Me.BtnUndo.Size = New System.Drawing.Size(40, 40)
    Me.BtnUndo.TabIndex = 61
    Me.TipMat.SetToolTip(Me.BtnUndo, "Undo (Ctrl+Z)")
    Me.BtnUndo.UseVisualStyleBackColor = True
    '
    'Label35
    '
    Me.Label35.AutoSize = True
    Me.Label35.Location = New System.Drawing.Point(154, 64)
    Me.Label35.Name = "Label35"
    Me.Label35.Size = New System.Drawing.Size(15, 13)
    Me.Label35.TabIndex = 62
    Me.Label35.Text = "m"
    '
    'GrdStrutt
    '
    Me.GrdStrutt.AllowUserToAddRows = False
    Me.GrdStrutt.AllowUserToDeleteRows = False
    Me.GrdStrutt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GrdStrutt.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.GrdStrutt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.GrdStrutt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColElemPrinc, Me.ColAmbConf, Me.ColZoConf, Me.ColArea, Me.ColHt})
    Me.GrdStrutt.Location = New System.Drawing.Point(3, 3)
    Me.GrdStrutt.Name = "GrdStrutt"
    Me.GrdStrutt.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
    Me.GrdStrutt.Size = New System.Drawing.Size(728, 200)
    Me.GrdStrutt.TabIndex = 62
    '
    'GrdSpessVert
    '
    Me.GrdSpessVert.AllowUserToAddRows = False
    Me.GrdSpessVert.AllowUserToDeleteRows = False
    Me.GrdSpessVert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.GrdSpessVert.BorderStyle = System.Windows.Forms.BorderStyle.None
    DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.GrdSpessVert.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
    Me.GrdSpessVert.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.GrdSpessVert.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10})
    DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Black
    DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.GrdSpessVert.DefaultCellStyle = DataGridViewCellStyle22
    Me.GrdSpessVert.Location = New System.Drawing.Point(943, 209)
    Me.GrdSpessVert.Name = "GrdSpessVert"
    DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.GrdSpessVert.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
    Me.GrdSpessVert.RowHeadersWidth = 60
    Me.GrdSpessVert.Size = New System.Drawing.Size(148, 334)
    Me.GrdSpessVert.TabIndex = 56
    '
    'Column10
    '
    DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.DarkGray
    Me.Column10.DefaultCellStyle = DataGridViewCellStyle24
    Me.Column10.HeaderText = "[m]"
    Me.Column10.Name = "Column10"
    Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.Column10.Width = 60
    '
    'Panel2
    '
    Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Panel2.Controls.Add(Me.ChkPonti)
    Me.Panel2.Controls.Add(Me.ChkPianta)
    Me.Panel2.Controls.Add(Me.BtnZoomPiu)
    Me.Panel2.Controls.Add(Me.BtnZoomMeno)
    Me.Panel2.Location = New System.Drawing.Point(943, 549)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(215, 53)
    Me.Panel2.TabIndex = 58
    '
    'ChkPonti
    '
    Me.ChkPonti.AutoSize = True
    Me.ChkPonti.Location = New System.Drawing.Point(34, 6)
    Me.ChkPonti.Name = "ChkPonti"
    Me.ChkPonti.Size = New System.Drawing.Size(83, 17)
    Me.ChkPonti.TabIndex = 64
    Me.ChkPonti.Text = "Ponti termici"
    Me.ChkPonti.UseVisualStyleBackColor = True
    '
    'ChkPianta
    '
    Me.ChkPianta.AutoSize = True
    Me.ChkPianta.Location = New System.Drawing.Point(34, 31)
    Me.ChkPianta.Name = "ChkPianta"
    Me.ChkPianta.Size = New System.Drawing.Size(106, 17)
    Me.ChkPianta.TabIndex = 63
    Me.ChkPianta.Text = "Pianta con pareti"
    Me.ChkPianta.UseVisualStyleBackColor = True
    '
    'BtnZoomPiu
    '
    Me.BtnZoomPiu.BackColor = System.Drawing.Color.White
    Me.BtnZoomPiu.BackgroundImage = CType(resources.GetObject("BtnZoomPiu.BackgroundImage"), System.Drawing.Image)
    Me.BtnZoomPiu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.BtnZoomPiu.Location = New System.Drawing.Point(3, 1)
    Me.BtnZoomPiu.Name = "BtnZoomPiu"
    Me.BtnZoomPiu.Size = New System.Drawing.Size(25, 25)
    Me.BtnZoomPiu.TabIndex = 57
    Me.BtnZoomPiu.UseVisualStyleBackColor = False
    '
    'BtnZoomMeno
    '
    Me.BtnZoomMeno.BackColor = System.Drawing.Color.White
    Me.BtnZoomMeno.BackgroundImage = CType(resources.GetObject("BtnZoomMeno.BackgroundImage"), System.Drawing.Image)
    Me.BtnZoomMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.BtnZoomMeno.Enabled = False
    Me.BtnZoomMeno.Location = New System.Drawing.Point(3, 26)
    Me.BtnZoomMeno.Name = "BtnZoomMeno"
    Me.BtnZoomMeno.Size = New System.Drawing.Size(25, 25)
    Me.BtnZoomMeno.TabIndex = 56
    Me.BtnZoomMeno.UseVisualStyleBackColor = False
    '
    'GrpDisp
    '
    Me.GrpDisp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TableLayoutPanel1.SetColumnSpan(Me.GrpDisp, 2)
    Me.GrpDisp.Controls.Add(Me.RbtElemPonti)
    Me.GrpDisp.Controls.Add(Me.RbtElemOpaO)
    Me.GrpDisp.Controls.Add(Me.RbtElemOpaV)
    Me.GrpDisp.Controls.Add(Me.RbtElemTrasp)
    Me.GrpDisp.Controls.Add(Me.GrdElem)
    Me.GrpDisp.Location = New System.Drawing.Point(3, 608)
    Me.GrpDisp.Name = "GrpDisp"
    Me.GrpDisp.Size = New System.Drawing.Size(934, 165)
    Me.GrpDisp.TabIndex = 63
    Me.GrpDisp.TabStop = False
    Me.GrpDisp.Text = "Elementi disperdenti"
    '
    'RbtElemPonti
    '
    Me.RbtElemPonti.AutoSize = True
    Me.RbtElemPonti.Enabled = False
    Me.RbtElemPonti.Location = New System.Drawing.Point(6, 97)
    Me.RbtElemPonti.Name = "RbtElemPonti"
    Me.RbtElemPonti.Size = New System.Drawing.Size(82, 17)
    Me.RbtElemPonti.TabIndex = 63
    Me.RbtElemPonti.TabStop = True
    Me.RbtElemPonti.Tag = "2"
    Me.RbtElemPonti.Text = "Ponti termici" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    Me.RbtElemPonti.UseVisualStyleBackColor = True
    '
    'RbtElemOpaO
    '
    Me.RbtElemOpaO.AutoSize = True
    Me.RbtElemOpaO.Location = New System.Drawing.Point(6, 51)
    Me.RbtElemOpaO.Name = "RbtElemOpaO"
    Me.RbtElemOpaO.Size = New System.Drawing.Size(149, 17)
    Me.RbtElemOpaO.TabIndex = 62
    Me.RbtElemOpaO.TabStop = True
    Me.RbtElemOpaO.Tag = "-1"
    Me.RbtElemOpaO.Text = "Elementi opachi orizzontali"
    Me.RbtElemOpaO.UseVisualStyleBackColor = True
    '
    'RbtElemOpaV
    '
    Me.RbtElemOpaV.AutoSize = True
    Me.RbtElemOpaV.Location = New System.Drawing.Point(6, 27)
    Me.RbtElemOpaV.Name = "RbtElemOpaV"
    Me.RbtElemOpaV.Size = New System.Drawing.Size(139, 17)
    Me.RbtElemOpaV.TabIndex = 60
    Me.RbtElemOpaV.TabStop = True
    Me.RbtElemOpaV.Tag = "0"
    Me.RbtElemOpaV.Text = "Elementi opachi verticali"
    Me.RbtElemOpaV.UseVisualStyleBackColor = True
    '
    'RbtElemTrasp
    '
    Me.RbtElemTrasp.AutoSize = True
    Me.RbtElemTrasp.Location = New System.Drawing.Point(6, 74)
    Me.RbtElemTrasp.Name = "RbtElemTrasp"
    Me.RbtElemTrasp.Size = New System.Drawing.Size(117, 17)
    Me.RbtElemTrasp.TabIndex = 61
    Me.RbtElemTrasp.TabStop = True
    Me.RbtElemTrasp.Tag = "1"
    Me.RbtElemTrasp.Text = "Elementi trasparenti"
    Me.RbtElemTrasp.UseVisualStyleBackColor = True
    '
    'GrdElem
    '
    Me.GrdElem.AllowUserToAddRows = False
    Me.GrdElem.AllowUserToDeleteRows = False
    Me.GrdElem.AllowUserToOrderColumns = True
    Me.GrdElem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GrdElem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
    Me.GrdElem.BackgroundColor = System.Drawing.SystemColors.ControlDark
    Me.GrdElem.BorderStyle = System.Windows.Forms.BorderStyle.None
    DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.GrdElem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
    Me.GrdElem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.GrdElem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column24, Me.DataGridViewTextBoxColumn1, Me.Column7, Me.ColColore})
    DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.GrdElem.DefaultCellStyle = DataGridViewCellStyle26
    Me.GrdElem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.GrdElem.Location = New System.Drawing.Point(161, 19)
    Me.GrdElem.MultiSelect = False
    Me.GrdElem.Name = "GrdElem"
    Me.GrdElem.ReadOnly = True
    DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.GrdElem.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
    Me.GrdElem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
    Me.GrdElem.Size = New System.Drawing.Size(767, 140)
    Me.GrdElem.TabIndex = 59
    '
    'Column24
    '
    Me.Column24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.Column24.DefaultCellStyle = DataGridViewCellStyle28
    Me.Column24.HeaderText = "Descrizione"
    Me.Column24.Name = "Column24"
    Me.Column24.ReadOnly = True
    '
    'DataGridViewTextBoxColumn1
    '
    DataGridViewCellStyle29.Format = "N3"
    DataGridViewCellStyle29.NullValue = Nothing
    Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle29
    Me.DataGridViewTextBoxColumn1.HeaderText = "Trasmitt. termica [W/m²K]"
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    Me.DataGridViewTextBoxColumn1.ReadOnly = True
    Me.DataGridViewTextBoxColumn1.Width = 60
    '
    'Column7
    '
    DataGridViewCellStyle30.Format = "N3"
    Me.Column7.DefaultCellStyle = DataGridViewCellStyle30
    Me.Column7.HeaderText = "Spessore [m]"
    Me.Column7.Name = "Column7"
    Me.Column7.ReadOnly = True
    Me.Column7.Width = 60
    '
    'ColColore
    '
    Me.ColColore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.ColColore.HeaderText = ""
    Me.ColColore.Name = "ColColore"
    Me.ColColore.ReadOnly = True
    Me.ColColore.Text = "Cambia colore"
    Me.ColColore.UseColumnTextForButtonValue = True
    Me.ColColore.Width = 80
    '
    'CtmPar
    '
    Me.CtmPar.ImageScalingSize = New System.Drawing.Size(20, 20)
    Me.CtmPar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuIns, Me.MnuDivOrizz, Me.MnuDivVert, Me.MnuElim, Me.MnuCopia})
    Me.CtmPar.Name = "ContextMenuStrip1"
    Me.CtmPar.Size = New System.Drawing.Size(178, 114)
    '
    'MnuIns
    '
    Me.MnuIns.Name = "MnuIns"
    Me.MnuIns.Size = New System.Drawing.Size(177, 22)
    Me.MnuIns.Text = "Inserisci"
    '
    'MnuDivOrizz
    '
    Me.MnuDivOrizz.Name = "MnuDivOrizz"
    Me.MnuDivOrizz.Size = New System.Drawing.Size(177, 22)
    Me.MnuDivOrizz.Text = "Dividi in orizzontale"
    '
    'MnuDivVert
    '
    Me.MnuDivVert.Name = "MnuDivVert"
    Me.MnuDivVert.Size = New System.Drawing.Size(177, 22)
    Me.MnuDivVert.Text = "Dividi in verticale"
    '
    'MnuElim
    '
    Me.MnuElim.Name = "MnuElim"
    Me.MnuElim.Size = New System.Drawing.Size(177, 22)
    Me.MnuElim.Text = "Elimina"
    '
    'MnuCopia
    '
    Me.MnuCopia.Name = "MnuCopia"
    Me.MnuCopia.Size = New System.Drawing.Size(177, 22)
    Me.MnuCopia.Text = "Copia"
    '
    'TipMat
    '
    Me.TipMat.AutoPopDelay = 5000
    Me.TipMat.InitialDelay = 500
    Me.TipMat.ReshowDelay = 100
    '
    'ColElemPrinc
    '
    Me.ColElemPrinc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.ColElemPrinc.HeaderText = "Elemento principale"
    Me.ColElemPrinc.MinimumWidth = 100
    Me.ColElemPrinc.Name = "ColElemPrinc"
    '
    'ColAmbConf
    '
    Me.ColAmbConf.HeaderText = "Ambiente confinante"
    Me.ColAmbConf.Items.AddRange(New Object() {"Zona riscaldata", "Zona non riscaldata", "Esterno", "Controterra"})
    Me.ColAmbConf.Name = "ColAmbConf"
    '
    'ColZoConf
    '
    Me.ColZoConf.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.ColZoConf.HeaderText = "Zona confinante"
    Me.ColZoConf.MinimumWidth = 100
    Me.ColZoConf.Name = "ColZoConf"
    '
    'ColArea
    '
    DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle31.Format = "N2"
    DataGridViewCellStyle31.NullValue = Nothing
    Me.ColArea.DefaultCellStyle = DataGridViewCellStyle31
    Me.ColArea.HeaderText = "Area     [m²]"
    Me.ColArea.Name = "ColArea"
    Me.ColArea.ReadOnly = True
    Me.ColArea.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.ColArea.Width = 60
    '
    'ColHt
    '
    DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle32.Format = "N2"
    DataGridViewCellStyle32.NullValue = Nothing
    Me.ColHt.DefaultCellStyle = DataGridViewCellStyle32
    Me.ColHt.HeaderText = "Ht    [W/K]"
    Me.ColHt.Name = "ColHt"
    Me.ColHt.ReadOnly = True
    Me.ColHt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.ColHt.Width = 60
    '
    'FrmGraf
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1161, 776)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.Name = "FrmGraf"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "FrmGraf"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.PnlGraf.ResumeLayout(False)
    CType(Me.PicGraf, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GrpOrient.ResumeLayout(False)
    CType(Me.GrdSpessOrizz, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel4.ResumeLayout(False)
    Me.Panel4.PerformLayout()
    CType(Me.GrdAV, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GrdStrutt, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GrdSpessVert, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.GrpDisp.ResumeLayout(False)
    Me.GrpDisp.PerformLayout()
    CType(Me.GrdElem, System.ComponentModel.ISupportInitialize).EndInit()
    Me.CtmPar.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PnlGraf As System.Windows.Forms.Panel
    Friend WithEvents PicGraf As System.Windows.Forms.PictureBox
    Friend WithEvents GrdSpessOrizz As System.Windows.Forms.DataGridView
    Friend WithEvents GrdSpessVert As System.Windows.Forms.DataGridView
    Friend WithEvents BtnZoomPiu As System.Windows.Forms.Button
    Friend WithEvents BtnZoomMeno As System.Windows.Forms.Button
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CtmPar As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuIns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDivOrizz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDivVert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuElim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipMat As System.Windows.Forms.ToolTip
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents BtnRotAntiOr As System.Windows.Forms.Button
  Friend WithEvents LblOrientNE As System.Windows.Forms.Label
  Friend WithEvents LblOrientE As System.Windows.Forms.Label
  Friend WithEvents LblOrientSE As System.Windows.Forms.Label
  Friend WithEvents LblOrientS As System.Windows.Forms.Label
  Friend WithEvents LblOrientSO As System.Windows.Forms.Label
  Friend WithEvents LblOrientO As System.Windows.Forms.Label
  Friend WithEvents LblOrientNO As System.Windows.Forms.Label
  Friend WithEvents LblOrientN As System.Windows.Forms.Label
  Friend WithEvents BtnRotOrario As System.Windows.Forms.Button
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents TxtAlt As System.Windows.Forms.TextBox
  Friend WithEvents Label34 As System.Windows.Forms.Label
  Friend WithEvents Label35 As System.Windows.Forms.Label
  Friend WithEvents Panel4 As System.Windows.Forms.Panel
  Friend WithEvents GrpOrient As System.Windows.Forms.GroupBox
  Friend WithEvents GrdAV As System.Windows.Forms.DataGridView
  Friend WithEvents Column1 As DataGridViewTextBoxColumn
  Friend WithEvents Column2 As DataGridViewTextBoxColumn
  Friend WithEvents GrdStrutt As DataGridView
  Friend WithEvents MnuCopia As ToolStripMenuItem
  Friend WithEvents BtnTab As Button
  Friend WithEvents BtnRedo As Button
  Friend WithEvents BtnUndo As Button
  Friend WithEvents ChkPianta As CheckBox
  Friend WithEvents ChkPonti As CheckBox
    Friend WithEvents GrpDisp As System.Windows.Forms.GroupBox
    Friend WithEvents RbtElemOpaO As System.Windows.Forms.RadioButton
    Friend WithEvents RbtElemOpaV As System.Windows.Forms.RadioButton
    Friend WithEvents RbtElemTrasp As System.Windows.Forms.RadioButton
    Friend WithEvents GrdElem As System.Windows.Forms.DataGridView
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
  Friend WithEvents Column7 As DataGridViewTextBoxColumn
  Friend WithEvents ColColore As DataGridViewButtonColumn
  Friend WithEvents RbtElemPonti As RadioButton
  Friend WithEvents ColElemPrinc As DataGridViewComboBoxColumn
  Friend WithEvents ColAmbConf As DataGridViewComboBoxColumn
  Friend WithEvents ColZoConf As DataGridViewComboBoxColumn
  Friend WithEvents ColArea As DataGridViewTextBoxColumn
  Friend WithEvents ColHt As DataGridViewTextBoxColumn
End Class
