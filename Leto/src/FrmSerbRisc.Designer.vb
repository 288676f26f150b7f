<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSerbRisc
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
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rbtUbicNonRisc = New System.Windows.Forms.RadioButton()
        Me.rbtUbicEst = New System.Windows.Forms.RadioButton()
        Me.rbtUbicRisc = New System.Windows.Forms.RadioButton()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtThetaS = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtLambdaS = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtDs = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtSs = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.grdQls = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpKboll1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.btnAnn = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblKboll = New System.Windows.Forms.Label()
        Me.GroupBox7.SuspendLayout()
        CType(Me.grdQls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpKboll1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rbtUbicNonRisc)
        Me.GroupBox7.Controls.Add(Me.rbtUbicEst)
        Me.GroupBox7.Controls.Add(Me.rbtUbicRisc)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(39, 292)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(214, 126)
        Me.GroupBox7.TabIndex = 53
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Ubicazione dell'accumulo"
        '
        'rbtUbicNonRisc
        '
        Me.rbtUbicNonRisc.AutoSize = True
        Me.rbtUbicNonRisc.Location = New System.Drawing.Point(24, 61)
        Me.rbtUbicNonRisc.Name = "rbtUbicNonRisc"
        Me.rbtUbicNonRisc.Size = New System.Drawing.Size(157, 17)
        Me.rbtUbicNonRisc.TabIndex = 2
        Me.rbtUbicNonRisc.TabStop = True
        Me.rbtUbicNonRisc.Tag = "2"
        Me.rbtUbicNonRisc.Text = "in ambiente non climatizzato"
        Me.rbtUbicNonRisc.UseVisualStyleBackColor = True
        '
        'rbtUbicEst
        '
        Me.rbtUbicEst.AutoSize = True
        Me.rbtUbicEst.Location = New System.Drawing.Point(24, 29)
        Me.rbtUbicEst.Name = "rbtUbicEst"
        Me.rbtUbicEst.Size = New System.Drawing.Size(72, 17)
        Me.rbtUbicEst.TabIndex = 1
        Me.rbtUbicEst.TabStop = True
        Me.rbtUbicEst.Tag = "1"
        Me.rbtUbicEst.Text = "all'esterno"
        Me.rbtUbicEst.UseVisualStyleBackColor = True
        '
        'rbtUbicRisc
        '
        Me.rbtUbicRisc.AutoSize = True
        Me.rbtUbicRisc.Location = New System.Drawing.Point(24, 93)
        Me.rbtUbicRisc.Name = "rbtUbicRisc"
        Me.rbtUbicRisc.Size = New System.Drawing.Size(136, 17)
        Me.rbtUbicRisc.TabIndex = 0
        Me.rbtUbicRisc.TabStop = True
        Me.rbtUbicRisc.Tag = "3"
        Me.rbtUbicRisc.Text = "in ambiente climatizzato"
        Me.rbtUbicRisc.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(195, 257)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(18, 13)
        Me.Label55.TabIndex = 52
        Me.Label55.Text = "°C"
        '
        'txtThetaS
        '
        Me.txtThetaS.Location = New System.Drawing.Point(141, 253)
        Me.txtThetaS.Name = "txtThetaS"
        Me.txtThetaS.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaS.TabIndex = 51
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(13, 250)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(122, 26)
        Me.Label60.TabIndex = 50
        Me.Label60.Text = "Temperatura media" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell'acqua nell'accumulo"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(199, 219)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(30, 13)
        Me.Label61.TabIndex = 49
        Me.Label61.Text = "W/K"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(38, 219)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(99, 13)
        Me.Label62.TabIndex = 47
        Me.Label62.Text = "Dispersione termica"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(158, 95)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(38, 13)
        Me.Label63.TabIndex = 46
        Me.Label63.Text = "W/mK"
        '
        'txtLambdaS
        '
        Me.txtLambdaS.Location = New System.Drawing.Point(102, 92)
        Me.txtLambdaS.Name = "txtLambdaS"
        Me.txtLambdaS.Size = New System.Drawing.Size(50, 20)
        Me.txtLambdaS.TabIndex = 45
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(4, 87)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(92, 27)
        Me.Label64.TabIndex = 44
        Me.Label64.Text = "Conduttività dello strato isolante"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(158, 63)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(15, 13)
        Me.Label65.TabIndex = 43
        Me.Label65.Text = "m"
        '
        'txtDs
        '
        Me.txtDs.Location = New System.Drawing.Point(102, 60)
        Me.txtDs.Name = "txtDs"
        Me.txtDs.Size = New System.Drawing.Size(50, 20)
        Me.txtDs.TabIndex = 42
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(4, 55)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(92, 27)
        Me.Label66.TabIndex = 41
        Me.Label66.Text = "Spessore dello strato  isolante"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(158, 31)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(18, 13)
        Me.Label67.TabIndex = 40
        Me.Label67.Text = "m²"
        '
        'txtSs
        '
        Me.txtSs.Location = New System.Drawing.Point(102, 28)
        Me.txtSs.Name = "txtSs"
        Me.txtSs.Size = New System.Drawing.Size(50, 20)
        Me.txtSs.TabIndex = 39
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(4, 23)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(92, 27)
        Me.Label68.TabIndex = 38
        Me.Label68.Text = "Superficie esterna dell'accumulo"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdQls
        '
        Me.grdQls.AllowUserToAddRows = False
        Me.grdQls.AllowUserToDeleteRows = False
        Me.grdQls.BackgroundColor = System.Drawing.Color.White
        Me.grdQls.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdQls.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQls.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQls.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdQls.Location = New System.Drawing.Point(268, 71)
        Me.grdQls.Name = "grdQls"
        Me.grdQls.ReadOnly = True
        Me.grdQls.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQls.Size = New System.Drawing.Size(253, 415)
        Me.grdQls.TabIndex = 54
        '
        'Column1
        '
        Me.Column1.HeaderText = "Temp. ambiente [°C]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Ql,s [kWh]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.ToolTipText = "Perdite non recuperate"
        Me.DataGridViewTextBoxColumn2.Width = 60
        '
        'grpKboll1
        '
        Me.grpKboll1.Controls.Add(Me.txtDs)
        Me.grpKboll1.Controls.Add(Me.Label63)
        Me.grpKboll1.Controls.Add(Me.txtLambdaS)
        Me.grpKboll1.Controls.Add(Me.Label64)
        Me.grpKboll1.Controls.Add(Me.txtSs)
        Me.grpKboll1.Controls.Add(Me.Label65)
        Me.grpKboll1.Controls.Add(Me.Label68)
        Me.grpKboll1.Controls.Add(Me.Label66)
        Me.grpKboll1.Controls.Add(Me.Label67)
        Me.grpKboll1.Location = New System.Drawing.Point(39, 71)
        Me.grpKboll1.Name = "grpKboll1"
        Me.grpKboll1.Size = New System.Drawing.Size(214, 127)
        Me.grpKboll1.TabIndex = 50
        Me.grpKboll1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Descrizione"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(81, 25)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(440, 20)
        Me.txtDescr.TabIndex = 58
        '
        'btnAnn
        '
        Me.btnAnn.Location = New System.Drawing.Point(87, 436)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 113
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        Me.btnAnn.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(173, 436)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 112
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Visible = False
        '
        'lblKboll
        '
        Me.lblKboll.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKboll.Location = New System.Drawing.Point(141, 215)
        Me.lblKboll.Name = "lblKboll"
        Me.lblKboll.Size = New System.Drawing.Size(50, 20)
        Me.lblKboll.TabIndex = 114
        Me.lblKboll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmSerbRisc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 503)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpKboll1)
        Me.Controls.Add(Me.lblKboll)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdQls)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.txtThetaS)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.Label62)
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmSerbRisc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serbatoio di accumulo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.grdQls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpKboll1.ResumeLayout(False)
        Me.grpKboll1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtUbicNonRisc As System.Windows.Forms.RadioButton
    Friend WithEvents rbtUbicEst As System.Windows.Forms.RadioButton
    Friend WithEvents rbtUbicRisc As System.Windows.Forms.RadioButton
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtThetaS As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents txtLambdaS As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txtDs As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtSs As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents grdQls As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents btnAnn As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpKboll1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblKboll As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
