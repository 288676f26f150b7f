<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEmissDirProg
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboCombust = New System.Windows.Forms.ComboBox()
        Me.btnAnn = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPhiPn = New System.Windows.Forms.TextBox()
        Me.lblPhiPn = New System.Windows.Forms.Label()
        Me.txtCatasto = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(60, 163)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Combustibile"
        '
        'cboCombust
        '
        Me.cboCombust.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCombust.FormattingEnabled = True
        Me.cboCombust.Items.AddRange(New Object() {"Elettricità", "Gas naturale", "GPL", "Gasolio", "Olio combustibile", "Carbone", "Biomasse solide", "Biomasse liquide"})
        Me.cboCombust.Location = New System.Drawing.Point(132, 160)
        Me.cboCombust.Name = "cboCombust"
        Me.cboCombust.Size = New System.Drawing.Size(268, 21)
        Me.cboCombust.TabIndex = 29
        '
        'btnAnn
        '
        Me.btnAnn.Location = New System.Drawing.Point(320, 207)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 95
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(234, 207)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 94
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "Descrizione"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(132, 29)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(268, 20)
        Me.txtDescr.TabIndex = 97
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(188, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "kW"
        '
        'txtPhiPn
        '
        Me.txtPhiPn.Location = New System.Drawing.Point(132, 109)
        Me.txtPhiPn.Name = "txtPhiPn"
        Me.txtPhiPn.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiPn.TabIndex = 100
        '
        'lblPhiPn
        '
        Me.lblPhiPn.AutoSize = True
        Me.lblPhiPn.Location = New System.Drawing.Point(13, 112)
        Me.lblPhiPn.Name = "lblPhiPn"
        Me.lblPhiPn.Size = New System.Drawing.Size(113, 13)
        Me.lblPhiPn.TabIndex = 99
        Me.lblPhiPn.Text = "Potenza utile nominale"
        '
        'txtCatasto
        '
        Me.txtCatasto.Location = New System.Drawing.Point(320, 68)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New System.Drawing.Size(80, 20)
        Me.txtCatasto.TabIndex = 113
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(236, 59)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(78, 39)
        Me.Label27.TabIndex = 112
        Me.Label27.Text = "Codice catasto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "regionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianti termici"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(132, 68)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 111
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(23, 72)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(103, 13)
        Me.Label26.TabIndex = 110
        Me.Label26.Text = "Anno di installazione"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmEmissDirProg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 259)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtCatasto)
        Me.Controls.Add(Me.cboCombust)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPhiPn)
        Me.Controls.Add(Me.lblPhiPn)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "FrmEmissDirProg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Emissione diretta"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label17 As Label
    Friend WithEvents cboCombust As ComboBox
    Friend WithEvents btnAnn As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtDescr As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtPhiPn As TextBox
    Friend WithEvents lblPhiPn As Label
    Friend WithEvents txtCatasto As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtAnno As TextBox
    Friend WithEvents Label26 As Label
End Class
