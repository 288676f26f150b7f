<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmElimRigaCol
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
        Me.RbtElimRiga = New System.Windows.Forms.RadioButton()
        Me.RbtElimCol = New System.Windows.Forms.RadioButton()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RbtElimRiga
        '
        Me.RbtElimRiga.AutoSize = True
        Me.RbtElimRiga.Location = New System.Drawing.Point(35, 30)
        Me.RbtElimRiga.Name = "RbtElimRiga"
        Me.RbtElimRiga.Size = New System.Drawing.Size(107, 17)
        Me.RbtElimRiga.TabIndex = 0
        Me.RbtElimRiga.TabStop = True
        Me.RbtElimRiga.Tag = "1"
        Me.RbtElimRiga.Text = "Elimina intera riga"
        Me.RbtElimRiga.UseVisualStyleBackColor = True
        '
        'RbtElimCol
        '
        Me.RbtElimCol.AutoSize = True
        Me.RbtElimCol.Location = New System.Drawing.Point(35, 73)
        Me.RbtElimCol.Name = "RbtElimCol"
        Me.RbtElimCol.Size = New System.Drawing.Size(128, 17)
        Me.RbtElimCol.TabIndex = 1
        Me.RbtElimCol.TabStop = True
        Me.RbtElimCol.Tag = "2"
        Me.RbtElimCol.Text = "Elimina intera colonna"
        Me.RbtElimCol.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(14, 125)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 2
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.Location = New System.Drawing.Point(100, 125)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.BtnAnnulla.TabIndex = 3
        Me.BtnAnnulla.Text = "Annulla"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
        '
        'FrmElimRigaCol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(187, 160)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.RbtElimCol)
        Me.Controls.Add(Me.RbtElimRiga)
        Me.Name = "FrmElimRigaCol"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elimina"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RbtElimRiga As RadioButton
    Friend WithEvents RbtElimCol As RadioButton
    Friend WithEvents BtnOK As Button
    Friend WithEvents BtnAnnulla As Button
End Class
