<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpGenerazione
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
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
  Private components As System.ComponentModel.IContainer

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
    Me.GrdImpianti = New System.Windows.Forms.DataGridView()
    Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.GrdImpGen = New System.Windows.Forms.DataGridView()
    Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.GrdGenProg = New System.Windows.Forms.DataGridView()
    Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column10 = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.ChkSel = New System.Windows.Forms.CheckBox()
    CType(Me.GrdImpianti, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TableLayoutPanel1.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    CType(Me.GrdImpGen, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox1.SuspendLayout()
    CType(Me.GrdGenProg, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox2.SuspendLayout()
    Me.SuspendLayout()
    '
    'GrdImpianti
    '
    Me.GrdImpianti.AllowUserToAddRows = False
    Me.GrdImpianti.AllowUserToDeleteRows = False
    Me.GrdImpianti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GrdImpianti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
    Me.GrdImpianti.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.GrdImpianti.ColumnHeadersHeight = 47
    Me.GrdImpianti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    Me.GrdImpianti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column2, Me.Column8})
    Me.GrdImpianti.Location = New System.Drawing.Point(7, 19)
    Me.GrdImpianti.Name = "GrdImpianti"
    Me.GrdImpianti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
    Me.GrdImpianti.Size = New System.Drawing.Size(579, 353)
    Me.GrdImpianti.TabIndex = 4
    '
    'Column3
    '
    Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.Column3.DefaultCellStyle = DataGridViewCellStyle1
    Me.Column3.HeaderText = "Impianto"
    Me.Column3.MinimumWidth = 100
    Me.Column3.Name = "Column3"
    Me.Column3.ReadOnly = True
    '
    'Column2
    '
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
    Me.Column2.HeaderText = "Fabbisogno [kWh]"
    Me.Column2.Name = "Column2"
    Me.Column2.ReadOnly = True
    Me.Column2.Width = 80
    '
    'Column8
    '
    Me.Column8.HeaderText = ""
    Me.Column8.Name = "Column8"
    Me.Column8.Width = 80
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TableLayoutPanel1.ColumnCount = 2
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.GroupBox3, 0, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 1, 0)
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 2
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(1198, 769)
    Me.TableLayoutPanel1.TabIndex = 5
    '
    'GroupBox3
    '
    Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TableLayoutPanel1.SetColumnSpan(Me.GroupBox3, 2)
    Me.GroupBox3.Controls.Add(Me.GrdImpGen)
    Me.GroupBox3.Location = New System.Drawing.Point(3, 387)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(1192, 379)
    Me.GroupBox3.TabIndex = 7
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Associazione impianti/generatori"
    '
    'GrdImpGen
    '
    Me.GrdImpGen.AllowUserToAddRows = False
    Me.GrdImpGen.AllowUserToDeleteRows = False
    Me.GrdImpGen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GrdImpGen.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
    Me.GrdImpGen.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.GrdImpGen.ColumnHeadersHeight = 47
    Me.GrdImpGen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    Me.GrdImpGen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewButtonColumn1})
    Me.GrdImpGen.Location = New System.Drawing.Point(7, 19)
    Me.GrdImpGen.Name = "GrdImpGen"
    Me.GrdImpGen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
    Me.GrdImpGen.Size = New System.Drawing.Size(1178, 354)
    Me.GrdImpGen.TabIndex = 4
    '
    'DataGridViewTextBoxColumn1
    '
    Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
    Me.DataGridViewTextBoxColumn1.HeaderText = "Impianto"
    Me.DataGridViewTextBoxColumn1.MinimumWidth = 100
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    Me.DataGridViewTextBoxColumn1.ReadOnly = True
    '
    'DataGridViewTextBoxColumn3
    '
    Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
    Me.DataGridViewTextBoxColumn3.HeaderText = "Generatore"
    Me.DataGridViewTextBoxColumn3.MinimumWidth = 100
    Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
    Me.DataGridViewTextBoxColumn3.ReadOnly = True
    '
    'DataGridViewTextBoxColumn4
    '
    DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
    Me.DataGridViewTextBoxColumn4.HeaderText = "Potenza  [kW]"
    Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
    Me.DataGridViewTextBoxColumn4.ReadOnly = True
    Me.DataGridViewTextBoxColumn4.Width = 80
    '
    'DataGridViewButtonColumn1
    '
    Me.DataGridViewButtonColumn1.HeaderText = ""
    Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
    Me.DataGridViewButtonColumn1.Width = 80
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Controls.Add(Me.GrdGenProg)
    Me.GroupBox1.Location = New System.Drawing.Point(602, 3)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(593, 378)
    Me.GroupBox1.TabIndex = 5
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Generatori nel progetto"
    '
    'GrdGenProg
    '
    Me.GrdGenProg.AllowUserToAddRows = False
    Me.GrdGenProg.AllowUserToDeleteRows = False
    Me.GrdGenProg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GrdGenProg.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
    Me.GrdGenProg.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.GrdGenProg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.GrdGenProg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column10})
    Me.GrdGenProg.Location = New System.Drawing.Point(7, 19)
    Me.GrdGenProg.Name = "GrdGenProg"
    Me.GrdGenProg.ReadOnly = True
    Me.GrdGenProg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
    Me.GrdGenProg.Size = New System.Drawing.Size(579, 351)
    Me.GrdGenProg.TabIndex = 5
    '
    'Column13
    '
    DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.Column13.DefaultCellStyle = DataGridViewCellStyle6
    Me.Column13.FillWeight = 60.0!
    Me.Column13.HeaderText = "Tipo"
    Me.Column13.Name = "Column13"
    Me.Column13.ReadOnly = True
    Me.Column13.Width = 120
    '
    'DataGridViewTextBoxColumn5
    '
    Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle7
    Me.DataGridViewTextBoxColumn5.HeaderText = "Descrizione"
    Me.DataGridViewTextBoxColumn5.MinimumWidth = 100
    Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
    Me.DataGridViewTextBoxColumn5.ReadOnly = True
    '
    'DataGridViewTextBoxColumn6
    '
    DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle8
    Me.DataGridViewTextBoxColumn6.HeaderText = "Potenza  [kW]"
    Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
    Me.DataGridViewTextBoxColumn6.ReadOnly = True
    Me.DataGridViewTextBoxColumn6.Width = 80
    '
    'Column10
    '
    Me.Column10.FillWeight = 80.0!
    Me.Column10.HeaderText = "Inserisci negli impianti selezionati"
    Me.Column10.Name = "Column10"
    Me.Column10.ReadOnly = True
    Me.Column10.Width = 80
    '
    'GroupBox2
    '
    Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox2.Controls.Add(Me.ChkSel)
    Me.GroupBox2.Controls.Add(Me.GrdImpianti)
    Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(593, 378)
    Me.GroupBox2.TabIndex = 6
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Impianti nel progetto"
    '
    'ChkSel
    '
    Me.ChkSel.AutoSize = True
    Me.ChkSel.BackColor = System.Drawing.Color.Transparent
    Me.ChkSel.Location = New System.Drawing.Point(534, 38)
    Me.ChkSel.Name = "ChkSel"
    Me.ChkSel.Size = New System.Drawing.Size(15, 14)
    Me.ChkSel.TabIndex = 5
    Me.ChkSel.UseVisualStyleBackColor = False
    '
    'FrmImpGenerazione
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1202, 772)
    Me.ControlBox = False
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.Name = "FrmImpGenerazione"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Generatori"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    CType(Me.GrdImpianti, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    CType(Me.GrdImpGen, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox1.ResumeLayout(False)
    CType(Me.GrdGenProg, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GrdImpianti As DataGridView
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents GrdGenProg As System.Windows.Forms.DataGridView
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents ChkSel As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents GrdImpGen As System.Windows.Forms.DataGridView
  Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column8 As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
  Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column10 As System.Windows.Forms.DataGridViewButtonColumn
End Class
