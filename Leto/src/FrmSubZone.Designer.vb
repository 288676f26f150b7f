<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSubZone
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cboSubDest = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAreaRes = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.LblUm2 = New System.Windows.Forms.Label()
        Me.lblQveRif = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblUm1 = New System.Windows.Forms.Label()
        Me.lblQve0 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtVol = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlVol = New System.Windows.Forms.Panel()
        Me.pnlVol.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboSubDest
        '
        Me.cboSubDest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubDest.FormattingEnabled = True
        Me.cboSubDest.Location = New System.Drawing.Point(29, 105)
        Me.cboSubDest.Name = "cboSubDest"
        Me.cboSubDest.Size = New System.Drawing.Size(330, 21)
        Me.cboSubDest.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Destinazione d'uso dell'ambiente"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(83, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Area disponibile"
        '
        'lblAreaRes
        '
        Me.lblAreaRes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAreaRes.Location = New System.Drawing.Point(170, 29)
        Me.lblAreaRes.Name = "lblAreaRes"
        Me.lblAreaRes.Size = New System.Drawing.Size(50, 20)
        Me.lblAreaRes.TabIndex = 3
        Me.lblAreaRes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(225, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "m²"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(225, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "m²"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(64, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Area della sub-zona"
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(170, 149)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(50, 20)
        Me.txtArea.TabIndex = 8
        '
        'LblUm2
        '
        Me.LblUm2.AutoSize = True
        Me.LblUm2.Location = New System.Drawing.Point(227, 267)
        Me.LblUm2.Name = "LblUm2"
        Me.LblUm2.Size = New System.Drawing.Size(28, 13)
        Me.LblUm2.TabIndex = 50
        Me.LblUm2.Text = "m³/s"
        '
        'lblQveRif
        '
        Me.lblQveRif.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQveRif.Location = New System.Drawing.Point(170, 263)
        Me.lblQveRif.Name = "lblQveRif"
        Me.lblQveRif.Size = New System.Drawing.Size(50, 20)
        Me.lblQveRif.TabIndex = 49
        Me.lblQveRif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(30, 267)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Portata media di riferimento"
        '
        'LblUm1
        '
        Me.LblUm1.AutoSize = True
        Me.LblUm1.Location = New System.Drawing.Point(227, 229)
        Me.LblUm1.Name = "LblUm1"
        Me.LblUm1.Size = New System.Drawing.Size(28, 13)
        Me.LblUm1.TabIndex = 47
        Me.LblUm1.Text = "m³/s"
        '
        'lblQve0
        '
        Me.lblQve0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQve0.Location = New System.Drawing.Point(170, 225)
        Me.lblQve0.Name = "lblQve0"
        Me.lblQve0.Size = New System.Drawing.Size(50, 20)
        Me.lblQve0.TabIndex = 46
        Me.lblQve0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(35, 229)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Portata minima di progetto"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(296, 306)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 52
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(210, 306)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 51
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtVol
        '
        Me.txtVol.Location = New System.Drawing.Point(130, 10)
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Size = New System.Drawing.Size(50, 20)
        Me.txtVol.TabIndex = 55
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(185, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "m³"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 13)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Volume della sub-zona"
        '
        'pnlVol
        '
        Me.pnlVol.Controls.Add(Me.txtVol)
        Me.pnlVol.Controls.Add(Me.Label10)
        Me.pnlVol.Controls.Add(Me.Label11)
        Me.pnlVol.Location = New System.Drawing.Point(40, 177)
        Me.pnlVol.Name = "pnlVol"
        Me.pnlVol.Size = New System.Drawing.Size(239, 39)
        Me.pnlVol.TabIndex = 56
        Me.pnlVol.Visible = False
        '
        'FrmSubZone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 358)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlVol)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LblUm2)
        Me.Controls.Add(Me.lblQveRif)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblUm1)
        Me.Controls.Add(Me.lblQve0)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblAreaRes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboSubDest)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Name = "FrmSubZone"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sub-zona"
        Me.pnlVol.ResumeLayout(False)
        Me.pnlVol.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboSubDest As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAreaRes As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents LblUm2 As System.Windows.Forms.Label
    Friend WithEvents lblQveRif As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblUm1 As System.Windows.Forms.Label
    Friend WithEvents lblQve0 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtVol As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlVol As System.Windows.Forms.Panel
End Class
