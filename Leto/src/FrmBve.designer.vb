<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmBve
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdThetaSup = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.grdBve = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.rbtPreRisc0 = New System.Windows.Forms.RadioButton()
        Me.rbtPreRisc1 = New System.Windows.Forms.RadioButton()
        Me.rbtPreRisc2 = New System.Windows.Forms.RadioButton()
        Me.pnlRec = New System.Windows.Forms.Panel()
        Me.btnRec = New System.Windows.Forms.Button()
        Me.txtEtaRe = New System.Windows.Forms.TextBox()
        CType(Me.grdThetaSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdBve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRec.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdThetaSup
        '
        Me.grdThetaSup.AllowUserToAddRows = False
        Me.grdThetaSup.AllowUserToDeleteRows = False
        Me.grdThetaSup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThetaSup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThetaSup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThetaSup.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdThetaSup.Location = New System.Drawing.Point(22, 131)
        Me.grdThetaSup.Name = "grdThetaSup"
        Me.grdThetaSup.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdThetaSup.Size = New System.Drawing.Size(202, 314)
        Me.grdThetaSup.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "Temperatura di immissione dell'aria [°C]"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 80
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 87)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(133, 13)
        Me.Label41.TabIndex = 80
        Me.Label41.Text = "Efficienza del recuperatore"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdBve
        '
        Me.grdBve.AllowUserToAddRows = False
        Me.grdBve.AllowUserToDeleteRows = False
        Me.grdBve.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdBve.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdBve.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdBve.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdBve.Location = New System.Drawing.Point(236, 131)
        Me.grdBve.Name = "grdBve"
        Me.grdBve.ReadOnly = True
        Me.grdBve.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdBve.Size = New System.Drawing.Size(195, 314)
        Me.grdBve.TabIndex = 4
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "b_ve"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(437, 405)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'rbtPreRisc0
        '
        Me.rbtPreRisc0.AutoSize = True
        Me.rbtPreRisc0.Location = New System.Drawing.Point(24, 22)
        Me.rbtPreRisc0.Name = "rbtPreRisc0"
        Me.rbtPreRisc0.Size = New System.Drawing.Size(155, 17)
        Me.rbtPreRisc0.TabIndex = 6
        Me.rbtPreRisc0.TabStop = True
        Me.rbtPreRisc0.Tag = "0"
        Me.rbtPreRisc0.Text = "Nessun trattamento dell'aria"
        Me.rbtPreRisc0.UseVisualStyleBackColor = True
        '
        'rbtPreRisc1
        '
        Me.rbtPreRisc1.AutoSize = True
        Me.rbtPreRisc1.Location = New System.Drawing.Point(24, 45)
        Me.rbtPreRisc1.Name = "rbtPreRisc1"
        Me.rbtPreRisc1.Size = New System.Drawing.Size(209, 17)
        Me.rbtPreRisc1.TabIndex = 7
        Me.rbtPreRisc1.TabStop = True
        Me.rbtPreRisc1.Tag = "1"
        Me.rbtPreRisc1.Text = "Pre-riscaldamento o pre-raffrescamento"
        Me.rbtPreRisc1.UseVisualStyleBackColor = True
        '
        'rbtPreRisc2
        '
        Me.rbtPreRisc2.AutoSize = True
        Me.rbtPreRisc2.Location = New System.Drawing.Point(24, 67)
        Me.rbtPreRisc2.Name = "rbtPreRisc2"
        Me.rbtPreRisc2.Size = New System.Drawing.Size(133, 17)
        Me.rbtPreRisc2.TabIndex = 8
        Me.rbtPreRisc2.TabStop = True
        Me.rbtPreRisc2.Tag = "2"
        Me.rbtPreRisc2.Text = "Recuperatore di calore"
        Me.rbtPreRisc2.UseVisualStyleBackColor = True
        '
        'pnlRec
        '
        Me.pnlRec.Controls.Add(Me.btnRec)
        Me.pnlRec.Controls.Add(Me.txtEtaRe)
        Me.pnlRec.Controls.Add(Me.Label41)
        Me.pnlRec.Location = New System.Drawing.Point(236, 5)
        Me.pnlRec.Name = "pnlRec"
        Me.pnlRec.Size = New System.Drawing.Size(287, 113)
        Me.pnlRec.TabIndex = 82
        Me.pnlRec.Visible = False
        '
        'btnRec
        '
        Me.btnRec.Location = New System.Drawing.Point(201, 64)
        Me.btnRec.Name = "btnRec"
        Me.btnRec.Size = New System.Drawing.Size(80, 40)
        Me.btnRec.TabIndex = 83
        Me.btnRec.Text = "Vedi recuperatore"
        Me.btnRec.UseVisualStyleBackColor = True
        '
        'txtEtaRe
        '
        Me.txtEtaRe.Location = New System.Drawing.Point(145, 84)
        Me.txtEtaRe.Name = "txtEtaRe"
        Me.txtEtaRe.Size = New System.Drawing.Size(50, 20)
        Me.txtEtaRe.TabIndex = 84
        '
        'FrmBve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 456)
        Me.Controls.Add(Me.grdThetaSup)
        Me.Controls.Add(Me.rbtPreRisc2)
        Me.Controls.Add(Me.rbtPreRisc1)
        Me.Controls.Add(Me.rbtPreRisc0)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grdBve)
        Me.Controls.Add(Me.pnlRec)
        Me.Name = "FrmBve"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fattore di correzione per differenza di temperatura"
        CType(Me.grdThetaSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdBve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRec.ResumeLayout(False)
        Me.pnlRec.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grdThetaSup As DataGridView
    Friend WithEvents grdBve As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Label41 As Label
    Friend WithEvents btnOK As Button
    Friend WithEvents rbtPreRisc0 As RadioButton
    Friend WithEvents rbtPreRisc1 As RadioButton
    Friend WithEvents rbtPreRisc2 As RadioButton
    Friend WithEvents pnlRec As Panel
    Friend WithEvents btnRec As Button
    Friend WithEvents txtEtaRe As TextBox
End Class
