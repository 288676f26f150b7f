<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmParete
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpEps = New System.Windows.Forms.GroupBox()
        Me.txtEpsEst = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEpsInt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlAreaVent = New System.Windows.Forms.Panel()
        Me.txtAreaVent = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblUmAreaVent = New System.Windows.Forms.Label()
        Me.grpOrient = New System.Windows.Forms.GroupBox()
        Me.cboLim = New System.Windows.Forms.ComboBox()
        Me.rbtOrPav = New System.Windows.Forms.RadioButton()
        Me.rbtOrPar = New System.Windows.Forms.RadioButton()
        Me.rbtOrSoff = New System.Windows.Forms.RadioButton()
        Me.grdRis = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnApri = New System.Windows.Forms.Button()
        Me.btnNuova = New System.Windows.Forms.Button()
        Me.TxtDescr = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.UcParete1 = New torvemex.base.UcParete()
        Me.grpEps.SuspendLayout()
        Me.pnlAreaVent.SuspendLayout()
        Me.grpOrient.SuspendLayout()
        CType(Me.grdRis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpEps
        '
        Me.grpEps.Controls.Add(Me.txtEpsEst)
        Me.grpEps.Controls.Add(Me.Label2)
        Me.grpEps.Controls.Add(Me.txtEpsInt)
        Me.grpEps.Controls.Add(Me.Label1)
        Me.grpEps.Controls.Add(Me.pnlAreaVent)
        Me.grpEps.ForeColor = System.Drawing.Color.Black
        Me.grpEps.Location = New System.Drawing.Point(21, 786)
        Me.grpEps.Name = "grpEps"
        Me.grpEps.Size = New System.Drawing.Size(306, 133)
        Me.grpEps.TabIndex = 2
        Me.grpEps.TabStop = False
        Me.grpEps.Text = "Intercapedine d'aria"
        Me.grpEps.Visible = False
        '
        'txtEpsEst
        '
        Me.txtEpsEst.Location = New System.Drawing.Point(198, 26)
        Me.txtEpsEst.Name = "txtEpsEst"
        Me.txtEpsEst.Size = New System.Drawing.Size(39, 20)
        Me.txtEpsEst.TabIndex = 0
        Me.txtEpsEst.Text = "0,9"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Emissività della superficie esterna"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEpsInt
        '
        Me.txtEpsInt.Location = New System.Drawing.Point(198, 58)
        Me.txtEpsInt.Name = "txtEpsInt"
        Me.txtEpsInt.Size = New System.Drawing.Size(39, 20)
        Me.txtEpsInt.TabIndex = 1
        Me.txtEpsInt.Text = "0,9"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Emissività della superficie interna"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlAreaVent
        '
        Me.pnlAreaVent.Controls.Add(Me.txtAreaVent)
        Me.pnlAreaVent.Controls.Add(Me.Label11)
        Me.pnlAreaVent.Controls.Add(Me.lblUmAreaVent)
        Me.pnlAreaVent.Location = New System.Drawing.Point(15, 84)
        Me.pnlAreaVent.Name = "pnlAreaVent"
        Me.pnlAreaVent.Size = New System.Drawing.Size(269, 43)
        Me.pnlAreaVent.TabIndex = 2
        Me.pnlAreaVent.Visible = False
        '
        'txtAreaVent
        '
        Me.txtAreaVent.Location = New System.Drawing.Point(183, 11)
        Me.txtAreaVent.Name = "txtAreaVent"
        Me.txtAreaVent.Size = New System.Drawing.Size(39, 20)
        Me.txtAreaVent.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(46, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(131, 26)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Area delle aperture " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(compresa tra 500 e 1500)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUmAreaVent
        '
        Me.lblUmAreaVent.AutoSize = True
        Me.lblUmAreaVent.Location = New System.Drawing.Point(228, 15)
        Me.lblUmAreaVent.Name = "lblUmAreaVent"
        Me.lblUmAreaVent.Size = New System.Drawing.Size(39, 13)
        Me.lblUmAreaVent.TabIndex = 10
        Me.lblUmAreaVent.Text = "mm²/m"
        '
        'grpOrient
        '
        Me.grpOrient.Controls.Add(Me.cboLim)
        Me.grpOrient.Controls.Add(Me.rbtOrPav)
        Me.grpOrient.Controls.Add(Me.rbtOrPar)
        Me.grpOrient.Controls.Add(Me.rbtOrSoff)
        Me.grpOrient.ForeColor = System.Drawing.Color.Black
        Me.grpOrient.Location = New System.Drawing.Point(21, 668)
        Me.grpOrient.Name = "grpOrient"
        Me.grpOrient.Size = New System.Drawing.Size(306, 107)
        Me.grpOrient.TabIndex = 6
        Me.grpOrient.TabStop = False
        Me.grpOrient.Text = "Tipo di elemento"
        '
        'cboLim
        '
        Me.cboLim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLim.FormattingEnabled = True
        Me.cboLim.Items.AddRange(New Object() {"Elemento esterno", "Elemento interno"})
        Me.cboLim.Location = New System.Drawing.Point(95, 62)
        Me.cboLim.Name = "cboLim"
        Me.cboLim.Size = New System.Drawing.Size(110, 21)
        Me.cboLim.TabIndex = 10
        '
        'rbtOrPav
        '
        Me.rbtOrPav.AutoSize = True
        Me.rbtOrPav.Location = New System.Drawing.Point(191, 27)
        Me.rbtOrPav.Name = "rbtOrPav"
        Me.rbtOrPav.Size = New System.Drawing.Size(75, 17)
        Me.rbtOrPav.TabIndex = 2
        Me.rbtOrPav.Tag = "-1"
        Me.rbtOrPav.Text = "Pavimento"
        Me.rbtOrPav.UseVisualStyleBackColor = True
        '
        'rbtOrPar
        '
        Me.rbtOrPar.AutoSize = True
        Me.rbtOrPar.Location = New System.Drawing.Point(113, 27)
        Me.rbtOrPar.Name = "rbtOrPar"
        Me.rbtOrPar.Size = New System.Drawing.Size(56, 17)
        Me.rbtOrPar.TabIndex = 1
        Me.rbtOrPar.Tag = "1"
        Me.rbtOrPar.Text = "Parete"
        Me.rbtOrPar.UseVisualStyleBackColor = True
        '
        'rbtOrSoff
        '
        Me.rbtOrSoff.AutoSize = True
        Me.rbtOrSoff.Location = New System.Drawing.Point(35, 27)
        Me.rbtOrSoff.Name = "rbtOrSoff"
        Me.rbtOrSoff.Size = New System.Drawing.Size(58, 17)
        Me.rbtOrSoff.TabIndex = 0
        Me.rbtOrSoff.Tag = "0"
        Me.rbtOrSoff.Text = "Soffitto"
        Me.rbtOrSoff.UseVisualStyleBackColor = True
        '
        'grdRis
        '
        Me.grdRis.AllowUserToAddRows = False
        Me.grdRis.AllowUserToDeleteRows = False
        Me.grdRis.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdRis.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdRis.ColumnHeadersHeight = 25
        Me.grdRis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdRis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9})
        Me.grdRis.Location = New System.Drawing.Point(345, 674)
        Me.grdRis.Name = "grdRis"
        Me.grdRis.ReadOnly = True
        Me.grdRis.RowHeadersWidth = 150
        Me.grdRis.Size = New System.Drawing.Size(243, 243)
        Me.grdRis.TabIndex = 7
        '
        'Column9
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column9.HeaderText = "Risultati"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 60
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(941, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 40)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Location = New System.Drawing.Point(1199, 10)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(80, 40)
        Me.btnSalva.TabIndex = 4
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnApri
        '
        Me.btnApri.Location = New System.Drawing.Point(1113, 10)
        Me.btnApri.Name = "btnApri"
        Me.btnApri.Size = New System.Drawing.Size(80, 40)
        Me.btnApri.TabIndex = 3
        Me.btnApri.Text = "Apri"
        Me.btnApri.UseVisualStyleBackColor = True
        '
        'btnNuova
        '
        Me.btnNuova.Location = New System.Drawing.Point(1027, 10)
        Me.btnNuova.Name = "btnNuova"
        Me.btnNuova.Size = New System.Drawing.Size(80, 40)
        Me.btnNuova.TabIndex = 2
        Me.btnNuova.Text = "Nuovo"
        Me.btnNuova.UseVisualStyleBackColor = True
        '
        'TxtDescr
        '
        Me.TxtDescr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtDescr.Location = New System.Drawing.Point(89, 12)
        Me.TxtDescr.Name = "TxtDescr"
        Me.TxtDescr.Size = New System.Drawing.Size(528, 20)
        Me.TxtDescr.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Descrizione"
        '
        'UcParete1
        '
        Me.UcParete1.Location = New System.Drawing.Point(16, 51)
        Me.UcParete1.Name = "UcParete1"
        Me.UcParete1.Size = New System.Drawing.Size(1263, 603)
        Me.UcParete1.TabIndex = 5
        '
        'FrmParete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1308, 883)
        Me.Controls.Add(Me.TxtDescr)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnNuova)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.grdRis)
        Me.Controls.Add(Me.grpOrient)
        Me.Controls.Add(Me.btnApri)
        Me.Controls.Add(Me.grpEps)
        Me.Controls.Add(Me.UcParete1)
        Me.Name = "FrmParete"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dettaglio struttura"
        Me.grpEps.ResumeLayout(False)
        Me.grpEps.PerformLayout()
        Me.pnlAreaVent.ResumeLayout(False)
        Me.pnlAreaVent.PerformLayout()
        Me.grpOrient.ResumeLayout(False)
        Me.grpOrient.PerformLayout()
        CType(Me.grdRis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents grpEps As GroupBox
    Friend WithEvents txtEpsInt As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtEpsEst As TextBox
    Friend WithEvents Label2 As Label
    Public WithEvents grpOrient As GroupBox
    Friend WithEvents rbtOrPav As RadioButton
    Friend WithEvents rbtOrPar As RadioButton
    Friend WithEvents rbtOrSoff As RadioButton
    Friend WithEvents grdRis As DataGridView
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents pnlAreaVent As Panel
    Friend WithEvents txtAreaVent As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents lblUmAreaVent As Label
    Public WithEvents btnOK As Button
    Friend WithEvents btnSalva As Button
    Friend WithEvents btnApri As Button
    Friend WithEvents btnNuova As Button
    Friend WithEvents cboLim As ComboBox
    Friend WithEvents TxtDescr As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents UcParete1 As UcParete
End Class
