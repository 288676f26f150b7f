<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UcClima
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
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
        grdIrr = New System.Windows.Forms.DataGridView()
        Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(grdIrr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdIrr
        '
        Me.grdIrr.AllowUserToAddRows = False
        Me.grdIrr.AllowUserToDeleteRows = False
        Me.grdIrr.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdIrr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.grdIrr.ColumnHeadersHeight = 35
        Me.grdIrr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdIrr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column14, Me.Column9, Me.Column10, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column20, Me.Column21, Me.Column22, Me.Column23, Me.Column1, Me.Column2})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdIrr.DefaultCellStyle = DataGridViewCellStyle21
        Me.grdIrr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdIrr.Location = New System.Drawing.Point(0, 0)
        Me.grdIrr.Name = "grdIrr"
        Me.grdIrr.ReadOnly = True
        Me.grdIrr.RowHeadersWidth = 100
        Me.grdIrr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.grdIrr.RowsDefaultCellStyle = DataGridViewCellStyle22
        Me.grdIrr.Size = New System.Drawing.Size(1063, 481)
        Me.grdIrr.TabIndex = 55
        '
        'Column14
        '
        DataGridViewCellStyle23.Format = "F1"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column14.HeaderText = "θe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.ToolTipText = "Temperatura dell'aria esterna"
        Me.Column14.Width = 70
        '
        'Column9
        '
        DataGridViewCellStyle24.Format = "F0"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle24
        Me.Column9.HeaderText = "Pe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Pa]"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.ToolTipText = "Pressione di vapore dell'aria esterna"
        Me.Column9.Width = 70
        '
        'Column10
        '
        DataGridViewCellStyle25.Format = "F1"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle25
        Me.Column10.HeaderText = "URe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[%]"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.ToolTipText = "Umidità relativa dell'aria esterna"
        Me.Column10.Width = 70
        '
        'Column15
        '
        DataGridViewCellStyle26.Format = "F1"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle26
        Me.Column15.HeaderText = "H_h" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.ToolTipText = "Irradiazione orizzontale"
        Me.Column15.Visible = False
        Me.Column15.Width = 70
        '
        'Column16
        '
        DataGridViewCellStyle27.Format = "F1"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle27
        Me.Column16.HeaderText = "H_S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.ToolTipText = "Irradiazione sud"
        Me.Column16.Visible = False
        Me.Column16.Width = 70
        '
        'Column17
        '
        DataGridViewCellStyle28.Format = "F1"
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle28
        Me.Column17.HeaderText = "H_SE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column17.ToolTipText = "Irradiazione sud-est"
        Me.Column17.Visible = False
        Me.Column17.Width = 70
        '
        'Column18
        '
        DataGridViewCellStyle29.Format = "F1"
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle29
        Me.Column18.HeaderText = "H_E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column18.ToolTipText = "Irradiazione est"
        Me.Column18.Visible = False
        Me.Column18.Width = 70
        '
        'Column19
        '
        DataGridViewCellStyle30.Format = "F1"
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle30
        Me.Column19.HeaderText = "H_NE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column19.ToolTipText = "Irradiazione nord-est"
        Me.Column19.Visible = False
        Me.Column19.Width = 70
        '
        'Column20
        '
        DataGridViewCellStyle31.Format = "F1"
        Me.Column20.DefaultCellStyle = DataGridViewCellStyle31
        Me.Column20.HeaderText = "H_N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column20.ToolTipText = "Irradiazione nord"
        Me.Column20.Visible = False
        Me.Column20.Width = 70
        '
        'Column21
        '
        DataGridViewCellStyle32.Format = "F1"
        Me.Column21.DefaultCellStyle = DataGridViewCellStyle32
        Me.Column21.HeaderText = "H_NO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column21.ToolTipText = "Irradiazione nord-ovest"
        Me.Column21.Visible = False
        Me.Column21.Width = 70
        '
        'Column22
        '
        DataGridViewCellStyle33.Format = "F1"
        Me.Column22.DefaultCellStyle = DataGridViewCellStyle33
        Me.Column22.HeaderText = "H_O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column22.ToolTipText = "Irradiazione ovest"
        Me.Column22.Visible = False
        Me.Column22.Width = 70
        '
        'Column23
        '
        DataGridViewCellStyle34.Format = "F1"
        Me.Column23.DefaultCellStyle = DataGridViewCellStyle34
        Me.Column23.HeaderText = "H_SO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column23.ToolTipText = "Irradiazione sud-ovest"
        Me.Column23.Visible = False
        Me.Column23.Width = 70
        '
        'Column1
        '
        DataGridViewCellStyle35.Format = "F1"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle35
        Me.Column1.HeaderText = "H_d" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[kWh/m²]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "Irradiazione diffusa"
        Me.Column1.Visible = False
        Me.Column1.Width = 70
        '
        'Column2
        '
        DataGridViewCellStyle36.Format = "F1"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle36
        Me.Column2.HeaderText = "θ_sky" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[°C]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.ToolTipText = "Temperatura del cielo"
        Me.Column2.Visible = False
        Me.Column2.Width = 70
        '
        'UcClima
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdIrr)
        Me.Name = "UcClima"
        Me.Size = New System.Drawing.Size(1063, 481)
        CType(grdIrr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
