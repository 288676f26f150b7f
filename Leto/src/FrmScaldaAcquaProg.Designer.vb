<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmScaldaAcquaProg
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
        Me.pnlCombust = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboCombust = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblEtaGn = New System.Windows.Forms.Label()
        Me.cboGenerAut = New System.Windows.Forms.ComboBox()
        Me.pnlVers = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboVers1 = New System.Windows.Forms.ComboBox()
        Me.cboVers0 = New System.Windows.Forms.ComboBox()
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
        Me.pnlCombust.SuspendLayout()
        Me.pnlVers.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCombust
        '
        Me.pnlCombust.Controls.Add(Me.Label17)
        Me.pnlCombust.Controls.Add(Me.cboCombust)
        Me.pnlCombust.Location = New System.Drawing.Point(34, 238)
        Me.pnlCombust.Name = "pnlCombust"
        Me.pnlCombust.Size = New System.Drawing.Size(353, 45)
        Me.pnlCombust.TabIndex = 37
        Me.pnlCombust.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(47, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Combustibile"
        '
        'cboCombust
        '
        Me.cboCombust.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCombust.FormattingEnabled = True
        Me.cboCombust.Items.AddRange(New Object() {"Gas naturale", "GPL", "Gasolio", "Olio combustibile", "Carbone", "Biomasse solide", "Biomasse liquide"})
        Me.cboCombust.Location = New System.Drawing.Point(119, 12)
        Me.cboCombust.Name = "cboCombust"
        Me.cboCombust.Size = New System.Drawing.Size(226, 21)
        Me.cboCombust.TabIndex = 29
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(46, 307)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(136, 13)
        Me.Label70.TabIndex = 36
        Me.Label70.Text = "Rendimento di generazione"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(54, 154)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 13)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "Tipo di generatore"
        '
        'lblEtaGn
        '
        Me.lblEtaGn.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaGn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaGn.Location = New System.Drawing.Point(188, 306)
        Me.lblEtaGn.Name = "lblEtaGn"
        Me.lblEtaGn.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaGn.TabIndex = 35
        Me.lblEtaGn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboGenerAut
        '
        Me.cboGenerAut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGenerAut.FormattingEnabled = True
        Me.cboGenerAut.Items.AddRange(New Object() {"Generatore a gas di tipo istantaneo", "Generatore a gas ad accumulo", "Bollitore elettrico ad accumulo", "Bollitore ad accumulo a fuoco diretto"})
        Me.cboGenerAut.Location = New System.Drawing.Point(153, 151)
        Me.cboGenerAut.Name = "cboGenerAut"
        Me.cboGenerAut.Size = New System.Drawing.Size(226, 21)
        Me.cboGenerAut.TabIndex = 32
        '
        'pnlVers
        '
        Me.pnlVers.Controls.Add(Me.Label16)
        Me.pnlVers.Controls.Add(Me.cboVers1)
        Me.pnlVers.Controls.Add(Me.cboVers0)
        Me.pnlVers.Location = New System.Drawing.Point(34, 189)
        Me.pnlVers.Name = "pnlVers"
        Me.pnlVers.Size = New System.Drawing.Size(353, 43)
        Me.pnlVers.TabIndex = 34
        Me.pnlVers.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(65, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Versione"
        '
        'cboVers1
        '
        Me.cboVers1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVers1.FormattingEnabled = True
        Me.cboVers1.Items.AddRange(New Object() {"A camera aperta", "A condensazione"})
        Me.cboVers1.Location = New System.Drawing.Point(119, 8)
        Me.cboVers1.Name = "cboVers1"
        Me.cboVers1.Size = New System.Drawing.Size(226, 21)
        Me.cboVers1.TabIndex = 2
        Me.cboVers1.Visible = False
        '
        'cboVers0
        '
        Me.cboVers0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVers0.FormattingEnabled = True
        Me.cboVers0.Items.AddRange(New Object() {"Tipo B con pilota permanente", "Tipo B senza pilota", "Tipo C senza pilota"})
        Me.cboVers0.Location = New System.Drawing.Point(119, 8)
        Me.cboVers0.Name = "cboVers0"
        Me.cboVers0.Size = New System.Drawing.Size(226, 21)
        Me.cboVers0.TabIndex = 1
        Me.cboVers0.Visible = False
        '
        'btnAnn
        '
        Me.btnAnn.Location = New System.Drawing.Point(307, 342)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 95
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(221, 342)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 94
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(85, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "Descrizione"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(153, 29)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(226, 20)
        Me.txtDescr.TabIndex = 97
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(209, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "kW"
        '
        'txtPhiPn
        '
        Me.txtPhiPn.Location = New System.Drawing.Point(153, 109)
        Me.txtPhiPn.Name = "txtPhiPn"
        Me.txtPhiPn.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiPn.TabIndex = 100
        '
        'lblPhiPn
        '
        Me.lblPhiPn.AutoSize = True
        Me.lblPhiPn.Location = New System.Drawing.Point(34, 112)
        Me.lblPhiPn.Name = "lblPhiPn"
        Me.lblPhiPn.Size = New System.Drawing.Size(113, 13)
        Me.lblPhiPn.TabIndex = 99
        Me.lblPhiPn.Text = "Potenza utile nominale"
        '
        'txtCatasto
        '
        Me.txtCatasto.Location = New System.Drawing.Point(299, 69)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New System.Drawing.Size(80, 20)
        Me.txtCatasto.TabIndex = 113
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(215, 59)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(78, 39)
        Me.Label27.TabIndex = 112
        Me.Label27.Text = "Codice catasto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "regionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianti termici"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(153, 69)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 111
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(44, 72)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(103, 13)
        Me.Label26.TabIndex = 110
        Me.Label26.Text = "Anno di installazione"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmScaldaAcquaProg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(416, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCatasto)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPhiPn)
        Me.Controls.Add(Me.lblPhiPn)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlCombust)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblEtaGn)
        Me.Controls.Add(Me.cboGenerAut)
        Me.Controls.Add(Me.pnlVers)
        Me.Controls.Add(Me.btnAnn)
        Me.Name = "FrmScaldaAcquaProg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scaldaacqua autonomo"
        Me.pnlCombust.ResumeLayout(False)
        Me.pnlCombust.PerformLayout()
        Me.pnlVers.ResumeLayout(False)
        Me.pnlVers.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlCombust As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents cboCombust As ComboBox
    Friend WithEvents Label70 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents lblEtaGn As Label
    Friend WithEvents cboGenerAut As ComboBox
    Friend WithEvents pnlVers As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents cboVers1 As ComboBox
    Friend WithEvents cboVers0 As ComboBox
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
