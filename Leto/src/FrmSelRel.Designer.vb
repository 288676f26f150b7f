<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelRel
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
    'Può essere modificata in Progettazione Windows Form  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelRel))
        Me.rbtAll1 = New System.Windows.Forms.RadioButton()
        Me.rbtAll2 = New System.Windows.Forms.RadioButton()
        Me.rbtAll3 = New System.Windows.Forms.RadioButton()
        Me.lblRel = New System.Windows.Forms.Label()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.BtnInfoAll2 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CboUI = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'rbtAll1
        '
        Me.rbtAll1.AutoSize = True
        Me.rbtAll1.Location = New System.Drawing.Point(34, 112)
        Me.rbtAll1.Name = "rbtAll1"
        Me.rbtAll1.Size = New System.Drawing.Size(436, 43)
        Me.rbtAll1.TabIndex = 0
        Me.rbtAll1.TabStop = True
        Me.rbtAll1.Tag = "1"
        Me.rbtAll1.Text = vbCrLf & "ALLEGATO 1" & vbCrLf & "Nuove costruzioni, ristrutturazioni importanti di primo liv" & _
    "ello, edifici ad energia quasi zero "
        Me.rbtAll1.UseVisualStyleBackColor = True
        '
        'rbtAll2
        '
        Me.rbtAll2.AutoSize = True
        Me.rbtAll2.Location = New System.Drawing.Point(34, 166)
        Me.rbtAll2.Name = "rbtAll2"
        Me.rbtAll2.Size = New System.Drawing.Size(403, 56)
        Me.rbtAll2.TabIndex = 1
        Me.rbtAll2.TabStop = True
        Me.rbtAll2.Tag = "2"
        Me.rbtAll2.Text = vbCrLf & "ALLEGATO 2" & vbCrLf & "Riqualificazione energetica e ristrutturazioni importanti" & _
             " di secondo livello." & vbCrLf & "Costruzioni esistenti con riqualificazione dell’involucro e" & _
             "dilizio e di impianti termici."
        Me.rbtAll2.UseVisualStyleBackColor = True
        '
        'rbtAll3
        '
        Me.rbtAll3.AutoSize = True
        Me.rbtAll3.Location = New System.Drawing.Point(34, 233)
        Me.rbtAll3.Name = "rbtAll3"
        Me.rbtAll3.Size = New System.Drawing.Size(252, 43)
        Me.rbtAll3.TabIndex = 2
        Me.rbtAll3.TabStop = True
        Me.rbtAll3.Tag = "3"
        Me.rbtAll3.Text = vbCrLf & "ALLEGATO 3" & vbCrLf & "Riqualificazione energetica degli impianti tecnici " & vbCrLf & ""
        Me.rbtAll3.UseVisualStyleBackColor = True
        '
        'lblRel
        '
        Me.lblRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRel.Location = New System.Drawing.Point(30, 47)
        Me.lblRel.Name = "lblRel"
        Me.lblRel.Size = New System.Drawing.Size(473, 52)
        Me.lblRel.TabIndex = 3
        Me.lblRel.Text = resources.GetString("lblRel.Text")
        '
        'btnAvanti
        '
        Me.btnAvanti.Location = New System.Drawing.Point(448, 333)
        Me.btnAvanti.Name = "btnAvanti"
        Me.btnAvanti.Size = New System.Drawing.Size(80, 40)
        Me.btnAvanti.TabIndex = 4
        Me.btnAvanti.Text = "Avanti"
        Me.btnAvanti.UseVisualStyleBackColor = True
        '
        'BtnInfoAll2
        '
        Me.BtnInfoAll2.BackColor = System.Drawing.Color.White
        Me.BtnInfoAll2.BackgroundImage = CType(resources.GetObject("BtnInfoAll2.BackgroundImage"), System.Drawing.Image)
        Me.BtnInfoAll2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnInfoAll2.FlatAppearance.BorderSize = 0
        Me.BtnInfoAll2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInfoAll2.Location = New System.Drawing.Point(496, 186)
        Me.BtnInfoAll2.Name = "BtnInfoAll2"
        Me.BtnInfoAll2.Size = New System.Drawing.Size(32, 36)
        Me.BtnInfoAll2.TabIndex = 86
        Me.BtnInfoAll2.TabStop = False
        Me.BtnInfoAll2.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(34, 328)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 13)
        Me.Label17.TabIndex = 88
        Me.Label17.Text = "Relazione riguardante"
        '
        'CboUI
        '
        Me.CboUI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboUI.FormattingEnabled = True
        Me.CboUI.Items.AddRange(New Object() {"Intero edificio"})
        Me.CboUI.Location = New System.Drawing.Point(33, 344)
        Me.CboUI.Name = "CboUI"
        Me.CboUI.Size = New System.Drawing.Size(400, 21)
        Me.CboUI.TabIndex = 87
        '
        'FrmSelRel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 391)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.CboUI)
        Me.Controls.Add(Me.BtnInfoAll2)
        Me.Controls.Add(Me.btnAvanti)
        Me.Controls.Add(Me.lblRel)
        Me.Controls.Add(Me.rbtAll3)
        Me.Controls.Add(Me.rbtAll2)
        Me.Controls.Add(Me.rbtAll1)
        Me.Name = "FrmSelRel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Relazione tecnica secondo DM 26/06/15"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbtAll1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAll2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAll3 As System.Windows.Forms.RadioButton
    Friend WithEvents lblRel As System.Windows.Forms.Label
    Friend WithEvents btnAvanti As System.Windows.Forms.Button
    Friend WithEvents BtnInfoAll2 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CboUI As System.Windows.Forms.ComboBox
End Class
