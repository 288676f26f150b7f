<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTeleRiscProg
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
        Me.txtPhiPn = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPhiPn = New System.Windows.Forms.Label()
        Me.txtKss = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lblEtaGn = New System.Windows.Forms.Label()
        Me.txtFpRen = New System.Windows.Forms.TextBox()
        Me.btnAnn = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtBsurr1 = New System.Windows.Forms.RadioButton()
        Me.rbtBsurr0 = New System.Windows.Forms.RadioButton()
        Me.txtThetaW = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpKss = New System.Windows.Forms.GroupBox()
        Me.chkKss = New System.Windows.Forms.CheckBox()
        Me.txtFpNren = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlProtocollo = New System.Windows.Forms.Panel()
        Me.txbProtocollo = New System.Windows.Forms.TextBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.rbnCertifEPno = New System.Windows.Forms.RadioButton()
        Me.rbnCertifEPsi = New System.Windows.Forms.RadioButton()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.cboUbic = New System.Windows.Forms.ComboBox()
        Me.txtCatasto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.grpKss.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlProtocollo.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPhiPn
        '
        Me.txtPhiPn.Location = New System.Drawing.Point(79, 147)
        Me.txtPhiPn.Name = "txtPhiPn"
        Me.txtPhiPn.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiPn.TabIndex = 100
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(135, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "kW"
        '
        'lblPhiPn
        '
        Me.lblPhiPn.AutoSize = True
        Me.lblPhiPn.Location = New System.Drawing.Point(22, 129)
        Me.lblPhiPn.Name = "lblPhiPn"
        Me.lblPhiPn.Size = New System.Drawing.Size(181, 13)
        Me.lblPhiPn.TabIndex = 99
        Me.lblPhiPn.Text = "Potenza nominale della sottostazione"
        '
        'txtKss
        '
        Me.txtKss.Location = New System.Drawing.Point(61, 32)
        Me.txtKss.Name = "txtKss"
        Me.txtKss.Size = New System.Drawing.Size(50, 20)
        Me.txtKss.TabIndex = 103
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(117, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "W/K"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "Kss"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(450, 311)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(136, 13)
        Me.Label70.TabIndex = 106
        Me.Label70.Text = "Rendimento di generazione"
        '
        'lblEtaGn
        '
        Me.lblEtaGn.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaGn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaGn.Location = New System.Drawing.Point(497, 327)
        Me.lblEtaGn.Name = "lblEtaGn"
        Me.lblEtaGn.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaGn.TabIndex = 105
        Me.lblEtaGn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFpRen
        '
        Me.txtFpRen.Location = New System.Drawing.Point(116, 39)
        Me.txtFpRen.Name = "txtFpRen"
        Me.txtFpRen.Size = New System.Drawing.Size(50, 20)
        Me.txtFpRen.TabIndex = 108
        '
        'btnAnn
        '
        Me.btnAnn.Location = New System.Drawing.Point(529, 15)
        Me.btnAnn.Name = "btnAnn"
        Me.btnAnn.Size = New System.Drawing.Size(80, 40)
        Me.btnAnn.TabIndex = 111
        Me.btnAnn.Text = "Annulla"
        Me.btnAnn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(443, 15)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 110
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(25, 35)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescr.Size = New System.Drawing.Size(403, 20)
        Me.txtDescr.TabIndex = 112
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Descrizione"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtBsurr1)
        Me.GroupBox1.Controls.Add(Me.rbtBsurr0)
        Me.GroupBox1.Controls.Add(Me.txtThetaW)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(435, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 183)
        Me.GroupBox1.TabIndex = 114
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Temperatura media del fluido termovettore primario"
        '
        'rbtBsurr1
        '
        Me.rbtBsurr1.AutoSize = True
        Me.rbtBsurr1.Location = New System.Drawing.Point(26, 82)
        Me.rbtBsurr1.Name = "rbtBsurr1"
        Me.rbtBsurr1.Size = New System.Drawing.Size(125, 30)
        Me.rbtBsurr1.TabIndex = 108
        Me.rbtBsurr1.TabStop = True
        Me.rbtBsurr1.Tag = "1"
        Me.rbtBsurr1.Text = "Rete ad acqua calda" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "surriscaldata"
        Me.rbtBsurr1.UseVisualStyleBackColor = True
        '
        'rbtBsurr0
        '
        Me.rbtBsurr0.AutoSize = True
        Me.rbtBsurr0.Location = New System.Drawing.Point(26, 42)
        Me.rbtBsurr0.Name = "rbtBsurr0"
        Me.rbtBsurr0.Size = New System.Drawing.Size(125, 30)
        Me.rbtBsurr0.TabIndex = 107
        Me.rbtBsurr0.TabStop = True
        Me.rbtBsurr0.Tag = "0"
        Me.rbtBsurr0.Text = "Rete ad acqua calda" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bassa temperatura"
        Me.rbtBsurr0.UseVisualStyleBackColor = True
        '
        'txtThetaW
        '
        Me.txtThetaW.Location = New System.Drawing.Point(62, 132)
        Me.txtThetaW.Name = "txtThetaW"
        Me.txtThetaW.Size = New System.Drawing.Size(50, 20)
        Me.txtThetaW.TabIndex = 105
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(118, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 106
        Me.Label4.Text = "°C"
        '
        'grpKss
        '
        Me.grpKss.Controls.Add(Me.txtKss)
        Me.grpKss.Controls.Add(Me.Label1)
        Me.grpKss.Controls.Add(Me.Label2)
        Me.grpKss.Location = New System.Drawing.Point(239, 115)
        Me.grpKss.Name = "grpKss"
        Me.grpKss.Size = New System.Drawing.Size(170, 62)
        Me.grpKss.TabIndex = 115
        Me.grpKss.TabStop = False
        Me.grpKss.Visible = False
        '
        'chkKss
        '
        Me.chkKss.AutoSize = True
        Me.chkKss.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkKss.Location = New System.Drawing.Point(247, 112)
        Me.chkKss.Name = "chkKss"
        Me.chkKss.Size = New System.Drawing.Size(130, 30)
        Me.chkKss.TabIndex = 116
        Me.chkKss.Text = "Fattore di perdita della" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sottostazione noto"
        Me.chkKss.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkKss.UseVisualStyleBackColor = True
        '
        'txtFpNren
        '
        Me.txtFpNren.Location = New System.Drawing.Point(263, 39)
        Me.txtFpNren.Name = "txtFpNren"
        Me.txtFpNren.Size = New System.Drawing.Size(50, 20)
        Me.txtFpNren.TabIndex = 118
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(47, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 119
        Me.Label7.Text = "Rinnovabile"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(176, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 120
        Me.Label8.Text = "Non rinnovabile"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pnlProtocollo)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.rbnCertifEPno)
        Me.GroupBox2.Controls.Add(Me.rbnCertifEPsi)
        Me.GroupBox2.Controls.Add(Me.txtFpNren)
        Me.GroupBox2.Controls.Add(Me.txtFpRen)
        Me.GroupBox2.Controls.Add(Me.Label123)
        Me.GroupBox2.Location = New System.Drawing.Point(25, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(403, 141)
        Me.GroupBox2.TabIndex = 121
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fattore di conversione in energia primaria del vettore energia termica da telerisc" &
    "aldamento"
        '
        'pnlProtocollo
        '
        Me.pnlProtocollo.Controls.Add(Me.txbProtocollo)
        Me.pnlProtocollo.Controls.Add(Me.Label124)
        Me.pnlProtocollo.Location = New System.Drawing.Point(193, 103)
        Me.pnlProtocollo.Name = "pnlProtocollo"
        Me.pnlProtocollo.Size = New System.Drawing.Size(178, 30)
        Me.pnlProtocollo.TabIndex = 157
        Me.pnlProtocollo.Visible = False
        '
        'txbProtocollo
        '
        Me.txbProtocollo.Location = New System.Drawing.Point(70, 6)
        Me.txbProtocollo.Name = "txbProtocollo"
        Me.txbProtocollo.Size = New System.Drawing.Size(100, 20)
        Me.txbProtocollo.TabIndex = 156
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(9, 9)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(54, 13)
        Me.Label124.TabIndex = 155
        Me.Label124.Text = "Protocollo"
        '
        'rbnCertifEPno
        '
        Me.rbnCertifEPno.AutoSize = True
        Me.rbnCertifEPno.Location = New System.Drawing.Point(345, 87)
        Me.rbnCertifEPno.Name = "rbnCertifEPno"
        Me.rbnCertifEPno.Size = New System.Drawing.Size(37, 17)
        Me.rbnCertifEPno.TabIndex = 154
        Me.rbnCertifEPno.Tag = "0"
        Me.rbnCertifEPno.Text = "no"
        Me.rbnCertifEPno.UseVisualStyleBackColor = True
        '
        'rbnCertifEPsi
        '
        Me.rbnCertifEPsi.AutoSize = True
        Me.rbnCertifEPsi.Location = New System.Drawing.Point(307, 87)
        Me.rbnCertifEPsi.Name = "rbnCertifEPsi"
        Me.rbnCertifEPsi.Size = New System.Drawing.Size(32, 17)
        Me.rbnCertifEPsi.TabIndex = 153
        Me.rbnCertifEPsi.Tag = "1"
        Me.rbnCertifEPsi.Text = "si"
        Me.rbnCertifEPsi.UseVisualStyleBackColor = True
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(18, 74)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(353, 26)
        Me.Label123.TabIndex = 152
        Me.Label123.Text = "Certificazione atta a comprovare i fattori di conversione in energia primaria" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in energia termica fornita al punto di consegna" &
    " dell’edificio: "
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(76, 200)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(150, 13)
        Me.Label72.TabIndex = 123
        Me.Label72.Text = "Ubicazione della sottostazione"
        '
        'cboUbic
        '
        Me.cboUbic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUbic.FormattingEnabled = True
        Me.cboUbic.Items.AddRange(New Object() {"All'esterno", "In centrale termica", "In ambiente riscaldato"})
        Me.cboUbic.Location = New System.Drawing.Point(239, 197)
        Me.cboUbic.Name = "cboUbic"
        Me.cboUbic.Size = New System.Drawing.Size(170, 21)
        Me.cboUbic.TabIndex = 122
        '
        'txtCatasto
        '
        Me.txtCatasto.Location = New System.Drawing.Point(348, 72)
        Me.txtCatasto.Name = "txtCatasto"
        Me.txtCatasto.Size = New System.Drawing.Size(80, 20)
        Me.txtCatasto.TabIndex = 151
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(218, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 26)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Codice catasto regionale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "impianti termici"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(141, 72)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 149
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(32, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 13)
        Me.Label10.TabIndex = 148
        Me.Label10.Text = "Anno di installazione"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmTeleRiscProg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 380)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCatasto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.cboUbic)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkKss)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.lblEtaGn)
        Me.Controls.Add(Me.txtPhiPn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblPhiPn)
        Me.Controls.Add(Me.grpKss)
        Me.Controls.Add(Me.btnAnn)
        Me.Controls.Add(Me.btnOK)
        Me.Icon = My.Resources.Resources.leto
        Me.Name = "FrmTeleRiscProg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teleriscaldamento"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpKss.ResumeLayout(False)
        Me.grpKss.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlProtocollo.ResumeLayout(False)
        Me.pnlProtocollo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtPhiPn As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPhiPn As System.Windows.Forms.Label
    Friend WithEvents txtKss As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents lblEtaGn As System.Windows.Forms.Label
    Friend WithEvents txtFpRen As System.Windows.Forms.TextBox
    Friend WithEvents btnAnn As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtBsurr0 As System.Windows.Forms.RadioButton
    Friend WithEvents txtThetaW As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbtBsurr1 As System.Windows.Forms.RadioButton
    Friend WithEvents grpKss As System.Windows.Forms.GroupBox
    Friend WithEvents chkKss As System.Windows.Forms.CheckBox
    Friend WithEvents txtFpNren As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents cboUbic As System.Windows.Forms.ComboBox
    Friend WithEvents txtCatasto As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAnno As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlProtocollo As Panel
    Friend WithEvents txbProtocollo As TextBox
    Friend WithEvents Label124 As Label
    Friend WithEvents rbnCertifEPno As RadioButton
    Friend WithEvents rbnCertifEPsi As RadioButton
    Friend WithEvents Label123 As Label
End Class
