<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMainLeto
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSalva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSalvaCome = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImporta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsci = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDati = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClima = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDatiEdif = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZone = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArchivi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuElementi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImpElem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRisultati = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndici = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVerLegge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRisImp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCarico = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRelazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAiuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManuale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.trvProg = New System.Windows.Forms.TreeView()
        Me.pnlTempo = New System.Windows.Forms.Panel()
        Me.prgSalva = New System.Windows.Forms.ProgressBar()
        Me.lblStep = New System.Windows.Forms.Label()
        Me.lblTempo = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.pnlTempo.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuDati, Me.mnuArchivi, Me.mnuRisultati, Me.mnuRelazione, Me.mnuAiuto})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1184, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNuovo, Me.mnuApri, Me.mnuSalva, Me.mnuSalvaCome, Me.mnuImporta, Me.mnuEsci})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuNuovo
        '
        Me.mnuNuovo.Name = "mnuNuovo"
        Me.mnuNuovo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNuovo.Text = "&Nuovo"
        '
        'mnuApri
        '
        Me.mnuApri.Name = "mnuApri"
        Me.mnuApri.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuApri.Text = "&Apri..."
        '
        'mnuSalva
        '
        Me.mnuSalva.Name = "mnuSalva"
        Me.mnuSalva.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSalva.Text = "&Salva"
        '
        'mnuSalvaCome
        '
        Me.mnuSalvaCome.Name = "mnuSalvaCome"
        Me.mnuSalvaCome.Text = "Salva &con nome..."
        '
        'mnuImporta
        '
        Me.mnuImporta.Name = "mnuImporta"
        Me.mnuImporta.Text = "&Importa da Excel..."
        '
        'mnuEsci
        '
        Me.mnuEsci.Name = "mnuEsci"
        Me.mnuEsci.Text = "&Esci"
        '
        'mnuDati
        '
        Me.mnuDati.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClima, Me.mnuDatiEdif, Me.mnuUI, Me.mnuZone, Me.mnuFp})
        Me.mnuDati.Name = "mnuDati"
        Me.mnuDati.Text = "&Dati"
        '
        'mnuClima
        '
        Me.mnuClima.Name = "mnuClima"
        Me.mnuClima.Text = "Dati climatici"
        '
        'mnuDatiEdif
        '
        Me.mnuDatiEdif.Name = "mnuDatiEdif"
        Me.mnuDatiEdif.Text = "Dati generali dell'edificio"
        '
        'mnuUI
        '
        Me.mnuUI.Name = "mnuUI"
        Me.mnuUI.Text = "Unità immobiliari"
        '
        'mnuZone
        '
        Me.mnuZone.Name = "mnuZone"
        Me.mnuZone.Text = "Zone termiche"
        '
        'mnuFp
        '
        Me.mnuFp.Name = "mnuFp"
        Me.mnuFp.Text = "Fattori di conversione in energia primaria"
        '
        'mnuArchivi
        '
        Me.mnuArchivi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuElementi, Me.mnuImpElem})
        Me.mnuArchivi.Name = "mnuArchivi"
        Me.mnuArchivi.Text = "&Archivi"
        '
        'mnuElementi
        '
        Me.mnuElementi.Name = "mnuElementi"
        Me.mnuElementi.Text = "Elementi dell'involucro"
        '
        'mnuImpElem
        '
        Me.mnuImpElem.Name = "mnuImpElem"
        Me.mnuImpElem.Text = "Elementi degli impianti"
        '
        'mnuRisultati
        '
        Me.mnuRisultati.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndici, Me.mnuApe, Me.mnuVerLegge, Me.mnuRisImp, Me.mnuCarico})
        Me.mnuRisultati.Name = "mnuRisultati"
        Me.mnuRisultati.Text = "&Risultati"
        '
        'mnuIndici
        '
        Me.mnuIndici.Name = "mnuIndici"
        Me.mnuIndici.Text = "Indici di prestazione energetica"
        '
        'mnuApe
        '
        Me.mnuApe.Name = "mnuApe"
        Me.mnuApe.Text = "Attestato di prestazione energetica"
        '
        'mnuVerLegge
        '
        Me.mnuVerLegge.Name = "mnuVerLegge"
        Me.mnuVerLegge.Text = "Verifiche di legge"
        '
        'mnuRisImp
        '
        Me.mnuRisImp.Name = "mnuRisImp"
        Me.mnuRisImp.Text = "Risultati degli impianti"
        '
        'mnuCarico
        '
        Me.mnuCarico.Name = "mnuCarico"
        Me.mnuCarico.Text = "Carichi termici"
        '
        'mnuRelazione
        '
        Me.mnuRelazione.Name = "mnuRelazione"
        Me.mnuRelazione.Text = "Re&lazione tecnica"
        '
        'mnuAiuto
        '
        Me.mnuAiuto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuManuale, Me.mnuAbout})
        Me.mnuAiuto.Name = "mnuAiuto"
        Me.mnuAiuto.Text = "&?"
        '
        'mnuManuale
        '
        Me.mnuManuale.Name = "mnuManuale"
        Me.mnuManuale.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuManuale.Text = "Manuale"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "Informazioni su LETO"
        '
        'trvProg
        '
        Me.trvProg.Dock = System.Windows.Forms.DockStyle.Left
        Me.trvProg.HideSelection = False
        Me.trvProg.Location = New System.Drawing.Point(0, 24)
        Me.trvProg.Name = "trvProg"
        Me.trvProg.Size = New System.Drawing.Size(280, 707)
        Me.trvProg.TabIndex = 1
        '
        'pnlTempo
        '
        Me.pnlTempo.Controls.Add(Me.lblTempo)
        Me.pnlTempo.Controls.Add(Me.prgSalva)
        Me.pnlTempo.Controls.Add(Me.lblStep)
        Me.pnlTempo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTempo.Location = New System.Drawing.Point(0, 731)
        Me.pnlTempo.Name = "pnlTempo"
        Me.pnlTempo.Size = New System.Drawing.Size(1184, 30)
        Me.pnlTempo.TabIndex = 2
        Me.pnlTempo.Visible = False
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(272, 16)
        Me.lblStep.TabIndex = 0
        '
        'prgSalva
        '
        Me.prgSalva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prgSalva.Location = New System.Drawing.Point(288, 5)
        Me.prgSalva.Name = "prgSalva"
        Me.prgSalva.Size = New System.Drawing.Size(800, 20)
        Me.prgSalva.TabIndex = 1
        '
        'lblTempo
        '
        Me.lblTempo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTempo.Location = New System.Drawing.Point(1096, 8)
        Me.lblTempo.Name = "lblTempo"
        Me.lblTempo.Size = New System.Drawing.Size(80, 16)
        Me.lblTempo.TabIndex = 2
        Me.lblTempo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'FrmMainLeto
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1184, 761)
        Me.IsMdiContainer = True
        Me.Controls.Add(Me.trvProg)
        Me.Controls.Add(Me.pnlTempo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmMainLeto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LETO 6"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pnlTempo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents mnuFile As ToolStripMenuItem
    Friend WithEvents mnuNuovo As ToolStripMenuItem
    Friend WithEvents mnuApri As ToolStripMenuItem
    Friend WithEvents mnuSalva As ToolStripMenuItem
    Friend WithEvents mnuSalvaCome As ToolStripMenuItem
    Friend WithEvents mnuImporta As ToolStripMenuItem
    Friend WithEvents mnuEsci As ToolStripMenuItem
    Friend WithEvents mnuDati As ToolStripMenuItem
    Friend WithEvents mnuClima As ToolStripMenuItem
    Friend WithEvents mnuDatiEdif As ToolStripMenuItem
    Friend WithEvents mnuUI As ToolStripMenuItem
    Friend WithEvents mnuZone As ToolStripMenuItem
    Friend WithEvents mnuFp As ToolStripMenuItem
    Friend WithEvents mnuArchivi As ToolStripMenuItem
    Friend WithEvents mnuElementi As ToolStripMenuItem
    Friend WithEvents mnuImpElem As ToolStripMenuItem
    Friend WithEvents mnuRisultati As ToolStripMenuItem
    Friend WithEvents mnuIndici As ToolStripMenuItem
    Friend WithEvents mnuApe As ToolStripMenuItem
    Friend WithEvents mnuVerLegge As ToolStripMenuItem
    Friend WithEvents mnuRisImp As ToolStripMenuItem
    Friend WithEvents mnuCarico As ToolStripMenuItem
    Friend WithEvents mnuRelazione As ToolStripMenuItem
    Friend WithEvents mnuAiuto As ToolStripMenuItem
    Friend WithEvents mnuManuale As ToolStripMenuItem
    Friend WithEvents mnuAbout As ToolStripMenuItem
    Friend WithEvents trvProg As TreeView
    Friend WithEvents pnlTempo As Panel
    Friend WithEvents prgSalva As ProgressBar
    Friend WithEvents lblStep As Label
    Friend WithEvents lblTempo As Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
