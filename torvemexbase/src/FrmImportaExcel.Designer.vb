<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaExcel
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
        Me.LblFile = New System.Windows.Forms.Label()
        Me.GrdFoglio = New System.Windows.Forms.DataGridView()
        Me.GrdDati = New System.Windows.Forms.DataGridView()
        Me.ColSel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColGrandezza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColColonna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblRiga = New System.Windows.Forms.Label()
        Me.NudRiga = New System.Windows.Forms.NumericUpDown()
        Me.PrgImporta = New System.Windows.Forms.ProgressBar()
        Me.LblImporta = New System.Windows.Forms.Label()
        Me.BtnImporta = New System.Windows.Forms.Button()
        Me.BtnAnnulla = New System.Windows.Forms.Button()
        CType(Me.GrdFoglio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdDati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudRiga, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblFile
        '
        Me.LblFile.AutoSize = True
        Me.LblFile.Location = New System.Drawing.Point(12, 9)
        Me.LblFile.Name = "LblFile"
        Me.LblFile.Size = New System.Drawing.Size(0, 13)
        Me.LblFile.TabIndex = 0
        '
        'GrdFoglio
        '
        Me.GrdFoglio.AllowUserToAddRows = False
        Me.GrdFoglio.AllowUserToDeleteRows = False
        Me.GrdFoglio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdFoglio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdFoglio.Location = New System.Drawing.Point(12, 30)
        Me.GrdFoglio.Name = "GrdFoglio"
        Me.GrdFoglio.ReadOnly = True
        Me.GrdFoglio.RowHeadersWidth = 60
        Me.GrdFoglio.Size = New System.Drawing.Size(440, 443)
        Me.GrdFoglio.TabIndex = 1
        '
        'GrdDati
        '
        Me.GrdDati.AllowUserToAddRows = False
        Me.GrdDati.AllowUserToDeleteRows = False
        Me.GrdDati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSel, Me.ColGrandezza, Me.ColColonna})
        Me.GrdDati.Location = New System.Drawing.Point(464, 30)
        Me.GrdDati.Name = "GrdDati"
        Me.GrdDati.RowHeadersVisible = False
        Me.GrdDati.Size = New System.Drawing.Size(284, 330)
        Me.GrdDati.TabIndex = 2
        '
        'ColSel
        '
        Me.ColSel.HeaderText = ""
        Me.ColSel.Name = "ColSel"
        Me.ColSel.Width = 30
        '
        'ColGrandezza
        '
        Me.ColGrandezza.HeaderText = "Grandezza"
        Me.ColGrandezza.Name = "ColGrandezza"
        Me.ColGrandezza.ReadOnly = True
        Me.ColGrandezza.Width = 180
        '
        'ColColonna
        '
        Me.ColColonna.HeaderText = "Colonna"
        Me.ColColonna.Name = "ColColonna"
        Me.ColColonna.Width = 55
        '
        'LblRiga
        '
        Me.LblRiga.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblRiga.AutoSize = True
        Me.LblRiga.Location = New System.Drawing.Point(464, 372)
        Me.LblRiga.Name = "LblRiga"
        Me.LblRiga.Size = New System.Drawing.Size(101, 13)
        Me.LblRiga.TabIndex = 3
        Me.LblRiga.Text = "Prima riga dei dati"
        '
        'NudRiga
        '
        Me.NudRiga.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NudRiga.Location = New System.Drawing.Point(600, 370)
        Me.NudRiga.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.NudRiga.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudRiga.Name = "NudRiga"
        Me.NudRiga.Size = New System.Drawing.Size(70, 20)
        Me.NudRiga.TabIndex = 4
        Me.NudRiga.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PrgImporta
        '
        Me.PrgImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrgImporta.Location = New System.Drawing.Point(464, 400)
        Me.PrgImporta.Name = "PrgImporta"
        Me.PrgImporta.Size = New System.Drawing.Size(284, 20)
        Me.PrgImporta.TabIndex = 5
        '
        'LblImporta
        '
        Me.LblImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblImporta.AutoSize = True
        Me.LblImporta.Location = New System.Drawing.Point(464, 425)
        Me.LblImporta.Name = "LblImporta"
        Me.LblImporta.Size = New System.Drawing.Size(0, 13)
        Me.LblImporta.TabIndex = 6
        '
        'BtnImporta
        '
        Me.BtnImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImporta.Location = New System.Drawing.Point(592, 450)
        Me.BtnImporta.Name = "BtnImporta"
        Me.BtnImporta.Size = New System.Drawing.Size(75, 23)
        Me.BtnImporta.TabIndex = 7
        Me.BtnImporta.Text = "Importa"
        Me.BtnImporta.UseVisualStyleBackColor = True
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnulla.Location = New System.Drawing.Point(673, 450)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.BtnAnnulla.TabIndex = 8
        Me.BtnAnnulla.Text = "Annulla"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
        '
        'FrmImportaExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnulla
        Me.ClientSize = New System.Drawing.Size(760, 485)
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Controls.Add(Me.BtnImporta)
        Me.Controls.Add(Me.LblImporta)
        Me.Controls.Add(Me.PrgImporta)
        Me.Controls.Add(Me.NudRiga)
        Me.Controls.Add(Me.LblRiga)
        Me.Controls.Add(Me.GrdDati)
        Me.Controls.Add(Me.GrdFoglio)
        Me.Controls.Add(Me.LblFile)
        Me.Name = "FrmImportaExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importa dati climatici da Excel"
        CType(Me.GrdFoglio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdDati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudRiga, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblFile As Label
    Friend WithEvents GrdFoglio As DataGridView
    Friend WithEvents GrdDati As DataGridView
    Friend WithEvents ColSel As DataGridViewCheckBoxColumn
    Friend WithEvents ColGrandezza As DataGridViewTextBoxColumn
    Friend WithEvents ColColonna As DataGridViewTextBoxColumn
    Friend WithEvents LblRiga As Label
    Friend WithEvents NudRiga As NumericUpDown
    Friend WithEvents PrgImporta As ProgressBar
    Friend WithEvents LblImporta As Label
    Friend WithEvents BtnImporta As Button
    Friend WithEvents BtnAnnulla As Button
End Class
