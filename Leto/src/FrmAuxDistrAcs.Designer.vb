<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAuxDistrAcs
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
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtWaux = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboFv = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlAcqua = New System.Windows.Forms.Panel()
        Me.lblEtaAc = New System.Windows.Forms.Label()
        Me.lblPhiAc = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtHac = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtVac = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.cboTipoPo = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pnlFunz = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPhiSc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlPhiSc = New System.Windows.Forms.Panel()
        Me.pnlGen = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboGen = New System.Windows.Forms.ComboBox()
        Me.pnlAcqua.SuspendLayout()
        Me.pnlFunz.SuspendLayout()
        Me.pnlPhiSc.SuspendLayout()
        Me.pnlGen.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(253, 275)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(18, 13)
        Me.Label34.TabIndex = 20
        Me.Label34.Text = "W"
        '
        'txtWaux
        '
        Me.txtWaux.Location = New System.Drawing.Point(197, 272)
        Me.txtWaux.Name = "txtWaux"
        Me.txtWaux.Size = New System.Drawing.Size(50, 20)
        Me.txtWaux.TabIndex = 19
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(105, 275)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(86, 13)
        Me.Label36.TabIndex = 18
        Me.Label36.Text = "Potenza elettrica"
        '
        'cboFv
        '
        Me.cboFv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFv.FormattingEnabled = True
        Me.cboFv.Items.AddRange(New Object() {"Attivazione continua", "Dispositivo a tempo", "Dispositivo basato sulla lettura della temperatura"})
        Me.cboFv.Location = New System.Drawing.Point(119, 8)
        Me.cboFv.Name = "cboFv"
        Me.cboFv.Size = New System.Drawing.Size(255, 21)
        Me.cboFv.TabIndex = 13
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(2, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(111, 13)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "Tipo di funzionamento"
        '
        'pnlAcqua
        '
        Me.pnlAcqua.Controls.Add(Me.lblEtaAc)
        Me.pnlAcqua.Controls.Add(Me.lblPhiAc)
        Me.pnlAcqua.Controls.Add(Me.Label35)
        Me.pnlAcqua.Controls.Add(Me.Label32)
        Me.pnlAcqua.Controls.Add(Me.Label33)
        Me.pnlAcqua.Controls.Add(Me.Label30)
        Me.pnlAcqua.Controls.Add(Me.txtHac)
        Me.pnlAcqua.Controls.Add(Me.Label31)
        Me.pnlAcqua.Controls.Add(Me.Label29)
        Me.pnlAcqua.Controls.Add(Me.txtVac)
        Me.pnlAcqua.Controls.Add(Me.Label28)
        Me.pnlAcqua.Location = New System.Drawing.Point(30, 140)
        Me.pnlAcqua.Name = "pnlAcqua"
        Me.pnlAcqua.Size = New System.Drawing.Size(276, 125)
        Me.pnlAcqua.TabIndex = 16
        '
        'lblEtaAc
        '
        Me.lblEtaAc.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtaAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtaAc.Location = New System.Drawing.Point(167, 97)
        Me.lblEtaAc.Name = "lblEtaAc"
        Me.lblEtaAc.Size = New System.Drawing.Size(50, 20)
        Me.lblEtaAc.TabIndex = 13
        Me.lblEtaAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhiAc
        '
        Me.lblPhiAc.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhiAc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPhiAc.Location = New System.Drawing.Point(167, 67)
        Me.lblPhiAc.Name = "lblPhiAc"
        Me.lblPhiAc.Size = New System.Drawing.Size(50, 20)
        Me.lblPhiAc.TabIndex = 12
        Me.lblPhiAc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(37, 101)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(124, 13)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "Rendimento della pompa"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(223, 71)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(18, 13)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "W"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(101, 43)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 13)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Prevalenza"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(223, 43)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 13)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "m"
        '
        'txtHac
        '
        Me.txtHac.Location = New System.Drawing.Point(167, 40)
        Me.txtHac.Name = "txtHac"
        Me.txtHac.Size = New System.Drawing.Size(50, 20)
        Me.txtHac.TabIndex = 4
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(73, 71)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(88, 13)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "Potenza idraulica"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(223, 15)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "dm³/h"
        '
        'txtVac
        '
        Me.txtVac.Location = New System.Drawing.Point(167, 11)
        Me.txtVac.Name = "txtVac"
        Me.txtVac.Size = New System.Drawing.Size(50, 20)
        Me.txtVac.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(79, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(82, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Portata d'acqua"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Descrizione"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(35, 34)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(364, 20)
        Me.txtDescr.TabIndex = 22
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(442, 23)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 23
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(528, 23)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'cboTipoPo
        '
        Me.cboTipoPo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoPo.DropDownWidth = 59
        Me.cboTipoPo.FormattingEnabled = True
        Me.cboTipoPo.Items.AddRange(New Object() {"Pompa di ricircolo", "Pompa di circolazione dell'accumulo"})
        Me.cboTipoPo.Location = New System.Drawing.Point(144, 76)
        Me.cboTipoPo.Name = "cboTipoPo"
        Me.cboTipoPo.Size = New System.Drawing.Size(255, 21)
        Me.cboTipoPo.TabIndex = 26
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(64, 79)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 13)
        Me.Label27.TabIndex = 25
        Me.Label27.Text = "Tipo di pompa"
        '
        'pnlFunz
        '
        Me.pnlFunz.Controls.Add(Me.Label25)
        Me.pnlFunz.Controls.Add(Me.cboFv)
        Me.pnlFunz.Location = New System.Drawing.Point(25, 105)
        Me.pnlFunz.Name = "pnlFunz"
        Me.pnlFunz.Size = New System.Drawing.Size(389, 35)
        Me.pnlFunz.TabIndex = 27
        Me.pnlFunz.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(204, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "W"
        '
        'txtPhiSc
        '
        Me.txtPhiSc.Location = New System.Drawing.Point(148, 4)
        Me.txtPhiSc.Name = "txtPhiSc"
        Me.txtPhiSc.Size = New System.Drawing.Size(50, 20)
        Me.txtPhiSc.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Potenza dello scambiatore"
        '
        'pnlPhiSc
        '
        Me.pnlPhiSc.Controls.Add(Me.Label2)
        Me.pnlPhiSc.Controls.Add(Me.txtPhiSc)
        Me.pnlPhiSc.Controls.Add(Me.Label3)
        Me.pnlPhiSc.Location = New System.Drawing.Point(49, 303)
        Me.pnlPhiSc.Name = "pnlPhiSc"
        Me.pnlPhiSc.Size = New System.Drawing.Size(270, 32)
        Me.pnlPhiSc.TabIndex = 31
        '
        'pnlGen
        '
        Me.pnlGen.Controls.Add(Me.Label4)
        Me.pnlGen.Controls.Add(Me.cboGen)
        Me.pnlGen.Location = New System.Drawing.Point(25, 105)
        Me.pnlGen.Name = "pnlGen"
        Me.pnlGen.Size = New System.Drawing.Size(389, 35)
        Me.pnlGen.TabIndex = 32
        Me.pnlGen.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(53, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Generatore"
        '
        'cboGen
        '
        Me.cboGen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGen.FormattingEnabled = True
        Me.cboGen.Location = New System.Drawing.Point(119, 8)
        Me.cboGen.Name = "cboGen"
        Me.cboGen.Size = New System.Drawing.Size(255, 21)
        Me.cboGen.TabIndex = 13
        '
        'FrmAuxDistrAcs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(620, 345)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlGen)
        Me.Controls.Add(Me.pnlPhiSc)
        Me.Controls.Add(Me.cboTipoPo)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtWaux)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.pnlAcqua)
        Me.Controls.Add(Me.pnlFunz)
        Me.Name = "FrmAuxDistrAcs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ausiliari della distribuzione"
        Me.pnlAcqua.ResumeLayout(False)
        Me.pnlAcqua.PerformLayout()
        Me.pnlFunz.ResumeLayout(False)
        Me.pnlFunz.PerformLayout()
        Me.pnlPhiSc.ResumeLayout(False)
        Me.pnlPhiSc.PerformLayout()
        Me.pnlGen.ResumeLayout(False)
        Me.pnlGen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label34 As Label
    Friend WithEvents txtWaux As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents cboFv As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents pnlAcqua As Panel
    Friend WithEvents lblEtaAc As Label
    Friend WithEvents lblPhiAc As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents txtHac As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents txtVac As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtDescr As TextBox
    Friend WithEvents btnOK As Button
    Friend WithEvents btnAnnulla As Button
    Friend WithEvents cboTipoPo As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents pnlFunz As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPhiSc As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents pnlPhiSc As Panel
    Friend WithEvents pnlGen As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents cboGen As ComboBox
End Class
