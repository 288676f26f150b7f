<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPW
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPW))
        Me.lblTempo = New System.Windows.Forms.Label()
        Me.BtnDemo = New System.Windows.Forms.Button()
        Me.txtSN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPW = New System.Windows.Forms.TextBox()
        Me.BtnSocio = New System.Windows.Forms.Button()
        Me.PnlCod = New System.Windows.Forms.Panel()
        Me.PnlAzienda = New System.Windows.Forms.Panel()
        Me.lnkMail1 = New System.Windows.Forms.LinkLabel()
        Me.lblAzienda = New System.Windows.Forms.Label()
        Me.PnlStudenti = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblStudenti = New System.Windows.Forms.Label()
        Me.PnlTepCod = New System.Windows.Forms.Panel()
        Me.LnkMailTep = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lnkFAQ = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PnlPsw = New System.Windows.Forms.Panel()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPsw = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PnlTepPsw2 = New System.Windows.Forms.Panel()
        Me.LnkTepInfo = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PnlTepPsw1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PnlZenvozoPsw2 = New System.Windows.Forms.Panel()
        Me.lnkAttivaz = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PnlZenvozoPsw1 = New System.Windows.Forms.Panel()
        Me.lblSocio = New System.Windows.Forms.Label()
        Me.BtnAttiv = New System.Windows.Forms.Button()
        Me.BtnAnnulla = New System.Windows.Forms.Button()
        Me.PnlLicenza = New System.Windows.Forms.Panel()
        Me.BtnDisatt = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ChkAccetto2 = New System.Windows.Forms.CheckBox()
        Me.ChkAccetto1 = New System.Windows.Forms.CheckBox()
        Me.PnlZenvozoLicenza = New System.Windows.Forms.Panel()
        Me.LnkLicenzaZenvozo = New System.Windows.Forms.LinkLabel()
        Me.LblLicenzaZenvozo = New System.Windows.Forms.Label()
        Me.PnlTepLicenza = New System.Windows.Forms.Panel()
        Me.LnkLicenzaTep = New System.Windows.Forms.LinkLabel()
        Me.LblLicenzaTep = New System.Windows.Forms.Label()
        Me.BtnStudenti = New System.Windows.Forms.Button()
        Me.BtnTEP = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.BtnAzienda = New System.Windows.Forms.Button()
        Me.PnlCod.SuspendLayout()
        Me.PnlAzienda.SuspendLayout()
        Me.PnlStudenti.SuspendLayout()
        Me.PnlTepCod.SuspendLayout()
        Me.PnlPsw.SuspendLayout()
        Me.PnlTepPsw2.SuspendLayout()
        Me.PnlTepPsw1.SuspendLayout()
        Me.PnlZenvozoPsw2.SuspendLayout()
        Me.PnlZenvozoPsw1.SuspendLayout()
        Me.PnlLicenza.SuspendLayout()
        Me.PnlZenvozoLicenza.SuspendLayout()
        Me.PnlTepLicenza.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTempo
        '
        Me.lblTempo.AutoSize = True
        Me.lblTempo.Location = New System.Drawing.Point(24, 26)
        Me.lblTempo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTempo.Name = "lblTempo"
        Me.lblTempo.Size = New System.Drawing.Size(52, 16)
        Me.lblTempo.TabIndex = 0
        Me.lblTempo.Text = "Tempo"
        '
        'BtnDemo
        '
        Me.BtnDemo.Location = New System.Drawing.Point(27, 80)
        Me.BtnDemo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDemo.Name = "BtnDemo"
        Me.BtnDemo.Size = New System.Drawing.Size(170, 60)
        Me.BtnDemo.TabIndex = 0
        Me.BtnDemo.Text = "Versione DEMO"
        Me.BtnDemo.UseVisualStyleBackColor = True
        '
        'txtSN
        '
        Me.txtSN.Location = New System.Drawing.Point(191, 145)
        Me.txtSN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.ReadOnly = True
        Me.txtSN.Size = New System.Drawing.Size(239, 22)
        Me.txtSN.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(71, 148)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Codice macchina"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(65, 178)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Codice attivazione"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPW
        '
        Me.txtPW.Location = New System.Drawing.Point(191, 175)
        Me.txtPW.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPW.Name = "txtPW"
        Me.txtPW.Size = New System.Drawing.Size(239, 22)
        Me.txtPW.TabIndex = 2
        '
        'BtnSocio
        '
        Me.BtnSocio.Location = New System.Drawing.Point(27, 176)
        Me.BtnSocio.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSocio.Name = "BtnSocio"
        Me.BtnSocio.Size = New System.Drawing.Size(170, 60)
        Me.BtnSocio.TabIndex = 1
        Me.BtnSocio.Text = "Socio ZENVOZO Individuale"
        Me.BtnSocio.UseVisualStyleBackColor = True
        '
        'PnlCod
        '
        Me.PnlCod.Controls.Add(Me.PnlAzienda)
        Me.PnlCod.Controls.Add(Me.Label2)
        Me.PnlCod.Controls.Add(Me.txtPW)
        Me.PnlCod.Controls.Add(Me.Label1)
        Me.PnlCod.Controls.Add(Me.txtSN)
        Me.PnlCod.Controls.Add(Me.PnlStudenti)
        Me.PnlCod.Controls.Add(Me.PnlTepCod)
        Me.PnlCod.Location = New System.Drawing.Point(303, 123)
        Me.PnlCod.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlCod.Name = "PnlCod"
        Me.PnlCod.Size = New System.Drawing.Size(494, 225)
        Me.PnlCod.TabIndex = 26
        Me.PnlCod.Visible = False
        '
        'PnlAzienda
        '
        Me.PnlAzienda.Controls.Add(Me.lnkMail1)
        Me.PnlAzienda.Controls.Add(Me.lblAzienda)
        Me.PnlAzienda.Location = New System.Drawing.Point(2, 5)
        Me.PnlAzienda.Name = "PnlAzienda"
        Me.PnlAzienda.Size = New System.Drawing.Size(489, 132)
        Me.PnlAzienda.TabIndex = 33
        '
        'lnkMail1
        '
        Me.lnkMail1.AutoSize = True
        Me.lnkMail1.BackColor = System.Drawing.Color.Transparent
        Me.lnkMail1.Location = New System.Drawing.Point(5, 56)
        Me.lnkMail1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkMail1.Name = "lnkMail1"
        Me.lnkMail1.Size = New System.Drawing.Size(102, 16)
        Me.lnkMail1.TabIndex = 32
        Me.lnkMail1.TabStop = True
        Me.lnkMail1.Text = "software@association.example"
        '
        'lblAzienda
        '
        Me.lblAzienda.Location = New System.Drawing.Point(6, 8)
        Me.lblAzienda.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAzienda.Name = "lblAzienda"
        Me.lblAzienda.Size = New System.Drawing.Size(478, 113)
        Me.lblAzienda.TabIndex = 31
        Me.lblAzienda.Text = resources.GetString("lblAzienda.Text")
        '
        'PnlStudenti
        '
        Me.PnlStudenti.Controls.Add(Me.LinkLabel1)
        Me.PnlStudenti.Controls.Add(Me.lblStudenti)
        Me.PnlStudenti.Location = New System.Drawing.Point(2, 5)
        Me.PnlStudenti.Name = "PnlStudenti"
        Me.PnlStudenti.Size = New System.Drawing.Size(489, 97)
        Me.PnlStudenti.TabIndex = 34
        Me.PnlStudenti.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(116, 72)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(79, 16)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Educational"
        '
        'lblStudenti
        '
        Me.lblStudenti.Location = New System.Drawing.Point(6, 8)
        Me.lblStudenti.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStudenti.Name = "lblStudenti"
        Me.lblStudenti.Size = New System.Drawing.Size(478, 88)
        Me.lblStudenti.TabIndex = 8
        Me.lblStudenti.Text = resources.GetString("lblStudenti.Text")
        '
        'PnlTepCod
        '
        Me.PnlTepCod.Controls.Add(Me.LnkMailTep)
        Me.PnlTepCod.Controls.Add(Me.Label3)
        Me.PnlTepCod.Location = New System.Drawing.Point(2, 5)
        Me.PnlTepCod.Name = "PnlTepCod"
        Me.PnlTepCod.Size = New System.Drawing.Size(489, 97)
        Me.PnlTepCod.TabIndex = 35
        Me.PnlTepCod.Visible = False
        '
        'LnkMailTep
        '
        Me.LnkMailTep.AutoSize = True
        Me.LnkMailTep.Location = New System.Drawing.Point(8, 24)
        Me.LnkMailTep.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LnkMailTep.Name = "LnkMailTep"
        Me.LnkMailTep.Size = New System.Drawing.Size(114, 16)
        Me.LnkMailTep.TabIndex = 33
        Me.LnkMailTep.TabStop = True
        Me.LnkMailTep.Text = "software@partner.example"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(478, 82)
        Me.Label3.TabIndex = 8
        '
        'lnkFAQ
        '
        Me.lnkFAQ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkFAQ.AutoSize = True
        Me.lnkFAQ.Location = New System.Drawing.Point(261, 8)
        Me.lnkFAQ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkFAQ.Name = "lnkFAQ"
        Me.lnkFAQ.Size = New System.Drawing.Size(26, 16)
        Me.lnkFAQ.TabIndex = 8
        Me.lnkFAQ.TabStop = True
        Me.lnkFAQ.Text = "qui"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 8)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(288, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "In caso di problemi consulta le nostre FAQ qui  ."
        '
        'PnlPsw
        '
        Me.PnlPsw.Controls.Add(Me.txtUser)
        Me.PnlPsw.Controls.Add(Me.Label12)
        Me.PnlPsw.Controls.Add(Me.txtPsw)
        Me.PnlPsw.Controls.Add(Me.Label13)
        Me.PnlPsw.Controls.Add(Me.PnlTepPsw2)
        Me.PnlPsw.Controls.Add(Me.PnlTepPsw1)
        Me.PnlPsw.Controls.Add(Me.PnlZenvozoPsw2)
        Me.PnlPsw.Controls.Add(Me.PnlZenvozoPsw1)
        Me.PnlPsw.Location = New System.Drawing.Point(303, 123)
        Me.PnlPsw.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlPsw.Name = "PnlPsw"
        Me.PnlPsw.Size = New System.Drawing.Size(494, 225)
        Me.PnlPsw.TabIndex = 29
        Me.PnlPsw.Visible = False
        '
        'txtUser
        '
        Me.txtUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUser.Location = New System.Drawing.Point(179, 60)
        Me.txtUser.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(239, 22)
        Me.txtUser.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(103, 94)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 16)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Password"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPsw
        '
        Me.txtPsw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPsw.Location = New System.Drawing.Point(179, 91)
        Me.txtPsw.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPsw.Name = "txtPsw"
        Me.txtPsw.Size = New System.Drawing.Size(239, 22)
        Me.txtPsw.TabIndex = 1
        Me.txtPsw.UseSystemPasswordChar = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(125, 63)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 16)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "E-mail"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PnlTepPsw2
        '
        Me.PnlTepPsw2.Controls.Add(Me.LnkTepInfo)
        Me.PnlTepPsw2.Controls.Add(Me.Label4)
        Me.PnlTepPsw2.Location = New System.Drawing.Point(2, 131)
        Me.PnlTepPsw2.Name = "PnlTepPsw2"
        Me.PnlTepPsw2.Size = New System.Drawing.Size(489, 70)
        Me.PnlTepPsw2.TabIndex = 34
        '
        'LnkTepInfo
        '
        Me.LnkTepInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnkTepInfo.AutoSize = True
        Me.LnkTepInfo.Location = New System.Drawing.Point(438, 26)
        Me.LnkTepInfo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LnkTepInfo.Name = "LnkTepInfo"
        Me.LnkTepInfo.Size = New System.Drawing.Size(26, 16)
        Me.LnkTepInfo.TabIndex = 32
        Me.LnkTepInfo.TabStop = True
        Me.LnkTepInfo.Text = "qui"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(6, 26)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(476, 41)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Per monitorare le tue attivazioni accedi all'area riservata del sito Partner da qui  ." &
    ""
        '
        'PnlTepPsw1
        '
        Me.PnlTepPsw1.Controls.Add(Me.Label5)
        Me.PnlTepPsw1.Location = New System.Drawing.Point(2, 5)
        Me.PnlTepPsw1.Name = "PnlTepPsw1"
        Me.PnlTepPsw1.Size = New System.Drawing.Size(489, 48)
        Me.PnlTepPsw1.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(6, 8)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(476, 32)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Inserisci le credenziali usate per registrarti al sito Partner (per l'attivazione è ne" &
    "cessaria una connessione attiva a internet)."
        '
        'PnlZenvozoPsw2
        '
        Me.PnlZenvozoPsw2.Controls.Add(Me.lnkAttivaz)
        Me.PnlZenvozoPsw2.Controls.Add(Me.Label14)
        Me.PnlZenvozoPsw2.Controls.Add(Me.lnkFAQ)
        Me.PnlZenvozoPsw2.Controls.Add(Me.Label6)
        Me.PnlZenvozoPsw2.Location = New System.Drawing.Point(2, 131)
        Me.PnlZenvozoPsw2.Name = "PnlZenvozoPsw2"
        Me.PnlZenvozoPsw2.Size = New System.Drawing.Size(489, 70)
        Me.PnlZenvozoPsw2.TabIndex = 33
        '
        'lnkAttivaz
        '
        Me.lnkAttivaz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkAttivaz.AutoSize = True
        Me.lnkAttivaz.Location = New System.Drawing.Point(442, 26)
        Me.lnkAttivaz.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkAttivaz.Name = "lnkAttivaz"
        Me.lnkAttivaz.Size = New System.Drawing.Size(26, 16)
        Me.lnkAttivaz.TabIndex = 32
        Me.lnkAttivaz.TabStop = True
        Me.lnkAttivaz.Text = "qui"
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 26)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(469, 16)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Per monitorare le tue attivazioni accedi all'area riservata del sito ZENVOZO da qui " &
    " ."
        '
        'PnlZenvozoPsw1
        '
        Me.PnlZenvozoPsw1.Controls.Add(Me.lblSocio)
        Me.PnlZenvozoPsw1.Location = New System.Drawing.Point(2, 5)
        Me.PnlZenvozoPsw1.Name = "PnlZenvozoPsw1"
        Me.PnlZenvozoPsw1.Size = New System.Drawing.Size(489, 48)
        Me.PnlZenvozoPsw1.TabIndex = 31
        '
        'lblSocio
        '
        Me.lblSocio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSocio.Location = New System.Drawing.Point(6, 8)
        Me.lblSocio.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSocio.Name = "lblSocio"
        Me.lblSocio.Size = New System.Drawing.Size(478, 32)
        Me.lblSocio.TabIndex = 5
        Me.lblSocio.Text = "Inserisci le credenziali usate per registrarti al sito ZENVOZO come Socio Individuale" &
    " (per l'attivazione è necessaria una connessione attiva a internet)."
        '
        'BtnAttiv
        '
        Me.BtnAttiv.Location = New System.Drawing.Point(111, 225)
        Me.BtnAttiv.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAttiv.Name = "BtnAttiv"
        Me.BtnAttiv.Size = New System.Drawing.Size(132, 40)
        Me.BtnAttiv.TabIndex = 2
        Me.BtnAttiv.Text = "Attiva"
        Me.BtnAttiv.UseVisualStyleBackColor = True
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.Location = New System.Drawing.Point(27, 560)
        Me.BtnAnnulla.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(170, 60)
        Me.BtnAnnulla.TabIndex = 5
        Me.BtnAnnulla.Text = "Annulla"
        Me.BtnAnnulla.UseVisualStyleBackColor = True
        '
        'PnlLicenza
        '
        Me.PnlLicenza.Controls.Add(Me.BtnDisatt)
        Me.PnlLicenza.Controls.Add(Me.Label9)
        Me.PnlLicenza.Controls.Add(Me.ChkAccetto2)
        Me.PnlLicenza.Controls.Add(Me.ChkAccetto1)
        Me.PnlLicenza.Controls.Add(Me.BtnAttiv)
        Me.PnlLicenza.Controls.Add(Me.PnlZenvozoLicenza)
        Me.PnlLicenza.Controls.Add(Me.PnlTepLicenza)
        Me.PnlLicenza.Location = New System.Drawing.Point(303, 355)
        Me.PnlLicenza.Name = "PnlLicenza"
        Me.PnlLicenza.Size = New System.Drawing.Size(494, 283)
        Me.PnlLicenza.TabIndex = 30
        Me.PnlLicenza.Visible = False
        '
        'BtnDisatt
        '
        Me.BtnDisatt.Location = New System.Drawing.Point(251, 225)
        Me.BtnDisatt.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDisatt.Name = "BtnDisatt"
        Me.BtnDisatt.Size = New System.Drawing.Size(132, 40)
        Me.BtnDisatt.TabIndex = 7
        Me.BtnDisatt.Text = "Disattiva"
        Me.BtnDisatt.UseVisualStyleBackColor = True
        Me.BtnDisatt.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(478, 65)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'ChkAccetto2
        '
        Me.ChkAccetto2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkAccetto2.AutoSize = True
        Me.ChkAccetto2.Location = New System.Drawing.Point(184, 182)
        Me.ChkAccetto2.Name = "ChkAccetto2"
        Me.ChkAccetto2.Size = New System.Drawing.Size(131, 20)
        Me.ChkAccetto2.TabIndex = 3
        Me.ChkAccetto2.Text = "Ho letto e accetto"
        Me.ChkAccetto2.UseVisualStyleBackColor = True
        '
        'ChkAccetto1
        '
        Me.ChkAccetto1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkAccetto1.AutoSize = True
        Me.ChkAccetto1.Location = New System.Drawing.Point(184, 72)
        Me.ChkAccetto1.Name = "ChkAccetto1"
        Me.ChkAccetto1.Size = New System.Drawing.Size(131, 20)
        Me.ChkAccetto1.TabIndex = 2
        Me.ChkAccetto1.Text = "Ho letto e accetto"
        Me.ChkAccetto1.UseVisualStyleBackColor = True
        '
        'PnlZenvozoLicenza
        '
        Me.PnlZenvozoLicenza.Controls.Add(Me.LnkLicenzaZenvozo)
        Me.PnlZenvozoLicenza.Controls.Add(Me.LblLicenzaZenvozo)
        Me.PnlZenvozoLicenza.Location = New System.Drawing.Point(2, 5)
        Me.PnlZenvozoLicenza.Name = "PnlZenvozoLicenza"
        Me.PnlZenvozoLicenza.Size = New System.Drawing.Size(489, 68)
        Me.PnlZenvozoLicenza.TabIndex = 35
        '
        'LnkLicenzaZenvozo
        '
        Me.LnkLicenzaZenvozo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnkLicenzaZenvozo.AutoSize = True
        Me.LnkLicenzaZenvozo.Location = New System.Drawing.Point(90, 24)
        Me.LnkLicenzaZenvozo.Name = "LnkLicenzaZenvozo"
        Me.LnkLicenzaZenvozo.Size = New System.Drawing.Size(199, 16)
        Me.LnkLicenzaZenvozo.TabIndex = 2
        Me.LnkLicenzaZenvozo.TabStop = True
        Me.LnkLicenzaZenvozo.Text = "Licenza d'uso dei software ZENVOZO"
        '
        'LblLicenzaZenvozo
        '
        Me.LblLicenzaZenvozo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLicenzaZenvozo.Location = New System.Drawing.Point(6, 8)
        Me.LblLicenzaZenvozo.Name = "LblLicenzaZenvozo"
        Me.LblLicenzaZenvozo.Size = New System.Drawing.Size(478, 49)
        Me.LblLicenzaZenvozo.TabIndex = 1
        Me.LblLicenzaZenvozo.Text = resources.GetString("LblLicenzaZenvozo.Text")
        '
        'PnlTepLicenza
        '
        Me.PnlTepLicenza.Controls.Add(Me.LnkLicenzaTep)
        Me.PnlTepLicenza.Controls.Add(Me.LblLicenzaTep)
        Me.PnlTepLicenza.Location = New System.Drawing.Point(2, 5)
        Me.PnlTepLicenza.Name = "PnlTepLicenza"
        Me.PnlTepLicenza.Size = New System.Drawing.Size(489, 68)
        Me.PnlTepLicenza.TabIndex = 34
        '
        'LnkLicenzaTep
        '
        Me.LnkLicenzaTep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnkLicenzaTep.AutoSize = True
        Me.LnkLicenzaTep.Location = New System.Drawing.Point(90, 24)
        Me.LnkLicenzaTep.Name = "LnkLicenzaTep"
        Me.LnkLicenzaTep.Size = New System.Drawing.Size(195, 16)
        Me.LnkLicenzaTep.TabIndex = 33
        Me.LnkLicenzaTep.TabStop = True
        Me.LnkLicenzaTep.Text = "Licenza d'uso dei software Partner"
        '
        'LblLicenzaTep
        '
        Me.LblLicenzaTep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLicenzaTep.Location = New System.Drawing.Point(6, 8)
        Me.LblLicenzaTep.Name = "LblLicenzaTep"
        Me.LblLicenzaTep.Size = New System.Drawing.Size(478, 32)
        Me.LblLicenzaTep.TabIndex = 8
        Me.LblLicenzaTep.Text = "L'Utente dichiara di avere preso attenta visione delle condizioni generali indicat" &
    "e nella Licenza d'uso dei software Partner  e di accettarle integralmente."
        '
        'BtnStudenti
        '
        Me.BtnStudenti.Location = New System.Drawing.Point(27, 368)
        Me.BtnStudenti.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnStudenti.Name = "BtnStudenti"
        Me.BtnStudenti.Size = New System.Drawing.Size(170, 60)
        Me.BtnStudenti.TabIndex = 3
        Me.BtnStudenti.Text = "Studenti"
        Me.BtnStudenti.UseVisualStyleBackColor = True
        '
        'BtnTEP
        '
        Me.BtnTEP.Location = New System.Drawing.Point(27, 464)
        Me.BtnTEP.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTEP.Name = "BtnTEP"
        Me.BtnTEP.Size = New System.Drawing.Size(170, 60)
        Me.BtnTEP.TabIndex = 4
        Me.BtnTEP.Text = "Sito Partner srl"
        Me.BtnTEP.UseVisualStyleBackColor = True
        '
        'lblTitolo
        '
        Me.lblTitolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitolo.AutoSize = True
        Me.lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.Location = New System.Drawing.Point(311, 102)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(269, 16)
        Me.lblTitolo.TabIndex = 8
        Me.lblTitolo.Text = "Attivazione versione DEMO (30 giorni)"
        '
        'BtnAzienda
        '
        Me.BtnAzienda.Location = New System.Drawing.Point(27, 271)
        Me.BtnAzienda.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAzienda.Name = "BtnAzienda"
        Me.BtnAzienda.Size = New System.Drawing.Size(170, 60)
        Me.BtnAzienda.TabIndex = 2
        Me.BtnAzienda.Text = "Socio ZENVOZO Azienda"
        Me.BtnAzienda.UseVisualStyleBackColor = True
        '
        'FrmPW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(837, 701)
        Me.Controls.Add(Me.lblTitolo)
        Me.Controls.Add(Me.BtnTEP)
        Me.Controls.Add(Me.BtnStudenti)
        Me.Controls.Add(Me.BtnAzienda)
        Me.Controls.Add(Me.BtnDemo)
        Me.Controls.Add(Me.lblTempo)
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Controls.Add(Me.BtnSocio)
        Me.Controls.Add(Me.PnlLicenza)
        Me.Controls.Add(Me.PnlPsw)
        Me.Controls.Add(Me.PnlCod)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmPW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.PnlCod.ResumeLayout(False)
        Me.PnlCod.PerformLayout()
        Me.PnlAzienda.ResumeLayout(False)
        Me.PnlAzienda.PerformLayout()
        Me.PnlStudenti.ResumeLayout(False)
        Me.PnlStudenti.PerformLayout()
        Me.PnlTepCod.ResumeLayout(False)
        Me.PnlTepCod.PerformLayout()
        Me.PnlPsw.ResumeLayout(False)
        Me.PnlPsw.PerformLayout()
        Me.PnlTepPsw2.ResumeLayout(False)
        Me.PnlTepPsw2.PerformLayout()
        Me.PnlTepPsw1.ResumeLayout(False)
        Me.PnlZenvozoPsw2.ResumeLayout(False)
        Me.PnlZenvozoPsw2.PerformLayout()
        Me.PnlZenvozoPsw1.ResumeLayout(False)
        Me.PnlLicenza.ResumeLayout(False)
        Me.PnlLicenza.PerformLayout()
        Me.PnlZenvozoLicenza.ResumeLayout(False)
        Me.PnlZenvozoLicenza.PerformLayout()
        Me.PnlTepLicenza.ResumeLayout(False)
        Me.PnlTepLicenza.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents lblTempo As Label
    Public WithEvents BtnDemo As Button
    Friend WithEvents txtSN As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPW As TextBox
    Friend WithEvents BtnSocio As Button
    Friend WithEvents PnlCod As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents lnkFAQ As LinkLabel
    Friend WithEvents PnlPsw As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents txtPsw As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents BtnAttiv As Button
    Friend WithEvents BtnAnnulla As Button
    Friend WithEvents txtUser As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents PnlLicenza As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents ChkAccetto2 As CheckBox
    Friend WithEvents LblLicenzaZenvozo As Label
    Friend WithEvents ChkAccetto1 As CheckBox
    Friend WithEvents lnkAttivaz As LinkLabel
    Friend WithEvents BtnDisatt As Button
    Friend WithEvents LnkLicenzaZenvozo As LinkLabel
    Friend WithEvents BtnStudenti As Button
    Friend WithEvents BtnTEP As Button
    Friend WithEvents lblTitolo As Label
    Friend WithEvents lblStudenti As Label
    Friend WithEvents PnlStudenti As Panel
    Friend WithEvents lblSocio As Label
    Friend WithEvents BtnAzienda As Button
    Friend WithEvents PnlTepCod As Panel
    Friend WithEvents LnkMailTep As LinkLabel
    Friend WithEvents Label3 As Label
    Friend WithEvents LblLicenzaTep As Label
    Friend WithEvents LnkLicenzaTep As LinkLabel
    Friend WithEvents PnlZenvozoPsw2 As Panel
    Friend WithEvents PnlTepPsw2 As Panel
    Friend WithEvents LnkTepInfo As LinkLabel
    Friend WithEvents Label4 As Label
    Friend WithEvents PnlTepLicenza As Panel
    Friend WithEvents PnlZenvozoLicenza As Panel
    Friend WithEvents PnlAzienda As Panel
    Friend WithEvents lnkMail1 As LinkLabel
    Friend WithEvents lblAzienda As Label
    Friend WithEvents PnlTepPsw1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents PnlZenvozoPsw1 As Panel
    Friend WithEvents LinkLabel1 As LinkLabel
End Class
