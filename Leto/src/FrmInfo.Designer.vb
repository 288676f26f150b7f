<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInfo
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInfo))
        Me.PnlTipoVal = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PnlElOpa = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PnlRaffr = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PnlACS = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.PnlMisure = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PnlElTrasp = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PnlH1T = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PnlAsol = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PnlAll2 = New System.Windows.Forms.Panel()
        Me.LnkEureka1 = New System.Windows.Forms.LinkLabel()
        Me.LnkEureka = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PnlTipoVal.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlElOpa.SuspendLayout()
        Me.PnlRaffr.SuspendLayout()
        Me.PnlACS.SuspendLayout()
        Me.PnlMisure.SuspendLayout()
        Me.PnlElTrasp.SuspendLayout()
        Me.PnlH1T.SuspendLayout()
        Me.PnlAsol.SuspendLayout()
        Me.PnlAll2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTipoVal
        '
        Me.PnlTipoVal.BackColor = System.Drawing.Color.White
        Me.PnlTipoVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlTipoVal.Controls.Add(Me.PictureBox1)
        Me.PnlTipoVal.Controls.Add(Me.Label21)
        Me.PnlTipoVal.Controls.Add(Me.Label1)
        Me.PnlTipoVal.Location = New System.Drawing.Point(10, 10)
        Me.PnlTipoVal.Name = "PnlTipoVal"
        Me.PnlTipoVal.Size = New System.Drawing.Size(600, 407)
        Me.PnlTipoVal.TabIndex = 5
        Me.PnlTipoVal.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Leto.My.Resources.Resources.TipoVal
        Me.PictureBox1.Location = New System.Drawing.Point(1, 191)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(597, 201)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(129, 18)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Tipo di valutazione:"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(593, 201)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'PnlElOpa
        '
        Me.PnlElOpa.BackColor = System.Drawing.Color.White
        Me.PnlElOpa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlElOpa.Controls.Add(Me.Label2)
        Me.PnlElOpa.Controls.Add(Me.Label11)
        Me.PnlElOpa.Location = New System.Drawing.Point(10, 328)
        Me.PnlElOpa.Name = "PnlElOpa"
        Me.PnlElOpa.Size = New System.Drawing.Size(600, 76)
        Me.PnlElOpa.TabIndex = 7
        Me.PnlElOpa.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 18)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Elementi opachi:"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(593, 72)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = resources.GetString("Label11.Text")
        '
        'PnlRaffr
        '
        Me.PnlRaffr.BackColor = System.Drawing.Color.White
        Me.PnlRaffr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlRaffr.Controls.Add(Me.Label4)
        Me.PnlRaffr.Controls.Add(Me.Label12)
        Me.PnlRaffr.Location = New System.Drawing.Point(10, 512)
        Me.PnlRaffr.Name = "PnlRaffr"
        Me.PnlRaffr.Size = New System.Drawing.Size(529, 78)
        Me.PnlRaffr.TabIndex = 9
        Me.PnlRaffr.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 18)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Raffrescamento:"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(522, 75)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = resources.GetString("Label12.Text")
        '
        'PnlACS
        '
        Me.PnlACS.BackColor = System.Drawing.Color.White
        Me.PnlACS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlACS.Controls.Add(Me.Label5)
        Me.PnlACS.Controls.Add(Me.Label13)
        Me.PnlACS.Location = New System.Drawing.Point(10, 596)
        Me.PnlACS.Name = "PnlACS"
        Me.PnlACS.Size = New System.Drawing.Size(600, 60)
        Me.PnlACS.TabIndex = 10
        Me.PnlACS.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 18)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "ACS:"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(593, 56)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BtnOK.BackColor = System.Drawing.Color.White
        Me.BtnOK.Location = New System.Drawing.Point(398, 1000)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 11
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'PnlMisure
        '
        Me.PnlMisure.BackColor = System.Drawing.Color.White
        Me.PnlMisure.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlMisure.Controls.Add(Me.Label16)
        Me.PnlMisure.Controls.Add(Me.Label23)
        Me.PnlMisure.Location = New System.Drawing.Point(10, 850)
        Me.PnlMisure.Name = "PnlMisure"
        Me.PnlMisure.Size = New System.Drawing.Size(600, 97)
        Me.PnlMisure.TabIndex = 12
        Me.PnlMisure.Visible = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(593, 93)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 18)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Misure:"
        '
        'PnlElTrasp
        '
        Me.PnlElTrasp.BackColor = System.Drawing.Color.White
        Me.PnlElTrasp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlElTrasp.Controls.Add(Me.Label17)
        Me.PnlElTrasp.Controls.Add(Me.Label3)
        Me.PnlElTrasp.Location = New System.Drawing.Point(10, 410)
        Me.PnlElTrasp.Name = "PnlElTrasp"
        Me.PnlElTrasp.Size = New System.Drawing.Size(600, 101)
        Me.PnlElTrasp.TabIndex = 13
        Me.PnlElTrasp.Visible = False
        '
        'Label17
        '
        Me.Label17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(593, 97)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = resources.GetString("Label17.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(-1, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 18)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Elementi trasparenti:"
        '
        'PnlH1T
        '
        Me.PnlH1T.BackColor = System.Drawing.Color.White
        Me.PnlH1T.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlH1T.Controls.Add(Me.Label7)
        Me.PnlH1T.Location = New System.Drawing.Point(10, 662)
        Me.PnlH1T.Name = "PnlH1T"
        Me.PnlH1T.Size = New System.Drawing.Size(571, 115)
        Me.PnlH1T.TabIndex = 16
        Me.PnlH1T.Visible = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(564, 109)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'PnlAsol
        '
        Me.PnlAsol.BackColor = System.Drawing.Color.White
        Me.PnlAsol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlAsol.Controls.Add(Me.Label6)
        Me.PnlAsol.Location = New System.Drawing.Point(10, 783)
        Me.PnlAsol.Name = "PnlAsol"
        Me.PnlAsol.Size = New System.Drawing.Size(355, 61)
        Me.PnlAsol.TabIndex = 17
        Me.PnlAsol.Visible = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(348, 55)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Asol,eq (richiesta per i nuovi edifici e le ristrutturazioni importanti di I livel" &
    "lo) è calcolata per unità immobiliare (rif. FAQ MISE n. 6 del 21/10/2015)."
        '
        'PnlAll2
        '
        Me.PnlAll2.BackColor = System.Drawing.Color.White
        Me.PnlAll2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlAll2.Controls.Add(Me.LnkEureka1)
        Me.PnlAll2.Controls.Add(Me.LnkEureka)
        Me.PnlAll2.Controls.Add(Me.Label8)
        Me.PnlAll2.Controls.Add(Me.Label9)
        Me.PnlAll2.Location = New System.Drawing.Point(10, 881)
        Me.PnlAll2.Name = "PnlAll2"
        Me.PnlAll2.Size = New System.Drawing.Size(848, 169)
        Me.PnlAll2.TabIndex = 18
        Me.PnlAll2.Visible = False
        '
        'LnkEureka1
        '
        Me.LnkEureka1.AutoSize = True
        Me.LnkEureka1.Location = New System.Drawing.Point(94, 38)
        Me.LnkEureka1.Name = "LnkEureka1"
        Me.LnkEureka1.Size = New System.Drawing.Size(51, 13)
        Me.LnkEureka1.TabIndex = 13
        Me.LnkEureka1.TabStop = True
        Me.LnkEureka1.Text = "EUREKA"
        '
        'LnkEureka
        '
        Me.LnkEureka.AutoSize = True
        Me.LnkEureka.Location = New System.Drawing.Point(10, 110)
        Me.LnkEureka.Name = "LnkEureka"
        Me.LnkEureka.Size = New System.Drawing.Size(51, 13)
        Me.LnkEureka.TabIndex = 12
        Me.LnkEureka.TabStop = True
        Me.LnkEureka.Text = "EUREKA"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 18)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Attenzione:"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(841, 165)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'FrmInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(870, 1031)
        Me.ControlBox = False
        Me.Controls.Add(Me.PnlAll2)
        Me.Controls.Add(Me.PnlTipoVal)
        Me.Controls.Add(Me.PnlAsol)
        Me.Controls.Add(Me.PnlH1T)
        Me.Controls.Add(Me.PnlElTrasp)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.PnlACS)
        Me.Controls.Add(Me.PnlRaffr)
        Me.Controls.Add(Me.PnlElOpa)
        Me.Controls.Add(Me.PnlMisure)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Global.Leto.My.Resources.Resources.leto
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "?"
        Me.PnlTipoVal.ResumeLayout(False)
        Me.PnlTipoVal.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlElOpa.ResumeLayout(False)
        Me.PnlElOpa.PerformLayout()
        Me.PnlRaffr.ResumeLayout(False)
        Me.PnlRaffr.PerformLayout()
        Me.PnlACS.ResumeLayout(False)
        Me.PnlACS.PerformLayout()
        Me.PnlMisure.ResumeLayout(False)
        Me.PnlMisure.PerformLayout()
        Me.PnlElTrasp.ResumeLayout(False)
        Me.PnlElTrasp.PerformLayout()
        Me.PnlH1T.ResumeLayout(False)
        Me.PnlAsol.ResumeLayout(False)
        Me.PnlAll2.ResumeLayout(False)
        Me.PnlAll2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlTipoVal As Panel
    Friend WithEvents PnlElOpa As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents PnlRaffr As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents PnlACS As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents BtnOK As Button
    Friend WithEvents PnlMisure As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents PnlElTrasp As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents PnlH1T As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents PnlAsol As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PnlAll2 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents LnkEureka As LinkLabel
    Friend WithEvents LnkEureka1 As LinkLabel
End Class
