<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpRaffr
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpRaffr))
        Me.btnDupl = New System.Windows.Forms.Button()
        Me.btnElim = New System.Windows.Forms.Button()
        Me.btnMod = New System.Windows.Forms.Button()
        Me.grdImpRaffr = New System.Windows.Forms.DataGridView()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAgg = New System.Windows.Forms.Button()
        Me.grdZoneRaffr = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnZone = New System.Windows.Forms.Button()
        CType(Me.grdImpRaffr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdZoneRaffr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDupl
        '
        Me.btnDupl.Enabled = False
        Me.btnDupl.Location = New System.Drawing.Point(184, 27)
        Me.btnDupl.Name = "btnDupl"
        Me.btnDupl.Size = New System.Drawing.Size(80, 40)
        Me.btnDupl.TabIndex = 32
        Me.btnDupl.Text = "Duplica"
        Me.btnDupl.UseVisualStyleBackColor = True
        '
        'btnElim
        '
        Me.btnElim.Enabled = False
        Me.btnElim.Location = New System.Drawing.Point(270, 27)
        Me.btnElim.Name = "btnElim"
        Me.btnElim.Size = New System.Drawing.Size(80, 40)
        Me.btnElim.TabIndex = 31
        Me.btnElim.Text = "Elimina"
        Me.btnElim.UseVisualStyleBackColor = True
        '
        'btnMod
        '
        Me.btnMod.Enabled = False
        Me.btnMod.Location = New System.Drawing.Point(98, 27)
        Me.btnMod.Name = "btnMod"
        Me.btnMod.Size = New System.Drawing.Size(80, 40)
        Me.btnMod.TabIndex = 30
        Me.btnMod.Text = "Modifica"
        Me.btnMod.UseVisualStyleBackColor = True
        '
        'grdImpRaffr
        '
        Me.grdImpRaffr.AllowUserToAddRows = False
        Me.grdImpRaffr.AllowUserToDeleteRows = False
        Me.grdImpRaffr.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdImpRaffr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdImpRaffr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdImpRaffr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column19, Me.Column23, Me.Column24, Me.Column22, Me.Column25, Me.Column28})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdImpRaffr.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdImpRaffr.Location = New System.Drawing.Point(12, 103)
        Me.grdImpRaffr.Name = "grdImpRaffr"
        Me.grdImpRaffr.ReadOnly = True
        Me.grdImpRaffr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdImpRaffr.Size = New System.Drawing.Size(717, 219)
        Me.grdImpRaffr.TabIndex = 29
        '
        'Column19
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column19.HeaderText = "Descrizione"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Width = 250
        '
        'Column23
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column23.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column23.HeaderText = "QC,nd [kWh]"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 60
        '
        'Column24
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column24.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column24.HeaderText = "Qgn,in,c [kWh]"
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column25.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column25.HeaderText = "Qp,nren,c [kWh]"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.Width = 60
        '
        'Column28
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column28.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column28.HeaderText = "Qp,ren,c [kWh]"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column28.Width = 60
        '
        'btnAgg
        '
        Me.btnAgg.Location = New System.Drawing.Point(12, 27)
        Me.btnAgg.Name = "btnAgg"
        Me.btnAgg.Size = New System.Drawing.Size(80, 40)
        Me.btnAgg.TabIndex = 33
        Me.btnAgg.Text = "Aggiungi"
        Me.btnAgg.UseVisualStyleBackColor = True
        '
        'grdZoneRaffr
        '
        Me.grdZoneRaffr.AllowUserToAddRows = False
        Me.grdZoneRaffr.AllowUserToDeleteRows = False
        Me.grdZoneRaffr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdZoneRaffr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdZoneRaffr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdZoneRaffr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column2})
        Me.grdZoneRaffr.Location = New System.Drawing.Point(13, 338)
        Me.grdZoneRaffr.Name = "grdZoneRaffr"
        Me.grdZoneRaffr.ReadOnly = True
        Me.grdZoneRaffr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdZoneRaffr.Size = New System.Drawing.Size(491, 380)
        Me.grdZoneRaffr.TabIndex = 34
        '
        'Column1
        '
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column1.HeaderText = "Zona"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 250
        '
        'Column3
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column3.HeaderText = "QC,nd [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column2.HeaderText = "Impianto raffrescamento"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 60
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Impianti per la climatizzazione estiva"
        '
        'btnZone
        '
        Me.btnZone.Enabled = False
        Me.btnZone.Location = New System.Drawing.Point(356, 27)
        Me.btnZone.Name = "btnZone"
        Me.btnZone.Size = New System.Drawing.Size(80, 40)
        Me.btnZone.TabIndex = 36
        Me.btnZone.Text = "Associa zone"
        Me.btnZone.UseVisualStyleBackColor = True
        Me.btnZone.Visible = False
        '
        'frmImpRaffr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(954, 739)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnZone)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdZoneRaffr)
        Me.Controls.Add(Me.btnAgg)
        Me.Controls.Add(Me.btnDupl)
        Me.Controls.Add(Me.btnElim)
        Me.Controls.Add(Me.btnMod)
        Me.Controls.Add(Me.grdImpRaffr)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImpRaffr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Climatizzazione estiva"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdImpRaffr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdZoneRaffr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDupl As System.Windows.Forms.Button
    Friend WithEvents btnElim As System.Windows.Forms.Button
    Friend WithEvents btnMod As System.Windows.Forms.Button
    Friend WithEvents grdImpRaffr As System.Windows.Forms.DataGridView
    Friend WithEvents btnAgg As System.Windows.Forms.Button
    Friend WithEvents grdZoneRaffr As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnZone As System.Windows.Forms.Button
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
