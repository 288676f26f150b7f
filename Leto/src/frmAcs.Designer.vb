<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAcs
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAcs))
        Me.btnDupl = New System.Windows.Forms.Button()
        Me.btnElim = New System.Windows.Forms.Button()
        Me.btnMod = New System.Windows.Forms.Button()
        Me.grdImpAcs = New System.Windows.Forms.DataGridView()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAgg = New System.Windows.Forms.Button()
        Me.grdZoneAcs = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnZone = New System.Windows.Forms.Button()
        Me.pnlBassente = New System.Windows.Forms.Panel()
        CType(Me.grdImpAcs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdZoneAcs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBassente.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDupl
        '
        Me.btnDupl.Enabled = False
        Me.btnDupl.Location = New System.Drawing.Point(180, 12)
        Me.btnDupl.Name = "btnDupl"
        Me.btnDupl.Size = New System.Drawing.Size(80, 40)
        Me.btnDupl.TabIndex = 32
        Me.btnDupl.Text = "Duplica"
        Me.btnDupl.UseVisualStyleBackColor = True
        '
        'btnElim
        '
        Me.btnElim.Enabled = False
        Me.btnElim.Location = New System.Drawing.Point(266, 12)
        Me.btnElim.Name = "btnElim"
        Me.btnElim.Size = New System.Drawing.Size(80, 40)
        Me.btnElim.TabIndex = 31
        Me.btnElim.Text = "Elimina"
        Me.btnElim.UseVisualStyleBackColor = True
        '
        'btnMod
        '
        Me.btnMod.Enabled = False
        Me.btnMod.Location = New System.Drawing.Point(94, 12)
        Me.btnMod.Name = "btnMod"
        Me.btnMod.Size = New System.Drawing.Size(80, 40)
        Me.btnMod.TabIndex = 30
        Me.btnMod.Text = "Modifica"
        Me.btnMod.UseVisualStyleBackColor = True
        '
        'grdImpAcs
        '
        Me.grdImpAcs.AllowUserToAddRows = False
        Me.grdImpAcs.AllowUserToDeleteRows = False
        Me.grdImpAcs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdImpAcs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdImpAcs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column19, Me.Column23, Me.Column24, Me.Column22, Me.Column25, Me.Column28})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdImpAcs.DefaultCellStyle = DataGridViewCellStyle6
        Me.grdImpAcs.Location = New System.Drawing.Point(8, 88)
        Me.grdImpAcs.Name = "grdImpAcs"
        Me.grdImpAcs.ReadOnly = True
        Me.grdImpAcs.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdImpAcs.Size = New System.Drawing.Size(717, 219)
        Me.grdImpAcs.TabIndex = 29
        '
        'Column19
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column19.HeaderText = "Descrizione"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Width = 250
        '
        'Column23
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column23.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column23.HeaderText = "Qh,w [kWh]"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 60
        '
        'Column24
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column24.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column24.HeaderText = "Qgn,in,w [kWh]"
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        Me.Column24.Width = 60
        '
        'Column22
        '
        Me.Column22.HeaderText = "Rendimento"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Width = 60
        '
        'Column25
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column25.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column25.HeaderText = "Qp,nren,w [kWh]"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.Width = 60
        '
        'Column28
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column28.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column28.HeaderText = "Qp,ren,w [kWh]"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column28.Width = 60
        '
        'btnAgg
        '
        Me.btnAgg.Location = New System.Drawing.Point(8, 12)
        Me.btnAgg.Name = "btnAgg"
        Me.btnAgg.Size = New System.Drawing.Size(80, 40)
        Me.btnAgg.TabIndex = 33
        Me.btnAgg.Text = "Aggiungi"
        Me.btnAgg.UseVisualStyleBackColor = True
        '
        'grdZoneAcs
        '
        Me.grdZoneAcs.AllowUserToAddRows = False
        Me.grdZoneAcs.AllowUserToDeleteRows = False
        Me.grdZoneAcs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdZoneAcs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdZoneAcs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdZoneAcs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column2})
        Me.grdZoneAcs.Location = New System.Drawing.Point(8, 313)
        Me.grdZoneAcs.Name = "grdZoneAcs"
        Me.grdZoneAcs.ReadOnly = True
        Me.grdZoneAcs.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdZoneAcs.Size = New System.Drawing.Size(491, 583)
        Me.grdZoneAcs.TabIndex = 34
        '
        'Column1
        '
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "Zona"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 250
        '
        'Column3
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column3.HeaderText = "Qh,w [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "Impianto ACS"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 60
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(242, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Impianti per la produzione di acqua calda sanitaria"
        '
        'btnZone
        '
        Me.btnZone.Enabled = False
        Me.btnZone.Location = New System.Drawing.Point(352, 12)
        Me.btnZone.Name = "btnZone"
        Me.btnZone.Size = New System.Drawing.Size(80, 40)
        Me.btnZone.TabIndex = 36
        Me.btnZone.Text = "Associa zone"
        Me.btnZone.UseVisualStyleBackColor = True
        Me.btnZone.Visible = False
        '
        'pnlBassente
        '
        Me.pnlBassente.Controls.Add(Me.btnZone)
        Me.pnlBassente.Controls.Add(Me.grdZoneAcs)
        Me.pnlBassente.Controls.Add(Me.Label1)
        Me.pnlBassente.Controls.Add(Me.btnAgg)
        Me.pnlBassente.Controls.Add(Me.btnDupl)
        Me.pnlBassente.Controls.Add(Me.btnElim)
        Me.pnlBassente.Controls.Add(Me.btnMod)
        Me.pnlBassente.Controls.Add(Me.grdImpAcs)
        Me.pnlBassente.Location = New System.Drawing.Point(5, 15)
        Me.pnlBassente.Name = "pnlBassente"
        Me.pnlBassente.Size = New System.Drawing.Size(764, 899)
        Me.pnlBassente.TabIndex = 38
        '
        'FrmAcs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(954, 948)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBassente)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAcs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Produzione acqua calda sanitaria"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdImpAcs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdZoneAcs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBassente.ResumeLayout(False)
        Me.pnlBassente.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnDupl As Button
    Friend WithEvents btnElim As Button
    Friend WithEvents btnMod As Button
    Friend WithEvents grdImpAcs As DataGridView
    Friend WithEvents btnAgg As Button
    Friend WithEvents grdZoneAcs As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column19 As DataGridViewTextBoxColumn
    Friend WithEvents Column23 As DataGridViewTextBoxColumn
    Friend WithEvents Column24 As DataGridViewTextBoxColumn
    Friend WithEvents Column22 As DataGridViewTextBoxColumn
    Friend WithEvents Column25 As DataGridViewTextBoxColumn
    Friend WithEvents Column28 As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents btnZone As Button
    Friend WithEvents pnlBassente As Panel
End Class
