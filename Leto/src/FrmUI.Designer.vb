<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUI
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
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUI))
        lsvZone = New ListView()
        ctxZone = New ContextMenuStrip(components)
        imlDU = New ImageList(components)
        ctxCertif = New ContextMenuStrip(components)
        ZoneToolStripMenuItem = New ToolStripMenuItem()
        EliminaCertificatoToolStripMenuItem = New ToolStripMenuItem()
        Label1 = New Label()
        Label2 = New Label()
        pnlCert = New Panel()
        PictureBox1 = New PictureBox()
        PictureBox2 = New PictureBox()
        Label3 = New Label()
        Label4 = New Label()
        ttpZone = New ToolTip(components)
        btnAnnulla = New Button()
        btnZonaCert = New Button()
        BtnAggUI = New Button()
        BtnElimCert = New Button()
        ctxCertif.SuspendLayout()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox2, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' lsvZone
        ' 
        lsvZone.AllowDrop = True
        lsvZone.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        lsvZone.ContextMenuStrip = ctxZone
        lsvZone.HideSelection = False
        lsvZone.Location = New Point(20, 68)
        lsvZone.Name = "lsvZone"
        lsvZone.Size = New Size(151, 469)
        lsvZone.SmallImageList = imlDU
        lsvZone.TabIndex = 16
        lsvZone.Tag = "0"
        ttpZone.SetToolTip(lsvZone, "Selezionare le zone da inserire e" & vbCrLf & "scegliere con il tasto destro il certificato")
        lsvZone.UseCompatibleStateImageBehavior = False
        lsvZone.View = View.SmallIcon
        ' 
        ' ctxZone
        ' 
        ctxZone.Name = "ctxZone"
        ctxZone.Size = New Size(61, 4)
        ' 
        ' imlDU
        ' 
        imlDU.ImageStream = CType(resources.GetObject("imlDU.ImageStream"), ImageListStreamer)
        imlDU.TransparentColor = Color.Transparent
        imlDU.Images.SetKeyName(0, "NR.png")
        imlDU.Images.SetKeyName(1, "R.png")
        ' 
        ' ctxCertif
        ' 
        ctxCertif.Items.AddRange(New ToolStripItem() {ZoneToolStripMenuItem, EliminaCertificatoToolStripMenuItem})
        ctxCertif.Name = "ContextMenuStrip1"
        ctxCertif.Size = New Size(237, 48)
        ' 
        ' ZoneToolStripMenuItem
        ' 
        ZoneToolStripMenuItem.Name = "ZoneToolStripMenuItem"
        ZoneToolStripMenuItem.Size = New Size(236, 22)
        ZoneToolStripMenuItem.Tag = "0"
        ZoneToolStripMenuItem.Text = "Elimina selezione da certificato"
        ' 
        ' EliminaCertificatoToolStripMenuItem
        ' 
        EliminaCertificatoToolStripMenuItem.Name = "EliminaCertificatoToolStripMenuItem"
        EliminaCertificatoToolStripMenuItem.Size = New Size(236, 22)
        EliminaCertificatoToolStripMenuItem.Text = "Elimina certificato"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(17, 9)
        Label1.Name = "Label1"
        Label1.Size = New Size(75, 13)
        Label1.TabIndex = 17
        Label1.Text = "Zone termiche"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(183, 52)
        Label2.Name = "Label2"
        Label2.Size = New Size(82, 13)
        Label2.TabIndex = 18
        Label2.Text = "Unità immobiliari"
        ' 
        ' pnlCert
        ' 
        pnlCert.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        pnlCert.AutoScroll = True
        pnlCert.BorderStyle = BorderStyle.Fixed3D
        pnlCert.Location = New Point(186, 68)
        pnlCert.Name = "pnlCert"
        pnlCert.Size = New Size(623, 467)
        pnlCert.TabIndex = 21
        ' 
        ' PictureBox1
        ' 
        PictureBox1.Image = My.Resources.Resources.R
        PictureBox1.Location = New Point(20, 25)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(16, 16)
        PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
        PictureBox1.TabIndex = 22
        PictureBox1.TabStop = False
        ' 
        ' PictureBox2
        ' 
        PictureBox2.Image = My.Resources.Resources.NR
        PictureBox2.Location = New Point(20, 46)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New Size(16, 16)
        PictureBox2.SizeMode = PictureBoxSizeMode.AutoSize
        PictureBox2.TabIndex = 23
        PictureBox2.TabStop = False
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(42, 27)
        Label3.Name = "Label3"
        Label3.Size = New Size(67, 13)
        Label3.TabIndex = 24
        Label3.Text = "Residenziale"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(42, 47)
        Label4.Name = "Label4"
        Label4.Size = New Size(85, 13)
        Label4.TabIndex = 25
        Label4.Text = "Non residenziale"
        ' 
        ' btnAnnulla
        ' 
        btnAnnulla.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnAnnulla.Location = New Point(729, 13)
        btnAnnulla.Name = "btnAnnulla"
        btnAnnulla.Size = New Size(80, 40)
        btnAnnulla.TabIndex = 27
        btnAnnulla.Text = "Annulla tutto"
        btnAnnulla.UseVisualStyleBackColor = True
        ' 
        ' btnZonaCert
        ' 
        btnZonaCert.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnZonaCert.Location = New Point(536, 13)
        btnZonaCert.Name = "btnZonaCert"
        btnZonaCert.Size = New Size(92, 40)
        btnZonaCert.TabIndex = 28
        btnZonaCert.Text = "1 zona per unità immobiliare"
        btnZonaCert.UseVisualStyleBackColor = True
        ' 
        ' BtnAggUI
        ' 
        BtnAggUI.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnAggUI.Location = New Point(449, 13)
        BtnAggUI.Name = "BtnAggUI"
        BtnAggUI.Size = New Size(82, 40)
        BtnAggUI.TabIndex = 29
        BtnAggUI.Text = "Aggiungi unità immobliare"
        BtnAggUI.UseVisualStyleBackColor = True
        ' 
        ' BtnElimCert
        ' 
        BtnElimCert.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnElimCert.Location = New Point(633, 13)
        BtnElimCert.Name = "BtnElimCert"
        BtnElimCert.Size = New Size(91, 40)
        BtnElimCert.TabIndex = 30
        BtnElimCert.Text = "Elimina unità immobliari vuote"
        BtnElimCert.UseVisualStyleBackColor = True
        ' 
        ' FrmCertif
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(821, 547)
        ControlBox = False
        Controls.Add(BtnElimCert)
        Controls.Add(BtnAggUI)
        Controls.Add(btnZonaCert)
        Controls.Add(btnAnnulla)
        Controls.Add(Label4)
        Controls.Add(Label3)
        Controls.Add(PictureBox2)
        Controls.Add(PictureBox1)
        Controls.Add(pnlCert)
        Controls.Add(Label2)
        Controls.Add(lsvZone)
        Controls.Add(Label1)
        Icon = My.Resources.Resources.leto
        Name = "FrmCertif"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Associazione zone-unità immobiliari"
        WindowState = FormWindowState.Maximized
        ctxCertif.ResumeLayout(False)
        CType(PictureBox1, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox2, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents lsvZone As System.Windows.Forms.ListView
    Friend WithEvents ctxCertif As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents imlDU As System.Windows.Forms.ImageList
    Friend WithEvents ctxZone As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EliminaCertificatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlCert As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents ttpZone As ToolTip
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnAnnulla As Button
    Friend WithEvents btnZonaCert As Button
    Friend WithEvents BtnAggUI As System.Windows.Forms.Button
    Friend WithEvents BtnElimCert As Button
End Class
