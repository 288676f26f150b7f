<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAuxDistr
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
        Me.pnlAria = New System.Windows.Forms.Panel
        Me.lblPhiAr = New System.Windows.Forms.Label
        Me.txtEtaAr = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtHar = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtVar = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cboBtrif = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTV = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAngPhi = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtI = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtWaux = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.cboFv = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.pnlAcqua = New System.Windows.Forms.Panel
        Me.lblEtaAc = New System.Windows.Forms.Label
        Me.lblPhiAc = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtHac = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtVac = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDescr = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.chkBcalcEta = New System.Windows.Forms.CheckBox
        Me.pnlMis = New System.Windows.Forms.Panel
        Me.cboFvAria = New System.Windows.Forms.ComboBox
        Me.pnlAria.SuspendLayout()
        Me.pnlAcqua.SuspendLayout()
        Me.pnlMis.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlAria
        '
        Me.pnlAria.Controls.Add(Me.lblPhiAr)
        Me.pnlAria.Controls.Add(Me.txtEtaAr)
        Me.pnlAria.Controls.Add(Me.Label37)
        Me.pnlAria.Controls.Add(Me.Label38)
        Me.pnlAria.Controls.Add(Me.Label39)
        Me.pnlAria.Controls.Add(Me.Label40)
        Me.pnlAria.Controls.Add(Me.txtHar)
        Me.pnlAria.Controls.Add(Me.Label41)
        Me.pnlAria.Controls.Add(Me.Label42)
        Me.pnlAria.Controls.Add(Me.txtVar)
        Me.pnlAria.Controls.Add(Me.Label43)
        Me.pnlAria.Location = New System.Drawing.Point(30, 126)
        Me.pnlAria.Name = "pnlAria"
        Me.pnlAria.Size = New System.Drawing.Size(300, 125)
        Me.pnlAria.TabIndex = 17
        Me.pnlAria.Visible = False
        '
        'lblPhiAr
        '
        Me.lblPhiAr.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhiAr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPhiAr.Location = New System.Drawing.Point(167, 67)
        Me.lblPhiAr.Name = "lblPhiAr"
        Me.lblPhiAr.Size = New System.Drawing.Size(50, 20)
        Me.lblPhiAr.TabIndex = 11
        Me.lblPhiAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEtaAr
        '
        Me.txtEtaAr.Location = New System.Drawing.Point(167, 98)
        Me.txtEtaAr.Name = "txtEtaAr"
        Me.txtEtaAr.Size = New System.Drawing.Size(50, 20)
        Me.txtEtaAr.TabIndex = 10
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(2, 101)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(163, 13)
        Me.Label37.TabIndex = 9
        Me.Label37.Text = "Rendimento dell'elettroventilatore"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(223, 71)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(18, 13)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "W"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(108, 43)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 13)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "Pressione"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(223, 43)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 13)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "mm c.a."
        '
        'txtHar
        '
        Me.txtHar.Location = New System.Drawing.Point(167, 40)
        Me.txtHar.Name = "txtHar"
        Me.txtHar.Size = New System.Drawing.Size(50, 20)
        Me.txtHar.TabIndex = 4
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(69, 71)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(92, 13)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "Potenza aeraulica"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(223, 14)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(28, 13)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "m³/s"
        '
        'txtVar
        '
        Me.txtVar.Location = New System.Drawing.Point(167, 11)
        Me.txtVar.Name = "txtVar"
        Me.txtVar.Size = New System.Drawing.Size(50, 20)
        Me.txtVar.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(92, 14)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(69, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Portata d'aria"
        '
        'cboBtrif
        '
        Me.cboBtrif.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBtrif.FormattingEnabled = True
        Me.cboBtrif.Items.AddRange(New Object() {"Motore elettrico monofase", "Motore elettrico trifase"})
        Me.cboBtrif.Location = New System.Drawing.Point(124, 15)
        Me.cboBtrif.Name = "cboBtrif"
        Me.cboBtrif.Size = New System.Drawing.Size(152, 21)
        Me.cboBtrif.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 26)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Angolo di sfasamento" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tra tensione e corrente"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTV
        '
        Me.txtTV.Location = New System.Drawing.Point(167, 42)
        Me.txtTV.Name = "txtTV"
        Me.txtTV.Size = New System.Drawing.Size(50, 20)
        Me.txtTV.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(223, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "°"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(223, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "V"
        '
        'txtAngPhi
        '
        Me.txtAngPhi.Location = New System.Drawing.Point(167, 97)
        Me.txtAngPhi.Name = "txtAngPhi"
        Me.txtAngPhi.Size = New System.Drawing.Size(50, 20)
        Me.txtAngPhi.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(110, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Tensione"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(223, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "A"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(70, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 26)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Intensità di " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "corrente assorbita"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtI
        '
        Me.txtI.Location = New System.Drawing.Point(167, 68)
        Me.txtI.Name = "txtI"
        Me.txtI.Size = New System.Drawing.Size(50, 20)
        Me.txtI.TabIndex = 14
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
        Me.cboFv.Items.AddRange(New Object() {"Funzionamento continuo a portata costante", "Funzionamento intermittente o portata variabile"})
        Me.cboFv.Location = New System.Drawing.Point(154, 76)
        Me.cboFv.Name = "cboFv"
        Me.cboFv.Size = New System.Drawing.Size(213, 21)
        Me.cboFv.TabIndex = 13
        Me.cboFv.Tag = "0"
        Me.cboFv.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(32, 79)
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
        Me.pnlAcqua.Location = New System.Drawing.Point(30, 126)
        Me.pnlAcqua.Name = "pnlAcqua"
        Me.pnlAcqua.Size = New System.Drawing.Size(300, 125)
        Me.pnlAcqua.TabIndex = 16
        Me.pnlAcqua.Visible = False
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
        Me.Label29.Location = New System.Drawing.Point(223, 14)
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
        Me.Label28.Location = New System.Drawing.Point(79, 14)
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
        Me.txtDescr.Size = New System.Drawing.Size(332, 20)
        Me.txtDescr.TabIndex = 22
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(352, 146)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 23
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(352, 199)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me.btnAnnulla.TabIndex = 24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'chkBcalcEta
        '
        Me.chkBcalcEta.AutoSize = True
        Me.chkBcalcEta.Location = New System.Drawing.Point(277, 271)
        Me.chkBcalcEta.Name = "chkBcalcEta"
        Me.chkBcalcEta.Size = New System.Drawing.Size(163, 30)
        Me.chkBcalcEta.TabIndex = 14
        Me.chkBcalcEta.Text = "Calcola potenza elettrica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "da misure elettriche in campo"
        Me.chkBcalcEta.UseVisualStyleBackColor = True
        Me.chkBcalcEta.Visible = False
        '
        'pnlMis
        '
        Me.pnlMis.Controls.Add(Me.Label6)
        Me.pnlMis.Controls.Add(Me.cboBtrif)
        Me.pnlMis.Controls.Add(Me.Label7)
        Me.pnlMis.Controls.Add(Me.Label2)
        Me.pnlMis.Controls.Add(Me.txtAngPhi)
        Me.pnlMis.Controls.Add(Me.Label3)
        Me.pnlMis.Controls.Add(Me.Label8)
        Me.pnlMis.Controls.Add(Me.txtTV)
        Me.pnlMis.Controls.Add(Me.Label9)
        Me.pnlMis.Controls.Add(Me.txtI)
        Me.pnlMis.Location = New System.Drawing.Point(30, 126)
        Me.pnlMis.Name = "pnlMis"
        Me.pnlMis.Size = New System.Drawing.Size(300, 125)
        Me.pnlMis.TabIndex = 25
        Me.pnlMis.Visible = False
        '
        'cboFvAria
        '
        Me.cboFvAria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFvAria.FormattingEnabled = True
        Me.cboFvAria.Items.AddRange(New Object() {"Ventilatore a funzionamento continuo", "Ventilatore a funzionamento discontinuo"})
        Me.cboFvAria.Location = New System.Drawing.Point(154, 76)
        Me.cboFvAria.Name = "cboFvAria"
        Me.cboFvAria.Size = New System.Drawing.Size(213, 21)
        Me.cboFvAria.TabIndex = 26
        Me.cboFvAria.Tag = "1"
        Me.cboFvAria.Visible = False
        '
        'frmAuxDistr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 317)
        Me.Controls.Add(Me.chkBcalcEta)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtWaux)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.cboFv)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.cboFvAria)
        Me.Controls.Add(Me.pnlAria)
        Me.Controls.Add(Me.pnlAcqua)
        Me.Controls.Add(Me.pnlMis)
        Me.Name = "frmAuxDistr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ausiliari della distribuzione"
        Me.pnlAria.ResumeLayout(False)
        Me.pnlAria.PerformLayout()
        Me.pnlAcqua.ResumeLayout(False)
        Me.pnlAcqua.PerformLayout()
        Me.pnlMis.ResumeLayout(False)
        Me.pnlMis.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlAria As System.Windows.Forms.Panel
    Friend WithEvents lblPhiAr As System.Windows.Forms.Label
    Friend WithEvents txtEtaAr As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtHar As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtVar As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtWaux As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboFv As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents pnlAcqua As System.Windows.Forms.Panel
    Friend WithEvents lblEtaAc As System.Windows.Forms.Label
    Friend WithEvents lblPhiAc As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtHac As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtVac As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAngPhi As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtI As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTV As System.Windows.Forms.TextBox
    Friend WithEvents cboBtrif As System.Windows.Forms.ComboBox
    Friend WithEvents chkBcalcEta As System.Windows.Forms.CheckBox
    Friend WithEvents pnlMis As System.Windows.Forms.Panel
    Friend WithEvents cboFvAria As System.Windows.Forms.ComboBox
End Class
