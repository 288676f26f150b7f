<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOmbre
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
    'Non modificare con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PicOmbre = New System.Windows.Forms.PictureBox
        Me.GrpLH = New System.Windows.Forms.GroupBox
        Me.LblAng = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.TxtL = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtH = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnAnnulla = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        CType(Me.PicOmbre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpLH.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicOmbre
        '
        Me.PicOmbre.Location = New System.Drawing.Point(12, 12)
        Me.PicOmbre.Name = "PicOmbre"
        Me.PicOmbre.Size = New System.Drawing.Size(300, 300)
        Me.PicOmbre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicOmbre.TabIndex = 2
        Me.PicOmbre.TabStop = False
        '
        'GrpLH
        '
        Me.GrpLH.Controls.Add(Me.LblAng)
        Me.GrpLH.Controls.Add(Me.Label26)
        Me.GrpLH.Controls.Add(Me.Label3)
        Me.GrpLH.Controls.Add(Me.Label27)
        Me.GrpLH.Controls.Add(Me.TxtL)
        Me.GrpLH.Controls.Add(Me.Label4)
        Me.GrpLH.Controls.Add(Me.Label2)
        Me.GrpLH.Controls.Add(Me.TxtH)
        Me.GrpLH.Controls.Add(Me.Label1)
        Me.GrpLH.Location = New System.Drawing.Point(318, 12)
        Me.GrpLH.Name = "GrpLH"
        Me.GrpLH.Size = New System.Drawing.Size(166, 148)
        Me.GrpLH.TabIndex = 43
        Me.GrpLH.TabStop = False
        '
        'LblAng
        '
        Me.LblAng.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAng.Location = New System.Drawing.Point(71, 100)
        Me.LblAng.Name = "LblAng"
        Me.LblAng.Size = New System.Drawing.Size(50, 20)
        Me.LblAng.TabIndex = 9
        Me.LblAng.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(127, 104)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(11, 13)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "°"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(127, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "m"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(25, 104)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(40, 13)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Angolo"
        '
        'TxtL
        '
        Me.TxtL.Location = New System.Drawing.Point(71, 66)
        Me.TxtL.Name = "TxtL"
        Me.TxtL.Size = New System.Drawing.Size(50, 20)
        Me.TxtL.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(52, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "L"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(127, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "m"
        '
        'TxtH
        '
        Me.TxtH.Location = New System.Drawing.Point(71, 29)
        Me.TxtH.Name = "TxtH"
        Me.TxtH.Size = New System.Drawing.Size(50, 20)
        Me.TxtH.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "H"
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.Location = New System.Drawing.Point(404, 166)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.BtnAnnulla.TabIndex = 44
        Me.BtnAnnulla.Text = "Annulla"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(318, 166)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(80, 40)
        Me.BtnOK.TabIndex = 45
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'FrmOmbre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 321)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Controls.Add(Me.GrpLH)
        Me.Controls.Add(Me.PicOmbre)
        Me.Name = "FrmOmbre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ombre"
        CType(Me.PicOmbre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpLH.ResumeLayout(False)
        Me.GrpLH.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicOmbre As System.Windows.Forms.PictureBox
    Friend WithEvents GrpLH As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtL As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtH As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents LblAng As System.Windows.Forms.Label
    Friend WithEvents BtnAnnulla As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
End Class
