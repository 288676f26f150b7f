<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManuale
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dati climatici")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivio materiali utente")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Verifica termo-igrometrica")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Elementi opachi", New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Intestazione relazione")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dati generali e utenza")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Involucro")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Acqua calda sanitaria")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Impianto di riscaldamento")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Impianto di condizionamento")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Fonti rinnovabili")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Illuminazione")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Risultati")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Relazione")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edificio", New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14})
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("LETO", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode4, TreeNode15})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManuale))
        Me.trvManuale = New System.Windows.Forms.TreeView()
        Me.wbrManuale = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'trvManuale
        '
        Me.trvManuale.Location = New System.Drawing.Point(10, 10)
        Me.trvManuale.Name = "trvManuale"
        TreeNode1.Name = "clima"
        TreeNode1.Text = "Dati climatici"
        TreeNode2.Name = "archivio"
        TreeNode2.Text = "Archivio materiali utente"
        TreeNode3.Name = "vap"
        TreeNode3.Text = "Verifica termo-igrometrica"
        TreeNode4.Name = "stratigrafia"
        TreeNode4.Text = "Elementi opachi"
        TreeNode5.Name = "intest"
        TreeNode5.Text = "Intestazione relazione"
        TreeNode6.Name = "utenza"
        TreeNode6.Text = "Dati generali e utenza"
        TreeNode7.Name = "involucro"
        TreeNode7.Text = "Involucro"
        TreeNode8.Name = "acs"
        TreeNode8.Text = "Acqua calda sanitaria"
        TreeNode9.Name = "impRisc"
        TreeNode9.Text = "Impianto di riscaldamento"
        TreeNode10.Name = "impCond"
        TreeNode10.Text = "Impianto di condizionamento"
        TreeNode11.Name = "rinnov"
        TreeNode11.Text = "Fonti rinnovabili"
        TreeNode12.Name = "illum"
        TreeNode12.Text = "Illuminazione"
        TreeNode13.Name = "ris"
        TreeNode13.Text = "Risultati"
        TreeNode14.Name = "rel"
        TreeNode14.Text = "Relazione"
        TreeNode15.Name = "edificio"
        TreeNode15.Text = "Edificio"
        TreeNode16.Name = "intro"
        TreeNode16.Text = "LETO"
        Me.trvManuale.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode16})
        Me.trvManuale.Size = New System.Drawing.Size(210, 400)
        Me.trvManuale.TabIndex = 0
        '
        'wbrManuale
        '
        Me.wbrManuale.Location = New System.Drawing.Point(230, 10)
        Me.wbrManuale.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbrManuale.Name = "wbrManuale"
        Me.wbrManuale.Size = New System.Drawing.Size(750, 400)
        Me.wbrManuale.TabIndex = 1
        '
        'frmManuale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 419)
        Me.Controls.Add(Me.wbrManuale)
        Me.Controls.Add(Me.trvManuale)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmManuale"
        Me.Text = "Guida in linea di LETO"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trvManuale As System.Windows.Forms.TreeView
    Friend WithEvents wbrManuale As System.Windows.Forms.WebBrowser
End Class
