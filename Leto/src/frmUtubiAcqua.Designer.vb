<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtubiAcqua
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtD = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkCoppia = New System.Windows.Forms.CheckBox()
        Me.pnlE = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtE = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlIncass = New System.Windows.Forms.Panel()
        Me.grpLambdaG = New System.Windows.Forms.GroupBox()
        Me.rbtTerrRoc = New System.Windows.Forms.RadioButton()
        Me.rbtTerrSab = New System.Windows.Forms.RadioButton()
        Me.rbtTerrArg = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLambdaG = New System.Windows.Forms.TextBox()
        Me.lblLambdaG = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtZ = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpU = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtUi = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtUe = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.grpIsol = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.updNr = New System.Windows.Forms.NumericUpDown()
        Me.btnElim = New System.Windows.Forms.Button()
        Me.btnAgg = New System.Windows.Forms.Button()
        Me.grdIsol = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSpess = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtLambda = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboIsol = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpTrasm = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboBisol = New System.Windows.Forms.ComboBox()
        Me.grpIsol412 = New System.Windows.Forms.GroupBox()
        Me.lblSpessIso = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtLambdaIso = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtUnIso = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblLeq = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.updBocch = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.updPompe = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.updValv = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkStaff = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPsi = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.cboUbic = New System.Windows.Forms.ComboBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.pnlDint = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDint = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkBcalcPsi = New System.Windows.Forms.CheckBox()
        Me.grdThetaA = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboZoneU = New System.Windows.Forms.ComboBox()
        Me.txtKrh = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.pnlE.SuspendLayout()
        Me.pnlIncass.SuspendLayout()
        Me.grpLambdaG.SuspendLayout()
        Me.grpU.SuspendLayout()
        Me.grpIsol.SuspendLayout()
        CType(Me.updNr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdIsol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTrasm.SuspendLayout()
        Me.grpIsol412.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.updBocch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updPompe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updValv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDint.SuspendLayout()
        CType(Me.grdThetaA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 26)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Diametro esterno " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "(escluso eventuale isolamento)"
        '
        'txtD
        '
        Me.txtD.Location = New System.Drawing.Point(170, 29)
        Me.txtD.Name = "txtD"
        Me.txtD.Size = New System.Drawing.Size(50, 20)
        Me.txtD.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(226, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "mm"
        '
        'chkCoppia
        '
        Me.chkCoppia.AutoSize = True
        Me.chkCoppia.Location = New System.Drawing.Point(40, 136)
        Me.chkCoppia.Name = "chkCoppia"
        Me.chkCoppia.Size = New System.Drawing.Size(69, 17)
        Me.chkCoppia.TabIndex = 6
        Me.chkCoppia.Text = "in coppia"
        Me.chkCoppia.UseVisualStyleBackColor = True
        '
        'pnlE
        '
        Me.pnlE.Controls.Add(Me.Label3)
        Me.pnlE.Controls.Add(Me.txtE)
        Me.pnlE.Controls.Add(Me.Label4)
        Me.pnlE.Location = New System.Drawing.Point(28, 158)
        Me.pnlE.Name = "pnlE"
        Me.pnlE.Size = New System.Drawing.Size(222, 36)
        Me.pnlE.TabIndex = 8
        Me.pnlE.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(186, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "m"
        '
        'txtE
        '
        Me.txtE.Location = New System.Drawing.Point(130, 8)
        Me.txtE.Name = "txtE"
        Me.txtE.Size = New System.Drawing.Size(50, 20)
        Me.txtE.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Interasse delle tubazioni"
        '
        'pnlIncass
        '
        Me.pnlIncass.Controls.Add(Me.grpLambdaG)
        Me.pnlIncass.Controls.Add(Me.Label9)
        Me.pnlIncass.Controls.Add(Me.pnlE)
        Me.pnlIncass.Controls.Add(Me.txtLambdaG)
        Me.pnlIncass.Controls.Add(Me.chkCoppia)
        Me.pnlIncass.Controls.Add(Me.lblLambdaG)
        Me.pnlIncass.Controls.Add(Me.Label7)
        Me.pnlIncass.Controls.Add(Me.txtZ)
        Me.pnlIncass.Controls.Add(Me.Label8)
        Me.pnlIncass.Location = New System.Drawing.Point(5, 72)
        Me.pnlIncass.Name = "pnlIncass"
        Me.pnlIncass.Size = New System.Drawing.Size(364, 214)
        Me.pnlIncass.TabIndex = 10
        Me.pnlIncass.Visible = False
        '
        'grpLambdaG
        '
        Me.grpLambdaG.Controls.Add(Me.rbtTerrRoc)
        Me.grpLambdaG.Controls.Add(Me.rbtTerrSab)
        Me.grpLambdaG.Controls.Add(Me.rbtTerrArg)
        Me.grpLambdaG.ForeColor = System.Drawing.Color.Black
        Me.grpLambdaG.Location = New System.Drawing.Point(10, 81)
        Me.grpLambdaG.Name = "grpLambdaG"
        Me.grpLambdaG.Size = New System.Drawing.Size(345, 50)
        Me.grpLambdaG.TabIndex = 11
        Me.grpLambdaG.TabStop = False
        Me.grpLambdaG.Text = "Tipo di terreno"
        Me.grpLambdaG.Visible = False
        '
        'rbtTerrRoc
        '
        Me.rbtTerrRoc.AutoSize = True
        Me.rbtTerrRoc.Location = New System.Drawing.Point(214, 19)
        Me.rbtTerrRoc.Name = "rbtTerrRoc"
        Me.rbtTerrRoc.Size = New System.Drawing.Size(112, 17)
        Me.rbtTerrRoc.TabIndex = 5
        Me.rbtTerrRoc.Tag = "3"
        Me.rbtTerrRoc.Text = "Roccia omogenea"
        Me.rbtTerrRoc.UseVisualStyleBackColor = True
        '
        'rbtTerrSab
        '
        Me.rbtTerrSab.AutoSize = True
        Me.rbtTerrSab.Location = New System.Drawing.Point(109, 19)
        Me.rbtTerrSab.Name = "rbtTerrSab"
        Me.rbtTerrSab.Size = New System.Drawing.Size(98, 17)
        Me.rbtTerrSab.TabIndex = 4
        Me.rbtTerrSab.Tag = "2"
        Me.rbtTerrSab.Text = "Sabbia o ghiaia"
        Me.rbtTerrSab.UseVisualStyleBackColor = True
        '
        'rbtTerrArg
        '
        Me.rbtTerrArg.AutoSize = True
        Me.rbtTerrArg.Location = New System.Drawing.Point(19, 19)
        Me.rbtTerrArg.Name = "rbtTerrArg"
        Me.rbtTerrArg.Size = New System.Drawing.Size(83, 17)
        Me.rbtTerrArg.TabIndex = 3
        Me.rbtTerrArg.Tag = "1"
        Me.rbtTerrArg.Text = "Argilla o limo"
        Me.rbtTerrArg.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(216, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "W/m K"
        '
        'txtLambdaG
        '
        Me.txtLambdaG.Location = New System.Drawing.Point(164, 49)
        Me.txtLambdaG.Name = "txtLambdaG"
        Me.txtLambdaG.Size = New System.Drawing.Size(50, 20)
        Me.txtLambdaG.TabIndex = 9
        '
        'lblLambdaG
        '
        Me.lblLambdaG.AutoSize = True
        Me.lblLambdaG.Location = New System.Drawing.Point(37, 43)
        Me.lblLambdaG.Name = "lblLambdaG"
        Me.lblLambdaG.Size = New System.Drawing.Size(125, 26)
        Me.lblLambdaG.TabIndex = 8
        Me.lblLambdaG.Text = "Conduttività del materiale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "attorno alla tubazione"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(220, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "m"
        '
        'txtZ
        '
        Me.txtZ.Location = New System.Drawing.Point(164, 10)
        Me.txtZ.Name = "txtZ"
        Me.txtZ.Size = New System.Drawing.Size(50, 20)
        Me.txtZ.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(38, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Profondità di incasso"
        '
        'grpU
        '
        Me.grpU.Controls.Add(Me.Label26)
        Me.grpU.Controls.Add(Me.txtUi)
        Me.grpU.Controls.Add(Me.Label27)
        Me.grpU.Controls.Add(Me.Label24)
        Me.grpU.Controls.Add(Me.txtUe)
        Me.grpU.Controls.Add(Me.Label25)
        Me.grpU.Location = New System.Drawing.Point(24, 248)
        Me.grpU.Name = "grpU"
        Me.grpU.Size = New System.Drawing.Size(345, 50)
        Me.grpU.TabIndex = 13
        Me.grpU.TabStop = False
        Me.grpU.Text = "Trasmittanza della parte di struttura"
        Me.grpU.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(297, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "W/m²K"
        '
        'txtUi
        '
        Me.txtUi.Location = New System.Drawing.Point(245, 20)
        Me.txtUi.Name = "txtUi"
        Me.txtUi.Size = New System.Drawing.Size(50, 20)
        Me.txtUi.TabIndex = 15
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(181, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(58, 26)
        Me.Label27.TabIndex = 14
        Me.Label27.Text = "interna alla" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tubazione"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(126, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 13)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "W/m²K"
        '
        'txtUe
        '
        Me.txtUe.Location = New System.Drawing.Point(74, 20)
        Me.txtUe.Name = "txtUe"
        Me.txtUe.Size = New System.Drawing.Size(50, 20)
        Me.txtUe.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 26)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "esterna alla" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tubazione"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpIsol
        '
        Me.grpIsol.Controls.Add(Me.Label20)
        Me.grpIsol.Controls.Add(Me.updNr)
        Me.grpIsol.Controls.Add(Me.btnElim)
        Me.grpIsol.Controls.Add(Me.btnAgg)
        Me.grpIsol.Controls.Add(Me.grdIsol)
        Me.grpIsol.Controls.Add(Me.Label19)
        Me.grpIsol.Controls.Add(Me.Label17)
        Me.grpIsol.Controls.Add(Me.txtSpess)
        Me.grpIsol.Controls.Add(Me.Label18)
        Me.grpIsol.Controls.Add(Me.Label13)
        Me.grpIsol.Controls.Add(Me.txtLambda)
        Me.grpIsol.Controls.Add(Me.Label16)
        Me.grpIsol.Controls.Add(Me.cboIsol)
        Me.grpIsol.ForeColor = System.Drawing.Color.Black
        Me.grpIsol.Location = New System.Drawing.Point(376, 59)
        Me.grpIsol.Name = "grpIsol"
        Me.grpIsol.Size = New System.Drawing.Size(445, 227)
        Me.grpIsol.TabIndex = 18
        Me.grpIsol.TabStop = False
        Me.grpIsol.Text = "Isolamento delle tubazioni"
        Me.grpIsol.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(325, 153)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "strato nr"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'updNr
        '
        Me.updNr.Location = New System.Drawing.Point(376, 151)
        Me.updNr.Name = "updNr"
        Me.updNr.Size = New System.Drawing.Size(40, 20)
        Me.updNr.TabIndex = 21
        Me.updNr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnElim
        '
        Me.btnElim.Enabled = False
        Me.btnElim.Location = New System.Drawing.Point(336, 177)
        Me.btnElim.Name = "btnElim"
        Me.btnElim.Size = New System.Drawing.Size(80, 40)
        Me.btnElim.TabIndex = 20
        Me.btnElim.Text = "Elimina strato"
        Me.btnElim.UseVisualStyleBackColor = True
        '
        'btnAgg
        '
        Me.btnAgg.Location = New System.Drawing.Point(336, 105)
        Me.btnAgg.Name = "btnAgg"
        Me.btnAgg.Size = New System.Drawing.Size(80, 40)
        Me.btnAgg.TabIndex = 19
        Me.btnAgg.Text = "Aggiungi strato"
        Me.btnAgg.UseVisualStyleBackColor = True
        '
        'grdIsol
        '
        Me.grdIsol.AllowUserToAddRows = False
        Me.grdIsol.AllowUserToDeleteRows = False
        Me.grdIsol.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdIsol.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdIsol.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdIsol.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdIsol.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdIsol.Location = New System.Drawing.Point(21, 86)
        Me.grdIsol.Name = "grdIsol"
        Me.grdIsol.ReadOnly = True
        Me.grdIsol.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdIsol.Size = New System.Drawing.Size(259, 132)
        Me.grdIsol.TabIndex = 18
        '
        'Column1
        '
        Me.Column1.HeaderText = "Condutt. [W/mK]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Spessore [mm]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(134, 13)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Strati dall'interno all'esterno"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(388, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "mm"
        '
        'txtSpess
        '
        Me.txtSpess.Location = New System.Drawing.Point(336, 59)
        Me.txtSpess.Name = "txtSpess"
        Me.txtSpess.Size = New System.Drawing.Size(50, 20)
        Me.txtSpess.TabIndex = 15
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(279, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Spessore"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(388, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "W/m K"
        '
        'txtLambda
        '
        Me.txtLambda.Location = New System.Drawing.Point(336, 26)
        Me.txtLambda.Name = "txtLambda"
        Me.txtLambda.Size = New System.Drawing.Size(50, 20)
        Me.txtLambda.TabIndex = 12
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(267, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Conduttività"
        '
        'cboIsol
        '
        Me.cboIsol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIsol.FormattingEnabled = True
        Me.cboIsol.Items.AddRange(New Object() {"Materiali espansi organici a cella chiusa", "Lana di vetro, massa volumica 50 kg/m³", "Lana di vetro, massa volumica 100 kg/m³", "Lana di roccia", "Poliuretano espanso (preformati)"})
        Me.cboIsol.Location = New System.Drawing.Point(21, 23)
        Me.cboIsol.Name = "cboIsol"
        Me.cboIsol.Size = New System.Drawing.Size(226, 21)
        Me.cboIsol.TabIndex = 8
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(928, 521)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpTrasm
        '
        Me.grpTrasm.Controls.Add(Me.Label5)
        Me.grpTrasm.Controls.Add(Me.cboBisol)
        Me.grpTrasm.Controls.Add(Me.Label2)
        Me.grpTrasm.Controls.Add(Me.txtD)
        Me.grpTrasm.Controls.Add(Me.Label1)
        Me.grpTrasm.Controls.Add(Me.grpIsol)
        Me.grpTrasm.Controls.Add(Me.grpIsol412)
        Me.grpTrasm.Controls.Add(Me.pnlIncass)
        Me.grpTrasm.Location = New System.Drawing.Point(8, 301)
        Me.grpTrasm.Name = "grpTrasm"
        Me.grpTrasm.Size = New System.Drawing.Size(828, 301)
        Me.grpTrasm.TabIndex = 23
        Me.grpTrasm.TabStop = False
        Me.grpTrasm.Text = "Calcolo trasmittanza lineica"
        Me.grpTrasm.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(299, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Tipo di isolamento"
        '
        'cboBisol
        '
        Me.cboBisol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBisol.FormattingEnabled = True
        Me.cboBisol.Items.AddRange(New Object() {"Tubazione non isolata", "Tubazione isolata secondo Allegato B del D.P.R. 412/93", "Tubazione isolata - calcolo completo"})
        Me.cboBisol.Location = New System.Drawing.Point(397, 29)
        Me.cboBisol.Name = "cboBisol"
        Me.cboBisol.Size = New System.Drawing.Size(298, 21)
        Me.cboBisol.TabIndex = 19
        '
        'grpIsol412
        '
        Me.grpIsol412.Controls.Add(Me.lblSpessIso)
        Me.grpIsol412.Controls.Add(Me.Label6)
        Me.grpIsol412.Controls.Add(Me.Label10)
        Me.grpIsol412.Controls.Add(Me.Label22)
        Me.grpIsol412.Controls.Add(Me.txtLambdaIso)
        Me.grpIsol412.Controls.Add(Me.Label23)
        Me.grpIsol412.Location = New System.Drawing.Point(376, 59)
        Me.grpIsol412.Name = "grpIsol412"
        Me.grpIsol412.Size = New System.Drawing.Size(330, 106)
        Me.grpIsol412.TabIndex = 21
        Me.grpIsol412.TabStop = False
        Me.grpIsol412.Text = "Isolamento delle tubazioni"
        Me.grpIsol412.Visible = False
        '
        'lblSpessIso
        '
        Me.lblSpessIso.BackColor = System.Drawing.SystemColors.Control
        Me.lblSpessIso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpessIso.Location = New System.Drawing.Point(193, 62)
        Me.lblSpessIso.Name = "lblSpessIso"
        Me.lblSpessIso.Size = New System.Drawing.Size(50, 20)
        Me.lblSpessIso.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(245, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "mm"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(44, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(143, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Spessore minimo dell'isolante"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(245, 32)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 13)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "W/m K"
        '
        'txtLambdaIso
        '
        Me.txtLambdaIso.Location = New System.Drawing.Point(193, 29)
        Me.txtLambdaIso.Name = "txtLambdaIso"
        Me.txtLambdaIso.Size = New System.Drawing.Size(50, 20)
        Me.txtLambdaIso.TabIndex = 18
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(67, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 13)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Conduttività dell'isolante"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Controls.Add(Me.txtUnIso)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.Label57)
        Me.GroupBox6.Controls.Add(Me.lblLeq)
        Me.GroupBox6.Controls.Add(Me.Label56)
        Me.GroupBox6.Controls.Add(Me.updBocch)
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.updPompe)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.updValv)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.chkStaff)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(384, 131)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(356, 167)
        Me.GroupBox6.TabIndex = 32
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Ponti termici e discontinuità"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(283, 137)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(41, 13)
        Me.Label58.TabIndex = 18
        Me.Label58.Text = "W/m K"
        '
        'txtUnIso
        '
        Me.txtUnIso.Location = New System.Drawing.Point(227, 134)
        Me.txtUnIso.Name = "txtUnIso"
        Me.txtUnIso.Size = New System.Drawing.Size(50, 20)
        Me.txtUnIso.TabIndex = 17
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(158, 118)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(180, 26)
        Me.Label59.TabIndex = 16
        Me.Label59.Text = "Trasmittanza lineica della tubazione non isolata"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(137, 137)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(15, 13)
        Me.Label57.TabIndex = 15
        Me.Label57.Text = "m"
        '
        'lblLeq
        '
        Me.lblLeq.BackColor = System.Drawing.SystemColors.Control
        Me.lblLeq.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLeq.Location = New System.Drawing.Point(81, 136)
        Me.lblLeq.Name = "lblLeq"
        Me.lblLeq.Size = New System.Drawing.Size(50, 20)
        Me.lblLeq.TabIndex = 14
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(19, 118)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(117, 13)
        Me.Label56.TabIndex = 13
        Me.Label56.Text = "Lunghezza equivalente"
        '
        'updBocch
        '
        Me.updBocch.Location = New System.Drawing.Point(261, 78)
        Me.updBocch.Name = "updBocch"
        Me.updBocch.Size = New System.Drawing.Size(39, 20)
        Me.updBocch.TabIndex = 12
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(173, 71)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(87, 27)
        Me.Label54.TabIndex = 11
        Me.Label54.Text = "Numero flange, bocchettoni"
        '
        'updPompe
        '
        Me.updPompe.Location = New System.Drawing.Point(122, 78)
        Me.updPompe.Name = "updPompe"
        Me.updPompe.Size = New System.Drawing.Size(39, 20)
        Me.updPompe.TabIndex = 10
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(40, 71)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(87, 27)
        Me.Label53.TabIndex = 9
        Me.Label53.Text = "Numero pompe di circolazione"
        '
        'updValv
        '
        Me.updValv.Location = New System.Drawing.Point(261, 35)
        Me.updValv.Name = "updValv"
        Me.updValv.Size = New System.Drawing.Size(39, 20)
        Me.updValv.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(173, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 27)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Numero valvole miscelatrici"
        '
        'chkStaff
        '
        Me.chkStaff.Location = New System.Drawing.Point(22, 22)
        Me.chkStaff.Name = "chkStaff"
        Me.chkStaff.Size = New System.Drawing.Size(140, 44)
        Me.chkStaff.TabIndex = 0
        Me.chkStaff.Text = "Staffaggi in linea non isolati (con interruzione dell'isolamento, scoperti)"
        Me.chkStaff.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(211, 175)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(15, 13)
        Me.Label51.TabIndex = 30
        Me.Label51.Text = "m"
        '
        'txtL
        '
        Me.txtL.Location = New System.Drawing.Point(155, 172)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(50, 20)
        Me.txtL.TabIndex = 29
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(90, 175)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(59, 13)
        Me.Label52.TabIndex = 28
        Me.Label52.Text = "Lunghezza"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(211, 140)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "W/m K"
        '
        'txtPsi
        '
        Me.txtPsi.Location = New System.Drawing.Point(155, 137)
        Me.txtPsi.Name = "txtPsi"
        Me.txtPsi.Size = New System.Drawing.Size(50, 20)
        Me.txtPsi.TabIndex = 26
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(49, 140)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(100, 13)
        Me.Label50.TabIndex = 25
        Me.Label50.Text = "Trasmittanza lineica"
        '
        'cboUbic
        '
        Me.cboUbic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUbic.FormattingEnabled = True
        Me.cboUbic.Items.AddRange(New Object() {"Corrente all'esterno", "In centrale termica", "Corrente in ambiente climatizzato", "Incassata in struttura isolata delimitante l'involucro, all'interno dello strato di isolamento principale", "Incassata in struttura isolata delimitante l'involucro, all'esterno dello strato di isolamento principale", "Incassata in struttura non isolata delimitante l'involucro", "Incassata in struttura interna all'involucro", "Interrata (a profondità minore di 1 m)", "Corrente in ambiente non climatizzato", "Incassata in struttura delimitante ambiente non riscaldato"})
        Me.cboUbic.Location = New System.Drawing.Point(154, 63)
        Me.cboUbic.Name = "cboUbic"
        Me.cboUbic.Size = New System.Drawing.Size(586, 21)
        Me.cboUbic.TabIndex = 24
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(842, 521)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 33
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'pnlDint
        '
        Me.pnlDint.Controls.Add(Me.Label11)
        Me.pnlDint.Controls.Add(Me.txtDint)
        Me.pnlDint.Controls.Add(Me.Label12)
        Me.pnlDint.Location = New System.Drawing.Point(41, 203)
        Me.pnlDint.Name = "pnlDint"
        Me.pnlDint.Size = New System.Drawing.Size(247, 34)
        Me.pnlDint.TabIndex = 34
        Me.pnlDint.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(170, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "m"
        '
        'txtDint
        '
        Me.txtDint.Location = New System.Drawing.Point(114, 6)
        Me.txtDint.Name = "txtDint"
        Me.txtDint.Size = New System.Drawing.Size(50, 20)
        Me.txtDint.TabIndex = 32
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 13)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Diametro interno"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Posizione della tubazione"
        '
        'chkBcalcPsi
        '
        Me.chkBcalcPsi.AutoSize = True
        Me.chkBcalcPsi.Location = New System.Drawing.Point(292, 132)
        Me.chkBcalcPsi.Name = "chkBcalcPsi"
        Me.chkBcalcPsi.Size = New System.Drawing.Size(86, 30)
        Me.chkBcalcPsi.TabIndex = 36
        Me.chkBcalcPsi.Text = "Trasmittanza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "calcolata"
        Me.chkBcalcPsi.UseVisualStyleBackColor = True
        '
        'grdThetaA
        '
        Me.grdThetaA.AllowUserToAddRows = False
        Me.grdThetaA.AllowUserToDeleteRows = False
        Me.grdThetaA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThetaA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3})
        Me.grdThetaA.Location = New System.Drawing.Point(842, 90)
        Me.grdThetaA.Name = "grdThetaA"
        Me.grdThetaA.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaA.Size = New System.Drawing.Size(184, 423)
        Me.grdThetaA.TabIndex = 37
        '
        'Column3
        '
        Me.Column3.HeaderText = "Temperatura ambiente [°C]"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 80
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(749, 66)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(117, 13)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "Fattore di recuperabilità"
        '
        'cboZoneU
        '
        Me.cboZoneU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoneU.FormattingEnabled = True
        Me.cboZoneU.Location = New System.Drawing.Point(154, 90)
        Me.cboZoneU.Name = "cboZoneU"
        Me.cboZoneU.Size = New System.Drawing.Size(585, 21)
        Me.cboZoneU.TabIndex = 40
        Me.cboZoneU.Visible = False
        '
        'txtKrh
        '
        Me.txtKrh.Location = New System.Drawing.Point(872, 63)
        Me.txtKrh.Name = "txtKrh"
        Me.txtKrh.Size = New System.Drawing.Size(50, 20)
        Me.txtKrh.TabIndex = 41
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(84, 26)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 13)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Descrizione"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(154, 26)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(586, 20)
        Me.txtDescr.TabIndex = 43
        '
        'frmUtubiAcqua
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1032, 618)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtKrh)
        Me.Controls.Add(Me.grpU)
        Me.Controls.Add(Me.cboZoneU)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.grdThetaA)
        Me.Controls.Add(Me.chkBcalcPsi)
        Me.Controls.Add(Me.cboUbic)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.pnlDint)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.txtL)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtPsi)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.grpTrasm)
        Me.Name = "frmUtubiAcqua"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tubazioni"
        Me.pnlE.ResumeLayout(False)
        Me.pnlE.PerformLayout()
        Me.pnlIncass.ResumeLayout(False)
        Me.pnlIncass.PerformLayout()
        Me.grpLambdaG.ResumeLayout(False)
        Me.grpLambdaG.PerformLayout()
        Me.grpU.ResumeLayout(False)
        Me.grpU.PerformLayout()
        Me.grpIsol.ResumeLayout(False)
        Me.grpIsol.PerformLayout()
        CType(Me.updNr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdIsol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTrasm.ResumeLayout(False)
        Me.grpTrasm.PerformLayout()
        Me.grpIsol412.ResumeLayout(False)
        Me.grpIsol412.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.updBocch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updPompe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updValv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDint.ResumeLayout(False)
        Me.pnlDint.PerformLayout()
        CType(Me.grdThetaA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtD As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkCoppia As System.Windows.Forms.CheckBox
    Friend WithEvents pnlE As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtE As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlIncass As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLambdaG As System.Windows.Forms.TextBox
    Friend WithEvents lblLambdaG As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtZ As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grpIsol As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtLambda As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboIsol As System.Windows.Forms.ComboBox
    Friend WithEvents grdIsol As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSpess As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents updNr As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnElim As System.Windows.Forms.Button
    Friend WithEvents btnAgg As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpTrasm As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtUnIso As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents lblLeq As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents updBocch As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents updPompe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents updValv As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkStaff As System.Windows.Forms.CheckBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPsi As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cboUbic As System.Windows.Forms.ComboBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents pnlDint As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDint As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents grpLambdaG As System.Windows.Forms.GroupBox
    Friend WithEvents rbtTerrRoc As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTerrSab As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTerrArg As System.Windows.Forms.RadioButton
    Friend WithEvents chkBcalcPsi As System.Windows.Forms.CheckBox
    Friend WithEvents cboBisol As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grpIsol412 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpessIso As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtLambdaIso As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents grpU As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtUi As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtUe As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents grdThetaA As System.Windows.Forms.DataGridView
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboZoneU As System.Windows.Forms.ComboBox
    Friend WithEvents txtKrh As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
End Class
