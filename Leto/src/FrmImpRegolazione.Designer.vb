<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpRegolazione
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GrdZone = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnIns = New System.Windows.Forms.Button()
        Me.PnlReg = New System.Windows.Forms.Panel()
        Me.LblEtaRg = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CboTipo = New System.Windows.Forms.ComboBox()
        Me.ChkBvalv = New System.Windows.Forms.CheckBox()
        Me.ChkBonOff = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RbtTfVar = New System.Windows.Forms.RadioButton()
        Me.RbtTfCost = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PnlVdesDistr = New System.Windows.Forms.Panel()
        Me.TxtVdesDistr = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.RbtVvar = New System.Windows.Forms.RadioButton()
        Me.RbtVcost = New System.Windows.Forms.RadioButton()
        Me.ChkContab = New System.Windows.Forms.CheckBox()
        Me.CboReg = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkSel = New System.Windows.Forms.CheckBox()
        CType(Me.GrdZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PnlReg.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.PnlVdesDistr.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrdZone
        '
        Me.GrdZone.AllowUserToAddRows = False
        Me.GrdZone.AllowUserToDeleteRows = False
        Me.GrdZone.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdZone.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdZone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdZone.ColumnHeadersHeight = 47
        Me.GrdZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column1, Me.Column8, Me.Column5, Me.Column4, Me.Column9})
        Me.GrdZone.Location = New System.Drawing.Point(7, 19)
        Me.GrdZone.Name = "GrdZone"
        Me.GrdZone.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdZone.Size = New System.Drawing.Size(1120, 513)
        Me.GrdZone.TabIndex = 4
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column3.HeaderText = "Zona"
        Me.Column3.MinimumWidth = 100
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "Terminale di emissione"
        Me.Column1.MinimumWidth = 100
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.HeaderText = ""
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 60
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column5.HeaderText = "Sistema di regolazione"
        Me.Column5.MinimumWidth = 100
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 80
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column9.HeaderText = "impianto"
        Me.Column9.MinimumWidth = 100
        Me.Column9.Name = "Column9"
        Me.Column9.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1140, 712)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.BtnIns)
        Me.GroupBox1.Controls.Add(Me.PnlReg)
        Me.GroupBox1.Controls.Add(Me.ChkBvalv)
        Me.GroupBox1.Controls.Add(Me.ChkBonOff)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.ChkContab)
        Me.GroupBox1.Controls.Add(Me.CboReg)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 547)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1134, 162)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sistema di regolazione"
        '
        'BtnIns
        '
        Me.BtnIns.Location = New System.Drawing.Point(674, 103)
        Me.BtnIns.Name = "BtnIns"
        Me.BtnIns.Size = New System.Drawing.Size(80, 50)
        Me.BtnIns.TabIndex = 36
        Me.BtnIns.Text = "Inserisci in zone selezionate"
        Me.BtnIns.UseVisualStyleBackColor = True
        '
        'PnlReg
        '
        Me.PnlReg.Controls.Add(Me.LblEtaRg)
        Me.PnlReg.Controls.Add(Me.Label20)
        Me.PnlReg.Controls.Add(Me.CboTipo)
        Me.PnlReg.Location = New System.Drawing.Point(9, 55)
        Me.PnlReg.Name = "PnlReg"
        Me.PnlReg.Size = New System.Drawing.Size(321, 38)
        Me.PnlReg.TabIndex = 35
        '
        'LblEtaRg
        '
        Me.LblEtaRg.BackColor = System.Drawing.SystemColors.Control
        Me.LblEtaRg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEtaRg.Location = New System.Drawing.Point(257, 9)
        Me.LblEtaRg.Name = "LblEtaRg"
        Me.LblEtaRg.Size = New System.Drawing.Size(50, 20)
        Me.LblEtaRg.TabIndex = 25
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(177, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(78, 26)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Rendimento di " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "regolazione"
        '
        'CboTipo
        '
        Me.CboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipo.FormattingEnabled = True
        Me.CboTipo.Items.AddRange(New Object() {"On off", "P banda prop. 2°C", "P banda prop. 1°C", "P banda prop. 0,5°C", "PI o PID"})
        Me.CboTipo.Location = New System.Drawing.Point(16, 8)
        Me.CboTipo.Name = "CboTipo"
        Me.CboTipo.Size = New System.Drawing.Size(138, 21)
        Me.CboTipo.TabIndex = 23
        '
        'ChkBvalv
        '
        Me.ChkBvalv.AutoSize = True
        Me.ChkBvalv.Location = New System.Drawing.Point(352, 116)
        Me.ChkBvalv.Name = "ChkBvalv"
        Me.ChkBvalv.Size = New System.Drawing.Size(118, 30)
        Me.ChkBvalv.TabIndex = 34
        Me.ChkBvalv.Text = "Presenza di valvole" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "termostatiche"
        Me.ChkBvalv.UseVisualStyleBackColor = True
        Me.ChkBvalv.Visible = False
        '
        'ChkBonOff
        '
        Me.ChkBonOff.AutoSize = True
        Me.ChkBonOff.Location = New System.Drawing.Point(352, 93)
        Me.ChkBonOff.Name = "ChkBonOff"
        Me.ChkBonOff.Size = New System.Drawing.Size(91, 17)
        Me.ChkBonOff.TabIndex = 33
        Me.ChkBonOff.Text = "Circuito on-off"
        Me.ChkBonOff.UseVisualStyleBackColor = True
        Me.ChkBonOff.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RbtTfVar)
        Me.GroupBox7.Controls.Add(Me.RbtTfCost)
        Me.GroupBox7.Location = New System.Drawing.Point(338, 30)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(162, 57)
        Me.GroupBox7.TabIndex = 32
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Temperatura di mandata"
        '
        'RbtTfVar
        '
        Me.RbtTfVar.AutoSize = True
        Me.RbtTfVar.Location = New System.Drawing.Point(84, 27)
        Me.RbtTfVar.Name = "RbtTfVar"
        Me.RbtTfVar.Size = New System.Drawing.Size(64, 17)
        Me.RbtTfVar.TabIndex = 1
        Me.RbtTfVar.TabStop = True
        Me.RbtTfVar.Tag = "0"
        Me.RbtTfVar.Text = "variabile"
        Me.RbtTfVar.UseVisualStyleBackColor = True
        '
        'RbtTfCost
        '
        Me.RbtTfCost.AutoSize = True
        Me.RbtTfCost.Location = New System.Drawing.Point(12, 27)
        Me.RbtTfCost.Name = "RbtTfCost"
        Me.RbtTfCost.Size = New System.Drawing.Size(66, 17)
        Me.RbtTfCost.TabIndex = 0
        Me.RbtTfCost.TabStop = True
        Me.RbtTfCost.Tag = "1"
        Me.RbtTfCost.Text = "costante"
        Me.RbtTfCost.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PnlVdesDistr)
        Me.GroupBox6.Controls.Add(Me.RbtVvar)
        Me.GroupBox6.Controls.Add(Me.RbtVcost)
        Me.GroupBox6.Location = New System.Drawing.Point(506, 30)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(162, 123)
        Me.GroupBox6.TabIndex = 31
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Portata"
        '
        'PnlVdesDistr
        '
        Me.PnlVdesDistr.Controls.Add(Me.TxtVdesDistr)
        Me.PnlVdesDistr.Controls.Add(Me.Label19)
        Me.PnlVdesDistr.Controls.Add(Me.Label25)
        Me.PnlVdesDistr.Location = New System.Drawing.Point(18, 57)
        Me.PnlVdesDistr.Name = "PnlVdesDistr"
        Me.PnlVdesDistr.Size = New System.Drawing.Size(126, 58)
        Me.PnlVdesDistr.TabIndex = 2
        Me.PnlVdesDistr.Visible = False
        '
        'TxtVdesDistr
        '
        Me.TxtVdesDistr.Location = New System.Drawing.Point(30, 25)
        Me.TxtVdesDistr.Name = "TxtVdesDistr"
        Me.TxtVdesDistr.Size = New System.Drawing.Size(50, 20)
        Me.TxtVdesDistr.TabIndex = 20
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(86, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "kg/h"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 13)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Portata di progetto"
        '
        'RbtVvar
        '
        Me.RbtVvar.AutoSize = True
        Me.RbtVvar.Location = New System.Drawing.Point(85, 27)
        Me.RbtVvar.Name = "RbtVvar"
        Me.RbtVvar.Size = New System.Drawing.Size(64, 17)
        Me.RbtVvar.TabIndex = 1
        Me.RbtVvar.TabStop = True
        Me.RbtVvar.Tag = "0"
        Me.RbtVvar.Text = "variabile"
        Me.RbtVvar.UseVisualStyleBackColor = True
        '
        'RbtVcost
        '
        Me.RbtVcost.AutoSize = True
        Me.RbtVcost.Location = New System.Drawing.Point(13, 27)
        Me.RbtVcost.Name = "RbtVcost"
        Me.RbtVcost.Size = New System.Drawing.Size(66, 17)
        Me.RbtVcost.TabIndex = 0
        Me.RbtVcost.TabStop = True
        Me.RbtVcost.Tag = "1"
        Me.RbtVcost.Text = "costante"
        Me.RbtVcost.UseVisualStyleBackColor = True
        '
        'ChkContab
        '
        Me.ChkContab.AutoSize = True
        Me.ChkContab.Location = New System.Drawing.Point(25, 115)
        Me.ChkContab.Name = "ChkContab"
        Me.ChkContab.Size = New System.Drawing.Size(270, 30)
        Me.ChkContab.TabIndex = 30
        Me.ChkContab.Text = "Sistema di contabilizzazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(solo per valutazio" &
    "ni di tipo A3 - diagnosi energetica)"
        Me.ChkContab.UseVisualStyleBackColor = True
        '
        'CboReg
        '
        Me.CboReg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboReg.FormattingEnabled = True
        Me.CboReg.Items.AddRange(New Object() {"Manuale (termostato in caldaia)", "Solo climatica (compensazione con sonda esterna)", "Solo di zona", "Solo per singolo ambiente", "Zona + climatica", "Per singolo ambiente + climatica"})
        Me.CboReg.Location = New System.Drawing.Point(25, 30)
        Me.CboReg.Name = "CboReg"
        Me.CboReg.Size = New System.Drawing.Size(291, 21)
        Me.CboReg.TabIndex = 22
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ChkSel)
        Me.GroupBox2.Controls.Add(Me.GrdZone)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1134, 538)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Associazione zone/regolazione"
        '
        'ChkSel
        '
        Me.ChkSel.AutoSize = True
        Me.ChkSel.BackColor = System.Drawing.Color.Transparent
        Me.ChkSel.Location = New System.Drawing.Point(691, 36)
        Me.ChkSel.Name = "ChkSel"
        Me.ChkSel.Size = New System.Drawing.Size(15, 14)
        Me.ChkSel.TabIndex = 5
        Me.ChkSel.UseVisualStyleBackColor = False
        '
        'FrmImpRegolazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1144, 715)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FrmImpRegolazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sistema di regolazione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GrdZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PnlReg.ResumeLayout(False)
        Me.PnlReg.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.PnlVdesDistr.ResumeLayout(False)
        Me.PnlVdesDistr.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrdZone As DataGridView
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ChkSel As CheckBox
    Friend WithEvents LblEtaRg As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents CboReg As ComboBox
    Friend WithEvents CboTipo As ComboBox
    Friend WithEvents ChkContab As CheckBox
    Friend WithEvents ChkBvalv As CheckBox
    Friend WithEvents ChkBonOff As CheckBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents RbtTfVar As RadioButton
    Friend WithEvents RbtTfCost As RadioButton
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents PnlVdesDistr As Panel
    Friend WithEvents TxtVdesDistr As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents RbtVvar As RadioButton
    Friend WithEvents RbtVcost As RadioButton
    Friend WithEvents PnlReg As Panel
    Friend WithEvents BtnIns As Button
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewCheckBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewButtonColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
End Class
