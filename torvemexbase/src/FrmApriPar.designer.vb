<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmApriPar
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlApri = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbtDBtr = New System.Windows.Forms.RadioButton()
        Me.rbtDBute = New System.Windows.Forms.RadioButton()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboOrient = New System.Windows.Forms.ComboBox()
        Me.picGraf = New System.Windows.Forms.PictureBox()
        Me.ChkSel = New System.Windows.Forms.CheckBox()
        Me.grdMat = New System.Windows.Forms.DataGridView()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdPar = New System.Windows.Forms.DataGridView()
        Me.colDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSpess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMassaSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnElim = New System.Windows.Forms.Button()
        Me.btnApri1 = New System.Windows.Forms.Button()
        Me.btnApriMany = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.pnlApri.SuspendLayout()
        CType(Me.picGraf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.pnlApri)
        Me.Panel1.Controls.Add(Me.picGraf)
        Me.Panel1.Controls.Add(Me.ChkSel)
        Me.Panel1.Controls.Add(Me.grdMat)
        Me.Panel1.Controls.Add(Me.grdPar)
        Me.Panel1.Controls.Add(Me.btnElim)
        Me.Panel1.Controls.Add(Me.btnApri1)
        Me.Panel1.Controls.Add(Me.btnApriMany)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(754, 692)
        Me.Panel1.TabIndex = 0
        '
        'pnlApri
        '
        Me.pnlApri.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlApri.Controls.Add(Me.Label2)
        Me.pnlApri.Controls.Add(Me.rbtDBtr)
        Me.pnlApri.Controls.Add(Me.rbtDBute)
        Me.pnlApri.Controls.Add(Me.txtFiltro)
        Me.pnlApri.Controls.Add(Me.Label1)
        Me.pnlApri.Controls.Add(Me.cboOrient)
        Me.pnlApri.Location = New System.Drawing.Point(9, 9)
        Me.pnlApri.Name = "pnlApri"
        Me.pnlApri.Size = New System.Drawing.Size(553, 92)
        Me.pnlApri.TabIndex = 108
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Tipo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbtDBtr
        '
        Me.rbtDBtr.AutoSize = True
        Me.rbtDBtr.Location = New System.Drawing.Point(9, 10)
        Me.rbtDBtr.Name = "rbtDBtr"
        Me.rbtDBtr.Size = New System.Drawing.Size(95, 17)
        Me.rbtDBtr.TabIndex = 1
        Me.rbtDBtr.Tag = ""
        Me.rbtDBtr.Text = "UNI TR 11552"
        Me.rbtDBtr.UseVisualStyleBackColor = True
        '
        'rbtDBute
        '
        Me.rbtDBute.AutoSize = True
        Me.rbtDBute.Location = New System.Drawing.Point(139, 10)
        Me.rbtDBute.Name = "rbtDBute"
        Me.rbtDBute.Size = New System.Drawing.Size(57, 17)
        Me.rbtDBute.TabIndex = 2
        Me.rbtDBute.Tag = ""
        Me.rbtDBute.Text = "Utente"
        Me.rbtDBute.UseVisualStyleBackColor = True
        '
        'txtFiltro
        '
        Me.txtFiltro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFiltro.Location = New System.Drawing.Point(139, 64)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(328, 20)
        Me.txtFiltro.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(136, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Cerca"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboOrient
        '
        Me.cboOrient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrient.FormattingEnabled = True
        Me.cboOrient.Items.AddRange(New Object() {"Soffitto", "Parete", "Pavimento", "Tutti"})
        Me.cboOrient.Location = New System.Drawing.Point(9, 63)
        Me.cboOrient.Name = "cboOrient"
        Me.cboOrient.Size = New System.Drawing.Size(103, 21)
        Me.cboOrient.TabIndex = 4
        '
        'picGraf
        '
        Me.picGraf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picGraf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraf.Location = New System.Drawing.Point(18, 477)
        Me.picGraf.Name = "picGraf"
        Me.picGraf.Size = New System.Drawing.Size(199, 203)
        Me.picGraf.TabIndex = 104
        Me.picGraf.TabStop = False
        '
        'ChkSel
        '
        Me.ChkSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkSel.AutoSize = True
        Me.ChkSel.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkSel.Location = New System.Drawing.Point(702, 121)
        Me.ChkSel.Name = "ChkSel"
        Me.ChkSel.Size = New System.Drawing.Size(15, 14)
        Me.ChkSel.TabIndex = 8
        Me.ChkSel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkSel.UseVisualStyleBackColor = True
        '
        'grdMat
        '
        Me.grdMat.AllowUserToAddRows = False
        Me.grdMat.AllowUserToDeleteRows = False
        Me.grdMat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMat.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdMat.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdMat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMat.ColumnHeadersHeight = 35
        Me.grdMat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdMat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMat.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdMat.Location = New System.Drawing.Point(223, 477)
        Me.grdMat.Name = "grdMat"
        Me.grdMat.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMat.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdMat.RowHeadersWidth = 50
        Me.grdMat.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdMat.Size = New System.Drawing.Size(513, 203)
        Me.grdMat.TabIndex = 11
        '
        'Column5
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column5.HeaderText = "Tipo"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 50
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "F3"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn2.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.ToolTipText = "Spessore"
        Me.DataGridViewTextBoxColumn2.Width = 65
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F1"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn3.HeaderText = "mₛ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m²]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.ToolTipText = "Massa superficiale"
        Me.DataGridViewTextBoxColumn3.Width = 65
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F3"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn4.HeaderText = "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m²K/W]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Resistenza termica"
        Me.DataGridViewTextBoxColumn4.Width = 65
        '
        'grdPar
        '
        Me.grdPar.AllowUserToAddRows = False
        Me.grdPar.AllowUserToDeleteRows = False
        Me.grdPar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPar.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdPar.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdPar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdPar.ColumnHeadersHeight = 35
        Me.grdPar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdPar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDescr, Me.colSpess, Me.colMassaSup, Me.colU, Me.colChk})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPar.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdPar.Location = New System.Drawing.Point(18, 111)
        Me.grdPar.Name = "grdPar"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPar.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdPar.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdPar.Size = New System.Drawing.Size(718, 360)
        Me.grdPar.TabIndex = 10
        '
        'colDescr
        '
        Me.colDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colDescr.DefaultCellStyle = DataGridViewCellStyle10
        Me.colDescr.HeaderText = "Descrizione"
        Me.colDescr.Name = "colDescr"
        Me.colDescr.ReadOnly = True
        '
        'colSpess
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "F3"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.colSpess.DefaultCellStyle = DataGridViewCellStyle11
        Me.colSpess.HeaderText = "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[m]"
        Me.colSpess.Name = "colSpess"
        Me.colSpess.ReadOnly = True
        Me.colSpess.ToolTipText = "Spessore"
        Me.colSpess.Width = 70
        '
        'colMassaSup
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "F1"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.colMassaSup.DefaultCellStyle = DataGridViewCellStyle12
        Me.colMassaSup.HeaderText = "mₛ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kg/m²]"
        Me.colMassaSup.Name = "colMassaSup"
        Me.colMassaSup.ReadOnly = True
        Me.colMassaSup.ToolTipText = "Massa superficiale"
        Me.colMassaSup.Width = 70
        '
        'colU
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "F3"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.colU.DefaultCellStyle = DataGridViewCellStyle13
        Me.colU.HeaderText = "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[W/m²K]"
        Me.colU.Name = "colU"
        Me.colU.ReadOnly = True
        Me.colU.ToolTipText = "Trasmittanza"
        Me.colU.Width = 70
        '
        'colChk
        '
        Me.colChk.HeaderText = ""
        Me.colChk.Name = "colChk"
        Me.colChk.Width = 50
        '
        'btnElim
        '
        Me.btnElim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnElim.Enabled = False
        Me.btnElim.Location = New System.Drawing.Point(656, 62)
        Me.btnElim.Name = "btnElim"
        Me.btnElim.Size = New System.Drawing.Size(80, 40)
        Me.btnElim.TabIndex = 7
        Me.btnElim.Text = "Elimina"
        Me.btnElim.UseVisualStyleBackColor = True
        '
        'btnApri1
        '
        Me.btnApri1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApri1.Enabled = False
        Me.btnApri1.Location = New System.Drawing.Point(571, 62)
        Me.btnApri1.Name = "btnApri1"
        Me.btnApri1.Size = New System.Drawing.Size(80, 40)
        Me.btnApri1.TabIndex = 105
        Me.btnApri1.Text = "Apri"
        Me.btnApri1.UseVisualStyleBackColor = True
        Me.btnApri1.Visible = False
        '
        'btnApriMany
        '
        Me.btnApriMany.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApriMany.Enabled = False
        Me.btnApriMany.Location = New System.Drawing.Point(571, 62)
        Me.btnApriMany.Name = "btnApriMany"
        Me.btnApriMany.Size = New System.Drawing.Size(80, 40)
        Me.btnApriMany.TabIndex = 107
        Me.btnApriMany.Text = "Apri"
        Me.btnApriMany.UseVisualStyleBackColor = True
        Me.btnApriMany.Visible = False
        '
        'FrmApriPar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(754, 692)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmApriPar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Archivio strutture"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlApri.ResumeLayout(False)
        Me.pnlApri.PerformLayout()
        CType(Me.picGraf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ChkSel As System.Windows.Forms.CheckBox
    Friend WithEvents rbtDBtr As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDBute As System.Windows.Forms.RadioButton
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdMat As System.Windows.Forms.DataGridView
    Friend WithEvents grdPar As System.Windows.Forms.DataGridView
    Friend WithEvents btnElim As System.Windows.Forms.Button
    Friend WithEvents cboOrient As System.Windows.Forms.ComboBox
    Friend WithEvents picGraf As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents btnApriMany As System.Windows.Forms.Button
    Public WithEvents btnApri1 As System.Windows.Forms.Button
    Friend WithEvents pnlApri As System.Windows.Forms.Panel
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents colDescr As DataGridViewTextBoxColumn
    Friend WithEvents colSpess As DataGridViewTextBoxColumn
    Friend WithEvents colMassaSup As DataGridViewTextBoxColumn
    Friend WithEvents colU As DataGridViewTextBoxColumn
    Friend WithEvents colChk As DataGridViewCheckBoxColumn
End Class
