<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAscens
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.grpImp = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTipoImp = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboTipoArg = New System.Windows.Forms.ComboBox()
        Me.chkMassaBil = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtP = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboNrFerm = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtH = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNrImp = New System.Windows.Forms.TextBox()
        Me.chkManovraColl = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboFreq = New System.Windows.Forms.ComboBox()
        Me.txtNrPass = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grpServ = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboQuadro = New System.Windows.Forms.ComboBox()
        Me.chkInverter = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboTipoIll = New System.Windows.Forms.ComboBox()
        Me.chkSpegn = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEaltri = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblEd = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtMill = New System.Windows.Forms.TextBox()
        Me.grdZone = New System.Windows.Forms.DataGridView()
        Me.grdQ = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpImp.SuspendLayout()
        Me.grpServ.SuspendLayout()
        CType(Me.grdZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdQ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.Text = "Descrizione"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(180, 12)
        Me.txtDescr.Size = New System.Drawing.Size(362, 20)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Size = New System.Drawing.Size(150, 13)
        Me.Label2.Text = "Anno di installazione"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(180, 38)
        Me.txtAnno.Size = New System.Drawing.Size(60, 20)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.TabIndex = 3
        '
        'grpImp
        '
        Me.grpImp.Controls.Add(Me.Label3)
        Me.grpImp.Controls.Add(Me.cboTipoImp)
        Me.grpImp.Controls.Add(Me.Label4)
        Me.grpImp.Controls.Add(Me.cboTipoArg)
        Me.grpImp.Controls.Add(Me.chkMassaBil)
        Me.grpImp.Controls.Add(Me.Label5)
        Me.grpImp.Controls.Add(Me.txtP)
        Me.grpImp.Controls.Add(Me.Label6)
        Me.grpImp.Controls.Add(Me.cboNrFerm)
        Me.grpImp.Controls.Add(Me.Label7)
        Me.grpImp.Controls.Add(Me.txtH)
        Me.grpImp.Controls.Add(Me.Label8)
        Me.grpImp.Controls.Add(Me.txtNrImp)
        Me.grpImp.Controls.Add(Me.chkManovraColl)
        Me.grpImp.Controls.Add(Me.Label9)
        Me.grpImp.Controls.Add(Me.cboFreq)
        Me.grpImp.Controls.Add(Me.txtNrPass)
        Me.grpImp.Controls.Add(Me.Label10)
        Me.grpImp.Location = New System.Drawing.Point(12, 70)
        Me.grpImp.Size = New System.Drawing.Size(530, 245)
        Me.grpImp.TabStop = False
        Me.grpImp.Text = "Caratteristiche dell'impianto"
        Me.grpImp.Name = "grpImp"
        Me.grpImp.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 25)
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.Text = "Tipo di impianto"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        '
        'cboTipoImp
        '
        Me.cboTipoImp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoImp.FormattingEnabled = True
        Me.cboTipoImp.Items.AddRange(New Object() {"1 - A fune con contrappeso", "2 - Oleodinamico", "3 - Oleodinamico (piattaforme χ = 0,30)", "4 - Altro azionamento"})
        Me.cboTipoImp.Location = New System.Drawing.Point(168, 22)
        Me.cboTipoImp.Size = New System.Drawing.Size(350, 21)
        Me.cboTipoImp.Name = "cboTipoImp"
        Me.cboTipoImp.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 52)
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.Text = "Tipo di argano (impianto 1)"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        '
        'cboTipoArg
        '
        Me.cboTipoArg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoArg.FormattingEnabled = True
        Me.cboTipoArg.Items.AddRange(New Object() {"Argano tipo 1 (χ = 0,50)", "Argano tipo 2 (χ = 0,65)", "Argano tipo 3 (χ = 0,70)", "Argano tipo 4 (χ = 0,80)"})
        Me.cboTipoArg.Location = New System.Drawing.Point(168, 49)
        Me.cboTipoArg.Size = New System.Drawing.Size(350, 21)
        Me.cboTipoArg.Name = "cboTipoArg"
        Me.cboTipoArg.TabIndex = 8
        '
        'chkMassaBil
        '
        Me.chkMassaBil.AutoSize = True
        Me.chkMassaBil.Location = New System.Drawing.Point(168, 76)
        Me.chkMassaBil.Size = New System.Drawing.Size(200, 17)
        Me.chkMassaBil.Text = "Con massa di bilanciamento"
        Me.chkMassaBil.UseVisualStyleBackColor = True
        Me.chkMassaBil.Name = "chkMassaBil"
        Me.chkMassaBil.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 103)
        Me.Label5.Size = New System.Drawing.Size(150, 13)
        Me.Label5.Text = "Portata nominale [kg]"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 10
        '
        'txtP
        '
        Me.txtP.Location = New System.Drawing.Point(168, 100)
        Me.txtP.Size = New System.Drawing.Size(60, 20)
        Me.txtP.Name = "txtP"
        Me.txtP.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 130)
        Me.Label6.Size = New System.Drawing.Size(150, 13)
        Me.Label6.Text = "Numero di fermate"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 12
        '
        'cboNrFerm
        '
        Me.cboNrFerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNrFerm.FormattingEnabled = True
        Me.cboNrFerm.Items.AddRange(New Object() {"2", "3", "4 o più"})
        Me.cboNrFerm.Location = New System.Drawing.Point(168, 127)
        Me.cboNrFerm.Size = New System.Drawing.Size(100, 21)
        Me.cboNrFerm.Name = "cboNrFerm"
        Me.cboNrFerm.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 157)
        Me.Label7.Size = New System.Drawing.Size(150, 13)
        Me.Label7.Text = "Corsa [m]"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 14
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(168, 154)
        Me.txtH.Size = New System.Drawing.Size(60, 20)
        Me.txtH.Name = "txtH"
        Me.txtH.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 184)
        Me.Label8.Size = New System.Drawing.Size(150, 13)
        Me.Label8.Text = "Numero di impianti"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 16
        '
        'txtNrImp
        '
        Me.txtNrImp.Location = New System.Drawing.Point(168, 181)
        Me.txtNrImp.Size = New System.Drawing.Size(60, 20)
        Me.txtNrImp.Name = "txtNrImp"
        Me.txtNrImp.TabIndex = 17
        '
        'chkManovraColl
        '
        Me.chkManovraColl.AutoSize = True
        Me.chkManovraColl.Location = New System.Drawing.Point(250, 183)
        Me.chkManovraColl.Size = New System.Drawing.Size(200, 17)
        Me.chkManovraColl.Text = "Manovra collettiva"
        Me.chkManovraColl.UseVisualStyleBackColor = True
        Me.chkManovraColl.Name = "chkManovraColl"
        Me.chkManovraColl.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 211)
        Me.Label9.Size = New System.Drawing.Size(150, 13)
        Me.Label9.Text = "Frequenza di utilizzo"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 19
        '
        'cboFreq
        '
        Me.cboFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFreq.FormattingEnabled = True
        Me.cboFreq.Location = New System.Drawing.Point(168, 208)
        Me.cboFreq.Size = New System.Drawing.Size(130, 21)
        Me.cboFreq.Name = "cboFreq"
        Me.cboFreq.TabIndex = 20
        '
        'txtNrPass
        '
        Me.txtNrPass.Location = New System.Drawing.Point(310, 208)
        Me.txtNrPass.Size = New System.Drawing.Size(60, 20)
        Me.txtNrPass.Name = "txtNrPass"
        Me.txtNrPass.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(375, 211)
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.Text = "corse al giorno"
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 22
        '
        'grpServ
        '
        Me.grpServ.Controls.Add(Me.Label11)
        Me.grpServ.Controls.Add(Me.cboQuadro)
        Me.grpServ.Controls.Add(Me.chkInverter)
        Me.grpServ.Controls.Add(Me.Label12)
        Me.grpServ.Controls.Add(Me.cboTipoIll)
        Me.grpServ.Controls.Add(Me.chkSpegn)
        Me.grpServ.Controls.Add(Me.Label13)
        Me.grpServ.Controls.Add(Me.txtEaltri)
        Me.grpServ.Location = New System.Drawing.Point(12, 325)
        Me.grpServ.Size = New System.Drawing.Size(530, 155)
        Me.grpServ.TabStop = False
        Me.grpServ.Text = "Servizi accessori"
        Me.grpServ.Name = "grpServ"
        Me.grpServ.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 25)
        Me.Label11.Size = New System.Drawing.Size(150, 13)
        Me.Label11.Text = "Quadro elettrico"
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 24
        '
        'cboQuadro
        '
        Me.cboQuadro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuadro.FormattingEnabled = True
        Me.cboQuadro.Items.AddRange(New Object() {"Consumo in attesa 0,8 kWh/giorno", "Consumo in attesa 1,2 kWh/giorno"})
        Me.cboQuadro.Location = New System.Drawing.Point(168, 22)
        Me.cboQuadro.Size = New System.Drawing.Size(350, 21)
        Me.cboQuadro.Name = "cboQuadro"
        Me.cboQuadro.TabIndex = 25
        '
        'chkInverter
        '
        Me.chkInverter.AutoSize = True
        Me.chkInverter.Location = New System.Drawing.Point(168, 50)
        Me.chkInverter.Size = New System.Drawing.Size(200, 17)
        Me.chkInverter.Text = "Con inverter"
        Me.chkInverter.UseVisualStyleBackColor = True
        Me.chkInverter.Name = "chkInverter"
        Me.chkInverter.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 79)
        Me.Label12.Size = New System.Drawing.Size(150, 13)
        Me.Label12.Text = "Illuminazione della cabina"
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 27
        '
        'cboTipoIll
        '
        Me.cboTipoIll.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoIll.FormattingEnabled = True
        Me.cboTipoIll.Items.AddRange(New Object() {"Neon", "Fluorescenti compatte", "LED", "Tipo 4", "Tipo 5"})
        Me.cboTipoIll.Location = New System.Drawing.Point(168, 76)
        Me.cboTipoIll.Size = New System.Drawing.Size(200, 21)
        Me.cboTipoIll.Name = "cboTipoIll"
        Me.cboTipoIll.TabIndex = 28
        '
        'chkSpegn
        '
        Me.chkSpegn.AutoSize = True
        Me.chkSpegn.Location = New System.Drawing.Point(168, 103)
        Me.chkSpegn.Size = New System.Drawing.Size(200, 17)
        Me.chkSpegn.Text = "Spegnimento automatico della luce"
        Me.chkSpegn.UseVisualStyleBackColor = True
        Me.chkSpegn.Name = "chkSpegn"
        Me.chkSpegn.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 130)
        Me.Label13.Size = New System.Drawing.Size(150, 13)
        Me.Label13.Text = "Altri dispositivi [kWh/giorno]"
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 30
        '
        'txtEaltri
        '
        Me.txtEaltri.Location = New System.Drawing.Point(168, 127)
        Me.txtEaltri.Size = New System.Drawing.Size(60, 20)
        Me.txtEaltri.Name = "txtEaltri"
        Me.txtEaltri.TabIndex = 31
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 495)
        Me.Label14.Size = New System.Drawing.Size(150, 13)
        Me.Label14.Text = "Fabbisogno giornaliero [kWh]"
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 32
        '
        'lblEd
        '
        Me.lblEd.BackColor = System.Drawing.SystemColors.Control
        Me.lblEd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEd.Location = New System.Drawing.Point(180, 493)
        Me.lblEd.Size = New System.Drawing.Size(70, 20)
        Me.lblEd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEd.Name = "lblEd"
        Me.lblEd.TabIndex = 33
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(560, 15)
        Me.Label15.Size = New System.Drawing.Size(200, 13)
        Me.Label15.Text = "Millesimi totali serviti dall'impianto"
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 34
        '
        'TxtMill
        '
        Me.TxtMill.Location = New System.Drawing.Point(780, 12)
        Me.TxtMill.Size = New System.Drawing.Size(60, 20)
        Me.TxtMill.Name = "TxtMill"
        Me.TxtMill.TabIndex = 35
        '
        'grdZone
        '
        Me.grdZone.AllowUserToAddRows = False
        Me.grdZone.AllowUserToDeleteRows = False
        Me.grdZone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11})
        Me.grdZone.Location = New System.Drawing.Point(560, 40)
        Me.grdZone.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdZone.Size = New System.Drawing.Size(560, 200)
        Me.grdZone.Name = "grdZone"
        Me.grdZone.TabIndex = 36
        '
        'grdQ
        '
        Me.grdQ.AllowUserToAddRows = False
        Me.grdQ.AllowUserToDeleteRows = False
        Me.grdQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdQ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.grdQ.Location = New System.Drawing.Point(560, 255)
        Me.grdQ.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQ.Size = New System.Drawing.Size(406, 317)
        Me.grdQ.Name = "grdQ"
        Me.grdQ.TabIndex = 37
        '
        'Column1
        '
        Me.Column1.HeaderText = "giorni"
        Me.Column1.ReadOnly = False
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 70
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Qel [kWh]"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 70
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Qp,ren [kWh]"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 70
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Qp,nren [kWh]"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 70
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Zona riscaldata"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 150
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Servita"
        Me.Column6.ReadOnly = False
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 60
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.HeaderText = "Percentuale area"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.HeaderText = "Millesimi"
        Me.Column8.ReadOnly = False
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 60
        Me.Column8.Name = "Column8"
        '
        'Column9
        '
        Me.Column9.HeaderText = "Percentuale millesimi"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 60
        Me.Column9.Name = "Column9"
        '
        'Column10
        '
        Me.Column10.HeaderText = "Piano"
        Me.Column10.ReadOnly = False
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 60
        Me.Column10.Name = "Column10"
        '
        'Column11
        '
        Me.Column11.HeaderText = "Percentuale piano"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 60
        Me.Column11.Name = "Column11"
        '
        'FrmAscens
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1140, 590)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.grpImp)
        Me.Controls.Add(Me.grpServ)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblEd)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtMill)
        Me.Controls.Add(Me.grdZone)
        Me.Controls.Add(Me.grdQ)
        Me.Name = "FrmAscens"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fabbisogno energetico di un ascensore"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdQ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpImp.ResumeLayout(False)
        Me.grpImp.PerformLayout()
        Me.grpServ.ResumeLayout(False)
        Me.grpServ.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtDescr As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtAnno As TextBox
    Friend WithEvents grpImp As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cboTipoImp As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cboTipoArg As ComboBox
    Friend WithEvents chkMassaBil As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtP As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cboNrFerm As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtH As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtNrImp As TextBox
    Friend WithEvents chkManovraColl As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cboFreq As ComboBox
    Friend WithEvents txtNrPass As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents grpServ As GroupBox
    Friend WithEvents Label11 As Label
    Friend WithEvents cboQuadro As ComboBox
    Friend WithEvents chkInverter As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents cboTipoIll As ComboBox
    Friend WithEvents chkSpegn As CheckBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtEaltri As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents lblEd As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TxtMill As TextBox
    Friend WithEvents grdZone As DataGridView
    Friend WithEvents grdQ As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewCheckBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
End Class
