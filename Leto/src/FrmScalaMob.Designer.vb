<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmScalaMob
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescr = New System.Windows.Forms.TextBox()
        Me.grdQ = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNrPass = New System.Windows.Forms.TextBox()
        Me.grdE = New System.Windows.Forms.DataGridView()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpCd = New System.Windows.Forms.GroupBox()
        Me.rbtIndFreq4 = New System.Windows.Forms.RadioButton()
        Me.rbtIndFreq3 = New System.Windows.Forms.RadioButton()
        Me.rbtIndFreq2 = New System.Windows.Forms.RadioButton()
        Me.rbtIndFreq1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTav = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTbv = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTauto = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTattesa = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpIncl = New System.Windows.Forms.GroupBox()
        Me.lblWcsc = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.pnlIncl = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAlpha = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtH = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.rbtInclPiano = New System.Windows.Forms.RadioButton()
        Me.rbtInclDisc = New System.Windows.Forms.RadioButton()
        Me.rbtInclSalita = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grdZone = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtMill = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        CType(Me.grdQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCd.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpIncl.SuspendLayout()
        Me.pnlIncl.SuspendLayout()
        CType(Me.grdZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(46, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descrizione"
        '
        'txtDescr
        '
        Me.txtDescr.Location = New System.Drawing.Point(114, 24)
        Me.txtDescr.Name = "txtDescr"
        Me.txtDescr.Size = New System.Drawing.Size(400, 20)
        Me.txtDescr.TabIndex = 1
        '
        'grdQ
        '
        Me.grdQ.AllowUserToAddRows = False
        Me.grdQ.AllowUserToDeleteRows = False
        Me.grdQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdQ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQ.DefaultCellStyle = DataGridViewCellStyle16
        Me.grdQ.Location = New System.Drawing.Point(535, 401)
        Me.grdQ.Name = "grdQ"
        Me.grdQ.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdQ.Size = New System.Drawing.Size(406, 317)
        Me.grdQ.TabIndex = 12
        '
        'Column1
        '
        Me.Column1.HeaderText = "giorni"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "E_A [kWh]"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "Qp,ren [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Qp,nren [kWh]"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(194, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(231, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Valore medio del numero di passeggeri al giorno"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNrPass
        '
        Me.txtNrPass.Location = New System.Drawing.Point(430, 140)
        Me.txtNrPass.Name = "txtNrPass"
        Me.txtNrPass.Size = New System.Drawing.Size(50, 20)
        Me.txtNrPass.TabIndex = 14
        '
        'grdE
        '
        Me.grdE.AllowUserToAddRows = False
        Me.grdE.AllowUserToDeleteRows = False
        Me.grdE.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdE.ColumnHeadersVisible = False
        Me.grdE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6})
        Me.grdE.Location = New System.Drawing.Point(10, 401)
        Me.grdE.Name = "grdE"
        Me.grdE.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdE.Size = New System.Drawing.Size(516, 206)
        Me.grdE.TabIndex = 26
        '
        'Column5
        '
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 300
        '
        'Column6
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 60
        '
        'grpCd
        '
        Me.grpCd.Controls.Add(Me.rbtIndFreq4)
        Me.grpCd.Controls.Add(Me.rbtIndFreq3)
        Me.grpCd.Controls.Add(Me.rbtIndFreq2)
        Me.grpCd.Controls.Add(Me.rbtIndFreq1)
        Me.grpCd.Controls.Add(Me.txtNrPass)
        Me.grpCd.Controls.Add(Me.Label3)
        Me.grpCd.Location = New System.Drawing.Point(10, 54)
        Me.grpCd.Name = "grpCd"
        Me.grpCd.Size = New System.Drawing.Size(516, 171)
        Me.grpCd.TabIndex = 29
        Me.grpCd.TabStop = False
        Me.grpCd.Text = "Tipologia di installazione"
        '
        'rbtIndFreq4
        '
        Me.rbtIndFreq4.AutoSize = True
        Me.rbtIndFreq4.Location = New System.Drawing.Point(13, 108)
        Me.rbtIndFreq4.Name = "rbtIndFreq4"
        Me.rbtIndFreq4.Size = New System.Drawing.Size(221, 17)
        Me.rbtIndFreq4.TabIndex = 18
        Me.rbtIndFreq4.TabStop = True
        Me.rbtIndFreq4.Tag = "4"
        Me.rbtIndFreq4.Text = "Stazioni metropolitane con traffico intenso"
        Me.rbtIndFreq4.UseVisualStyleBackColor = True
        '
        'rbtIndFreq3
        '
        Me.rbtIndFreq3.AutoSize = True
        Me.rbtIndFreq3.Location = New System.Drawing.Point(13, 85)
        Me.rbtIndFreq3.Name = "rbtIndFreq3"
        Me.rbtIndFreq3.Size = New System.Drawing.Size(498, 17)
        Me.rbtIndFreq3.TabIndex = 17
        Me.rbtIndFreq3.TabStop = True
        Me.rbtIndFreq3.Tag = "3"
        Me.rbtIndFreq3.Text = "Aeroporti di grande dimensione, stazioni ferroviarie principali, stazioni metropo" & _
            "litane con traffico medio"
        Me.rbtIndFreq3.UseVisualStyleBackColor = True
        '
        'rbtIndFreq2
        '
        Me.rbtIndFreq2.AutoSize = True
        Me.rbtIndFreq2.Location = New System.Drawing.Point(13, 49)
        Me.rbtIndFreq2.Name = "rbtIndFreq2"
        Me.rbtIndFreq2.Size = New System.Drawing.Size(467, 30)
        Me.rbtIndFreq2.TabIndex = 16
        Me.rbtIndFreq2.TabStop = True
        Me.rbtIndFreq2.Tag = "2"
        Me.rbtIndFreq2.Text = "Grandi magazzini, centri commerciali, aeroporti di media dimensione, stazioni per" & _
            " treni regionali," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "stazioni metropolitane con traffico basso,percorsi pedonali mecca" & _
            "nizzati"
        Me.rbtIndFreq2.UseVisualStyleBackColor = True
        '
        'rbtIndFreq1
        '
        Me.rbtIndFreq1.AutoSize = True
        Me.rbtIndFreq1.Location = New System.Drawing.Point(13, 26)
        Me.rbtIndFreq1.Name = "rbtIndFreq1"
        Me.rbtIndFreq1.Size = New System.Drawing.Size(247, 17)
        Me.rbtIndFreq1.TabIndex = 15
        Me.rbtIndFreq1.TabStop = True
        Me.rbtIndFreq1.Tag = "1"
        Me.rbtIndFreq1.Text = "Negozi, musei, biblioteche, luoghi di ricreazione"
        Me.rbtIndFreq1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtTav)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtTbv)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtTauto)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtTattesa)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 233)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(516, 150)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tempi giornalieri"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(486, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "h"
        '
        'txtTav
        '
        Me.txtTav.Location = New System.Drawing.Point(430, 107)
        Me.txtTav.Name = "txtTav"
        Me.txtTav.Size = New System.Drawing.Size(50, 20)
        Me.txtTav.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(133, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(291, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Tempo giornaliero trascorso dall'impianto a velocità nominale"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(486, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "h"
        '
        'txtTbv
        '
        Me.txtTbv.Location = New System.Drawing.Point(430, 81)
        Me.txtTbv.Name = "txtTbv"
        Me.txtTbv.Size = New System.Drawing.Size(50, 20)
        Me.txtTbv.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(393, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Tempo giornaliero trascorso dell'impianto nella condizione di moto a bassa velocit" & _
            "à"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(486, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "h"
        '
        'txtTauto
        '
        Me.txtTauto.Location = New System.Drawing.Point(430, 54)
        Me.txtTauto.Name = "txtTauto"
        Me.txtTauto.Size = New System.Drawing.Size(50, 20)
        Me.txtTauto.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(400, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Tempo giornaliero trascorso dell'impianto nella condizione di avviamento automatic" & _
            "o"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(486, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "h"
        '
        'txtTattesa
        '
        Me.txtTattesa.Location = New System.Drawing.Point(430, 28)
        Me.txtTattesa.Name = "txtTattesa"
        Me.txtTattesa.Size = New System.Drawing.Size(50, 20)
        Me.txtTattesa.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(105, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(319, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Tempo giornaliero trascorso dall'impianto nella condizione di attesa"
        '
        'grpIncl
        '
        Me.grpIncl.Controls.Add(Me.lblWcsc)
        Me.grpIncl.Controls.Add(Me.Label24)
        Me.grpIncl.Controls.Add(Me.Label23)
        Me.grpIncl.Controls.Add(Me.pnlIncl)
        Me.grpIncl.Controls.Add(Me.rbtInclPiano)
        Me.grpIncl.Controls.Add(Me.rbtInclDisc)
        Me.grpIncl.Controls.Add(Me.rbtInclSalita)
        Me.grpIncl.Controls.Add(Me.Label11)
        Me.grpIncl.Controls.Add(Me.txtL)
        Me.grpIncl.Controls.Add(Me.Label12)
        Me.grpIncl.Location = New System.Drawing.Point(535, 54)
        Me.grpIncl.Name = "grpIncl"
        Me.grpIncl.Size = New System.Drawing.Size(285, 329)
        Me.grpIncl.TabIndex = 34
        Me.grpIncl.TabStop = False
        '
        'lblWcsc
        '
        Me.lblWcsc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWcsc.Location = New System.Drawing.Point(148, 286)
        Me.lblWcsc.Name = "lblWcsc"
        Me.lblWcsc.Size = New System.Drawing.Size(50, 20)
        Me.lblWcsc.TabIndex = 24
        Me.lblWcsc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(205, 290)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 13)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "kW"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(28, 282)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(114, 26)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "Potenza in  condizione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "operativa senza carico"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlIncl
        '
        Me.pnlIncl.Controls.Add(Me.Label13)
        Me.pnlIncl.Controls.Add(Me.txtAlpha)
        Me.pnlIncl.Controls.Add(Me.Label16)
        Me.pnlIncl.Controls.Add(Me.Label17)
        Me.pnlIncl.Controls.Add(Me.txtH)
        Me.pnlIncl.Controls.Add(Me.Label18)
        Me.pnlIncl.Location = New System.Drawing.Point(20, 148)
        Me.pnlIncl.Name = "pnlIncl"
        Me.pnlIncl.Size = New System.Drawing.Size(236, 79)
        Me.pnlIncl.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(184, 53)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "°"
        '
        'txtAlpha
        '
        Me.txtAlpha.Location = New System.Drawing.Point(128, 50)
        Me.txtAlpha.Name = "txtAlpha"
        Me.txtAlpha.Size = New System.Drawing.Size(50, 20)
        Me.txtAlpha.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 53)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(109, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Angolo di inclinazione"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(184, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "m"
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(128, 11)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(50, 20)
        Me.txtH.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(74, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Dislivello"
        '
        'rbtInclPiano
        '
        Me.rbtInclPiano.AutoSize = True
        Me.rbtInclPiano.Location = New System.Drawing.Point(20, 107)
        Me.rbtInclPiano.Name = "rbtInclPiano"
        Me.rbtInclPiano.Size = New System.Drawing.Size(169, 17)
        Me.rbtInclPiano.TabIndex = 20
        Me.rbtInclPiano.TabStop = True
        Me.rbtInclPiano.Tag = "0"
        Me.rbtInclPiano.Text = "Marciapiede mobile orizzontale"
        Me.rbtInclPiano.UseVisualStyleBackColor = True
        '
        'rbtInclDisc
        '
        Me.rbtInclDisc.AutoSize = True
        Me.rbtInclDisc.Location = New System.Drawing.Point(20, 73)
        Me.rbtInclDisc.Name = "rbtInclDisc"
        Me.rbtInclDisc.Size = New System.Drawing.Size(250, 17)
        Me.rbtInclDisc.TabIndex = 19
        Me.rbtInclDisc.TabStop = True
        Me.rbtInclDisc.Tag = "-1"
        Me.rbtInclDisc.Text = "Impianto inclinato con funzionamento in discesa"
        Me.rbtInclDisc.UseVisualStyleBackColor = True
        '
        'rbtInclSalita
        '
        Me.rbtInclSalita.AutoSize = True
        Me.rbtInclSalita.Location = New System.Drawing.Point(20, 39)
        Me.rbtInclSalita.Name = "rbtInclSalita"
        Me.rbtInclSalita.Size = New System.Drawing.Size(238, 17)
        Me.rbtInclSalita.TabIndex = 18
        Me.rbtInclSalita.TabStop = True
        Me.rbtInclSalita.Tag = "1"
        Me.rbtInclSalita.Text = "Impianto inclinato con funzionamento in salita"
        Me.rbtInclSalita.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(204, 240)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "m"
        '
        'txtL
        '
        Me.txtL.Location = New System.Drawing.Point(148, 237)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(50, 20)
        Me.txtL.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(83, 241)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Lunghezza"
        '
        'grdZone
        '
        Me.grdZone.AllowUserToAddRows = False
        Me.grdZone.AllowUserToDeleteRows = False
        Me.grdZone.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdZone.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdZone.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.grdZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.Column9, Me.Column10, Me.Column7, Me.Column8})
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdZone.DefaultCellStyle = DataGridViewCellStyle25
        Me.grdZone.Location = New System.Drawing.Point(10, 635)
        Me.grdZone.Name = "grdZone"
        Me.grdZone.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdZone.Size = New System.Drawing.Size(516, 193)
        Me.grdZone.TabIndex = 70
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn2.HeaderText = "Associazione a zone riscaldate"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.ToolTipText = "Consumo elettrico per illuminazione"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.ToolTipText = "Consumo di energia parassita"
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Percentuale area"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "Millesimi"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 60
        '
        'Column10
        '
        Me.Column10.HeaderText = "Percentuale millesimi"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "Piano"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 40
        '
        'Column8
        '
        Me.Column8.HeaderText = "Percentuale piano"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 60
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(683, 24)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(50, 20)
        Me.txtAnno.TabIndex = 149
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(574, 27)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(103, 13)
        Me.Label29.TabIndex = 148
        Me.Label29.Text = "Anno di installazione"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMill
        '
        Me.TxtMill.Location = New System.Drawing.Point(267, 612)
        Me.TxtMill.Name = "TxtMill"
        Me.TxtMill.Size = New System.Drawing.Size(50, 20)
        Me.TxtMill.TabIndex = 153
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(101, 615)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 13)
        Me.Label14.TabIndex = 152
        Me.Label14.Text = "Millesimi totali serviti dall'impianto"
        '
        'FrmScalaMob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1033, 859)
        Me.ControlBox = False
        Me.Controls.Add(Me.TxtMill)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.grdZone)
        Me.Controls.Add(Me.grpIncl)
        Me.Controls.Add(Me.grpCd)
        Me.Controls.Add(Me.grdE)
        Me.Controls.Add(Me.grdQ)
        Me.Controls.Add(Me.txtDescr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "FrmScalaMob"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fabbisogno energetico di un ascensore"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCd.ResumeLayout(False)
        Me.grpCd.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpIncl.ResumeLayout(False)
        Me.grpIncl.PerformLayout()
        Me.pnlIncl.ResumeLayout(False)
        Me.pnlIncl.PerformLayout()
        CType(Me.grdZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescr As System.Windows.Forms.TextBox
    Friend WithEvents grdQ As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNrPass As System.Windows.Forms.TextBox
    Friend WithEvents grdE As System.Windows.Forms.DataGridView
    Friend WithEvents grpCd As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbtIndFreq4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtIndFreq3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtIndFreq2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtIndFreq1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTav As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTbv As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTauto As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTattesa As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpIncl As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAlpha As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents rbtInclPiano As System.Windows.Forms.RadioButton
    Friend WithEvents rbtInclDisc As System.Windows.Forms.RadioButton
    Friend WithEvents rbtInclSalita As System.Windows.Forms.RadioButton
    Friend WithEvents pnlIncl As System.Windows.Forms.Panel
    Friend WithEvents lblWcsc As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents grdZone As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtAnno As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtMill As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
