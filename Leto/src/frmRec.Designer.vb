<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRec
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
        Me.rbtBdati1 = New System.Windows.Forms.RadioButton()
        Me.rbtBdati0 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtQn = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtQimm = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtQext = New System.Windows.Forms.TextBox()
        Me.grdEtaN = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblEta = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        CType(Me.grdEtaN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbtBdati1
        '
        Me.rbtBdati1.AutoSize = True
        Me.rbtBdati1.Location = New System.Drawing.Point(24, 15)
        Me.rbtBdati1.Name = "rbtBdati1"
        Me.rbtBdati1.Size = New System.Drawing.Size(250, 17)
        Me.rbtBdati1.TabIndex = 0
        Me.rbtBdati1.TabStop = True
        Me.rbtBdati1.Tag = "1"
        Me.rbtBdati1.Text = "Solo efficienza nominale"
        Me.rbtBdati1.UseVisualStyleBackColor = True
        '
        'rbtBdati0
        '
        Me.rbtBdati0.AutoSize = True
        Me.rbtBdati0.Location = New System.Drawing.Point(24, 38)
        Me.rbtBdati0.Name = "rbtBdati0"
        Me.rbtBdati0.Size = New System.Drawing.Size(250, 17)
        Me.rbtBdati0.TabIndex = 1
        Me.rbtBdati0.TabStop = True
        Me.rbtBdati0.Tag = "0"
        Me.rbtBdati0.Text = "Efficienze a portate diverse dalla nominale"
        Me.rbtBdati0.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Portata nominale [m³/h]"
        '
        'txtQn
        '
        Me.txtQn.Location = New System.Drawing.Point(200, 70)
        Me.txtQn.Name = "txtQn"
        Me.txtQn.Size = New System.Drawing.Size(60, 20)
        Me.txtQn.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Portata di immissione [m³/h]"
        '
        'txtQimm
        '
        Me.txtQimm.Location = New System.Drawing.Point(200, 96)
        Me.txtQimm.Name = "txtQimm"
        Me.txtQimm.Size = New System.Drawing.Size(60, 20)
        Me.txtQimm.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Portata di estrazione [m³/h]"
        '
        'txtQext
        '
        Me.txtQext.Location = New System.Drawing.Point(200, 122)
        Me.txtQext.Name = "txtQext"
        Me.txtQext.Size = New System.Drawing.Size(60, 20)
        Me.txtQext.TabIndex = 7
        '
        'grdEtaN
        '
        Me.grdEtaN.AllowUserToAddRows = False
        Me.grdEtaN.AllowUserToDeleteRows = False
        Me.grdEtaN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdEtaN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEtaN.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.grdEtaN.Location = New System.Drawing.Point(24, 155)
        Me.grdEtaN.Name = "grdEtaN"
        Me.grdEtaN.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdEtaN.Size = New System.Drawing.Size(400, 200)
        Me.grdEtaN.TabIndex = 8
        '
        'Column1
        '
        Me.Column1.HeaderText = "Condizione di prova"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 240
        '
        'Column2
        '
        Me.Column2.HeaderText = "Efficienza [-]"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 80
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 372)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Efficienza del recuperatore"
        '
        'lblEta
        '
        Me.lblEta.BackColor = System.Drawing.SystemColors.Control
        Me.lblEta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEta.Location = New System.Drawing.Point(200, 370)
        Me.lblEta.Name = "lblEta"
        Me.lblEta.Size = New System.Drawing.Size(60, 20)
        Me.lblEta.TabIndex = 10
        Me.lblEta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(344, 361)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmRec
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(450, 415)
        Me.Controls.Add(Me.rbtBdati1)
        Me.Controls.Add(Me.rbtBdati0)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtQn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtQimm)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtQext)
        Me.Controls.Add(Me.grdEtaN)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblEta)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recuperatore di calore"
        CType(Me.grdEtaN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rbtBdati1 As RadioButton
    Friend WithEvents rbtBdati0 As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents txtQn As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtQimm As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtQext As TextBox
    Friend WithEvents grdEtaN As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Label4 As Label
    Friend WithEvents lblEta As Label
    Friend WithEvents btnOK As Button
End Class
