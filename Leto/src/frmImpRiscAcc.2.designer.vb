<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpRiscAcc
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpRiscAcc))
        Me.btnDuplSerb = New System.Windows.Forms.Button()
        Me.btnAggSerb = New System.Windows.Forms.Button()
        Me.grdQs = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnElimSerb = New System.Windows.Forms.Button()
        Me.btnModSerb = New System.Windows.Forms.Button()
        Me.grdSerb = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.errGen = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.grdQs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSerb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errGen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDuplSerb
        '
        Me.btnDuplSerb.Enabled = False
        Me.btnDuplSerb.Location = New System.Drawing.Point(195, 22)
        Me.btnDuplSerb.Name = "btnDuplSerb"
        Me.btnDuplSerb.Size = New System.Drawing.Size(80, 40)
        Me.btnDuplSerb.TabIndex = 10
        Me.btnDuplSerb.Text = "Duplica"
        Me.btnDuplSerb.UseVisualStyleBackColor = True
        '
        'btnAggSerb
        '
        Me.btnAggSerb.Location = New System.Drawing.Point(23, 22)
        Me.btnAggSerb.Name = "btnAggSerb"
        Me.btnAggSerb.Size = New System.Drawing.Size(80, 40)
        Me.btnAggSerb.TabIndex = 0
        Me.btnAggSerb.Text = "Aggiungi"
        Me.btnAggSerb.UseVisualStyleBackColor = True
        '
        'grdQs
        '
        Me.grdQs.AllowUserToAddRows = False
        Me.grdQs.AllowUserToDeleteRows = False
        Me.grdQs.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdQs.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.grdQs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQs.DefaultCellStyle = DataGridViewCellStyle30
        Me.grdQs.Location = New System.Drawing.Point(23, 298)
        Me.grdQs.Name = "grdQs"
        Me.grdQs.ReadOnly = True
        Me.grdQs.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQs.Size = New System.Drawing.Size(400, 338)
        Me.grdQs.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Qd,in [kWh]"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Ql,s [kWh]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Qgn,out [kWh]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'btnElimSerb
        '
        Me.btnElimSerb.Enabled = False
        Me.btnElimSerb.Location = New System.Drawing.Point(281, 22)
        Me.btnElimSerb.Name = "btnElimSerb"
        Me.btnElimSerb.Size = New System.Drawing.Size(80, 40)
        Me.btnElimSerb.TabIndex = 9
        Me.btnElimSerb.Text = "Elimina"
        Me.btnElimSerb.UseVisualStyleBackColor = True
        '
        'btnModSerb
        '
        Me.btnModSerb.Enabled = False
        Me.btnModSerb.Location = New System.Drawing.Point(109, 22)
        Me.btnModSerb.Name = "btnModSerb"
        Me.btnModSerb.Size = New System.Drawing.Size(80, 40)
        Me.btnModSerb.TabIndex = 8
        Me.btnModSerb.Text = "Modifica"
        Me.btnModSerb.UseVisualStyleBackColor = True
        '
        'grdSerb
        '
        Me.grdSerb.AllowUserToAddRows = False
        Me.grdSerb.AllowUserToDeleteRows = False
        Me.grdSerb.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSerb.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.grdSerb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSerb.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn7})
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSerb.DefaultCellStyle = DataGridViewCellStyle34
        Me.grdSerb.Location = New System.Drawing.Point(23, 82)
        Me.grdSerb.Name = "grdSerb"
        Me.grdSerb.ReadOnly = True
        Me.grdSerb.Size = New System.Drawing.Size(506, 200)
        Me.grdSerb.TabIndex = 6
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn5.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 250
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Ql,s [kWh]"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 60
        '
        'errGen
        '
        Me.errGen.ContainerControl = Me
        Me.errGen.Icon = CType(resources.GetObject("errGen.Icon"), System.Drawing.Icon)
        '
        'frmImpRiscAcc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1276, 742)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDuplSerb)
        Me.Controls.Add(Me.btnAggSerb)
        Me.Controls.Add(Me.grdSerb)
        Me.Controls.Add(Me.grdQs)
        Me.Controls.Add(Me.btnModSerb)
        Me.Controls.Add(Me.btnElimSerb)
        Me.Name = "frmImpRiscAcc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di riscaldamento - Accumulo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdQs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSerb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errGen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnElimSerb As System.Windows.Forms.Button
    Friend WithEvents btnModSerb As System.Windows.Forms.Button
    Friend WithEvents btnDuplSerb As Button
End Class
