<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUteU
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtVolN = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtRicAria = New System.Windows.Forms.TextBox
        Me.chkSemplTerr = New System.Windows.Forms.CheckBox
        Me.grpAria = New System.Windows.Forms.GroupBox
        Me.rbtAria5 = New System.Windows.Forms.RadioButton
        Me.rbtAria4 = New System.Windows.Forms.RadioButton
        Me.rbtAria3 = New System.Windows.Forms.RadioButton
        Me.rbtAria2 = New System.Windows.Forms.RadioButton
        Me.rbtAria1 = New System.Windows.Forms.RadioButton
        Me.chkSemplHU = New System.Windows.Forms.CheckBox
        Me.grpAmbConf = New System.Windows.Forms.GroupBox
        Me.LblBtr = New System.Windows.Forms.Label
        Me.lblFattCorr = New System.Windows.Forms.Label
        Me.cboAmbConf = New System.Windows.Forms.ComboBox
        Me.pnlCalcCompl = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblHV = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtArea = New System.Windows.Forms.TextBox
        Me.GrdTemp = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grpAria.SuspendLayout()
        Me.grpAmbConf.SuspendLayout()
        Me.pnlCalcCompl.SuspendLayout()
        CType(Me.GrdTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtVolN
        '
        Me.txtVolN.Location = New System.Drawing.Point(137, 21)
        Me.txtVolN.Name = "txtVolN"
        Me.txtVolN.Size = New System.Drawing.Size(50, 20)
        Me.txtVolN.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(62, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume netto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(193, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "m³"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(191, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "vol/h"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(62, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Ricambi d'aria"
        '
        'txtRicAria
        '
        Me.txtRicAria.Location = New System.Drawing.Point(137, 59)
        Me.txtRicAria.Name = "txtRicAria"
        Me.txtRicAria.Size = New System.Drawing.Size(50, 20)
        Me.txtRicAria.TabIndex = 3
        '
        'chkSemplTerr
        '
        Me.chkSemplTerr.AutoSize = True
        Me.chkSemplTerr.Location = New System.Drawing.Point(85, 162)
        Me.chkSemplTerr.Name = "chkSemplTerr"
        Me.chkSemplTerr.Size = New System.Drawing.Size(147, 30)
        Me.chkSemplTerr.TabIndex = 4
        Me.chkSemplTerr.Text = "Calcolo semplificato delle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dispersioni v" & _
            "erso il terreno"
        Me.chkSemplTerr.UseVisualStyleBackColor = True
        '
        'grpAria
        '
        Me.grpAria.Controls.Add(Me.rbtAria5)
        Me.grpAria.Controls.Add(Me.rbtAria4)
        Me.grpAria.Controls.Add(Me.rbtAria3)
        Me.grpAria.Controls.Add(Me.rbtAria2)
        Me.grpAria.Controls.Add(Me.rbtAria1)
        Me.grpAria.ForeColor = System.Drawing.Color.Black
        Me.grpAria.Location = New System.Drawing.Point(297, 10)
        Me.grpAria.Name = "grpAria"
        Me.grpAria.Size = New System.Drawing.Size(334, 205)
        Me.grpAria.TabIndex = 7
        Me.grpAria.TabStop = False
        Me.grpAria.Text = "Tipo di tenuta all'aria"
        '
        'rbtAria5
        '
        Me.rbtAria5.Location = New System.Drawing.Point(15, 162)
        Me.rbtAria5.Name = "rbtAria5"
        Me.rbtAria5.Size = New System.Drawing.Size(310, 35)
        Me.rbtAria5.TabIndex = 4
        Me.rbtAria5.TabStop = True
        Me.rbtAria5.Tag = "5"
        Me.rbtAria5.Text = "Ambiente non a tenuta a causa di numerose giunzioni non sigillate oppure di ampie" & _
            " o numerose aperture di ventilazione"
        Me.rbtAria5.UseVisualStyleBackColor = True
        '
        'rbtAria4
        '
        Me.rbtAria4.Location = New System.Drawing.Point(15, 126)
        Me.rbtAria4.Name = "rbtAria4"
        Me.rbtAria4.Size = New System.Drawing.Size(310, 35)
        Me.rbtAria4.TabIndex = 3
        Me.rbtAria4.TabStop = True
        Me.rbtAria4.Tag = "4"
        Me.rbtAria4.Text = "Ambiente non a tenuta a causa di localizzate giunzioni non sigillate o di apertur" & _
            "e di ventilazione permanenti"
        Me.rbtAria4.UseVisualStyleBackColor = True
        '
        'rbtAria3
        '
        Me.rbtAria3.Location = New System.Drawing.Point(15, 90)
        Me.rbtAria3.Name = "rbtAria3"
        Me.rbtAria3.Size = New System.Drawing.Size(310, 35)
        Me.rbtAria3.TabIndex = 2
        Me.rbtAria3.TabStop = True
        Me.rbtAria3.Tag = "3"
        Me.rbtAria3.Text = "Ambiente con tutte le giunzioni tra componenti ben sigillate e con piccole apertur" & _
            "e di ventilazione"
        Me.rbtAria3.UseVisualStyleBackColor = True
        '
        'rbtAria2
        '
        Me.rbtAria2.Location = New System.Drawing.Point(15, 55)
        Me.rbtAria2.Name = "rbtAria2"
        Me.rbtAria2.Size = New System.Drawing.Size(310, 35)
        Me.rbtAria2.TabIndex = 1
        Me.rbtAria2.TabStop = True
        Me.rbtAria2.Tag = "2"
        Me.rbtAria2.Text = "Ambiente con tutte le giunzioni tra componenti ben sigillate, senza aperture di v" & _
            "entilazione"
        Me.rbtAria2.UseVisualStyleBackColor = True
        '
        'rbtAria1
        '
        Me.rbtAria1.Location = New System.Drawing.Point(16, 19)
        Me.rbtAria1.Name = "rbtAria1"
        Me.rbtAria1.Size = New System.Drawing.Size(310, 35)
        Me.rbtAria1.TabIndex = 0
        Me.rbtAria1.TabStop = True
        Me.rbtAria1.Tag = "1"
        Me.rbtAria1.Text = "Ambiente senza porte o finestre, con tutte le giunzioni tra componenti ben sigill" & _
            "ate, senza aperture di ventilazione"
        Me.rbtAria1.UseVisualStyleBackColor = True
        '
        'chkSemplHU
        '
        Me.chkSemplHU.AutoSize = True
        Me.chkSemplHU.Location = New System.Drawing.Point(40, 40)
        Me.chkSemplHU.Name = "chkSemplHU"
        Me.chkSemplHU.Size = New System.Drawing.Size(283, 17)
        Me.chkSemplHU.TabIndex = 8
        Me.chkSemplHU.Text = "Calcolo semplificato delle dispersioni attraverso la zona"
        Me.chkSemplHU.UseVisualStyleBackColor = True
        Me.chkSemplHU.Visible = False
        '
        'grpAmbConf
        '
        Me.grpAmbConf.Controls.Add(Me.LblBtr)
        Me.grpAmbConf.Controls.Add(Me.lblFattCorr)
        Me.grpAmbConf.Controls.Add(Me.cboAmbConf)
        Me.grpAmbConf.ForeColor = System.Drawing.Color.Black
        Me.grpAmbConf.Location = New System.Drawing.Point(38, 68)
        Me.grpAmbConf.Name = "grpAmbConf"
        Me.grpAmbConf.Size = New System.Drawing.Size(475, 88)
        Me.grpAmbConf.TabIndex = 11
        Me.grpAmbConf.TabStop = False
        Me.grpAmbConf.Text = "Tipo di ambiente"
        '
        'LblBtr
        '
        Me.LblBtr.BackColor = System.Drawing.SystemColors.Control
        Me.LblBtr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBtr.Location = New System.Drawing.Point(409, 55)
        Me.LblBtr.Name = "LblBtr"
        Me.LblBtr.Size = New System.Drawing.Size(50, 20)
        Me.LblBtr.TabIndex = 15
        Me.LblBtr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFattCorr
        '
        Me.lblFattCorr.Location = New System.Drawing.Point(283, 52)
        Me.lblFattCorr.Name = "lblFattCorr"
        Me.lblFattCorr.Size = New System.Drawing.Size(103, 26)
        Me.lblFattCorr.TabIndex = 1
        Me.lblFattCorr.Text = "Fattore di correzione di riferimento"
        Me.lblFattCorr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAmbConf
        '
        Me.cboAmbConf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmbConf.FormattingEnabled = True
        Me.cboAmbConf.Items.AddRange(New Object() {"Ambiente con una parete esterna", "Ambiente senza serramenti esterni e con almeno due pareti esterne", "Ambiente con serramenti esterni e con almeno due pareti esterne (per esempio au" & _
                    "torimesse)", "Ambiente con tre pareti esterne (per esempio vani scala esterni)", "Sottotetto con tasso di ventilazione elevato senza rivestimento con feltro o assito", "Sottotetto con tetto non isolato", "Sottotetto con tetto isolato", "Aree interne di circolazione (senza muri esterni e con ricambio d'aria minore di 0.5" & _
                    " Vol/h", "Aree interne di ventilazione liberamente ventilate"})
        Me.cboAmbConf.Location = New System.Drawing.Point(6, 24)
        Me.cboAmbConf.Name = "cboAmbConf"
        Me.cboAmbConf.Size = New System.Drawing.Size(453, 21)
        Me.cboAmbConf.TabIndex = 0
        '
        'pnlCalcCompl
        '
        Me.pnlCalcCompl.Controls.Add(Me.chkSemplTerr)
        Me.pnlCalcCompl.Controls.Add(Me.Label7)
        Me.pnlCalcCompl.Controls.Add(Me.lblHV)
        Me.pnlCalcCompl.Controls.Add(Me.Label6)
        Me.pnlCalcCompl.Controls.Add(Me.grpAria)
        Me.pnlCalcCompl.Controls.Add(Me.Label3)
        Me.pnlCalcCompl.Controls.Add(Me.Label4)
        Me.pnlCalcCompl.Controls.Add(Me.txtRicAria)
        Me.pnlCalcCompl.Controls.Add(Me.Label2)
        Me.pnlCalcCompl.Controls.Add(Me.Label1)
        Me.pnlCalcCompl.Controls.Add(Me.txtVolN)
        Me.pnlCalcCompl.Location = New System.Drawing.Point(35, 201)
        Me.pnlCalcCompl.Name = "pnlCalcCompl"
        Me.pnlCalcCompl.Size = New System.Drawing.Size(667, 241)
        Me.pnlCalcCompl.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(193, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "W/K"
        '
        'lblHV
        '
        Me.lblHV.BackColor = System.Drawing.SystemColors.Control
        Me.lblHV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHV.Location = New System.Drawing.Point(137, 97)
        Me.lblHV.Name = "lblHV"
        Me.lblHV.Size = New System.Drawing.Size(50, 20)
        Me.lblHV.TabIndex = 9
        Me.lblHV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(95, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Hv,ue"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(228, 178)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "m²"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(110, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Area netta"
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(172, 175)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(50, 20)
        Me.txtArea.TabIndex = 13
        '
        'GrdTemp
        '
        Me.GrdTemp.AllowUserToAddRows = False
        Me.GrdTemp.AllowUserToDeleteRows = False
        Me.GrdTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdTemp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.GrdTemp.Location = New System.Drawing.Point(719, 59)
        Me.GrdTemp.Name = "GrdTemp"
        Me.GrdTemp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GrdTemp.Size = New System.Drawing.Size(317, 383)
        Me.GrdTemp.TabIndex = 16
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N1"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "Temperatura esterna"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N1"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "Temperatura interna"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 80
        '
        'FrmUteU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1280, 904)
        Me.ControlBox = False
        Me.Controls.Add(Me.GrdTemp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.chkSemplHU)
        Me.Controls.Add(Me.grpAmbConf)
        Me.Controls.Add(Me.pnlCalcCompl)
        Me.Name = "FrmUteU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati generali"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grpAria.ResumeLayout(False)
        Me.grpAmbConf.ResumeLayout(False)
        Me.pnlCalcCompl.ResumeLayout(False)
        Me.pnlCalcCompl.PerformLayout()
        CType(Me.GrdTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtVolN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRicAria As System.Windows.Forms.TextBox
    Friend WithEvents chkSemplTerr As System.Windows.Forms.CheckBox
    Friend WithEvents grpAria As System.Windows.Forms.GroupBox
    Friend WithEvents rbtAria5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAria4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAria3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAria2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAria1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkSemplHU As System.Windows.Forms.CheckBox
    Friend WithEvents grpAmbConf As System.Windows.Forms.GroupBox
    Friend WithEvents lblFattCorr As System.Windows.Forms.Label
    Friend WithEvents cboAmbConf As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCalcCompl As System.Windows.Forms.Panel
    Friend WithEvents lblHV As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents LblBtr As System.Windows.Forms.Label
    Friend WithEvents GrdTemp As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
