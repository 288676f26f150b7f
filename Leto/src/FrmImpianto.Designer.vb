<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpianto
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
    'E' possibile modificarla in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GrdZone = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GrdImpianti = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GrpImp = New System.Windows.Forms.GroupBox()
        Me.BtnAgg = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkRiscMult = New System.Windows.Forms.CheckBox()
        Me.ChkSel = New System.Windows.Forms.CheckBox()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMod = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColDupl = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColElim = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.GrdZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdImpianti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GrpImp.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.GrdZone.ColumnHeadersHeight = 41
        Me.GrdZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column2, Me.ColSel})
        Me.GrdZone.Location = New System.Drawing.Point(8, 21)
        Me.GrdZone.Name = "GrdZone"
        Me.GrdZone.RowHeadersWidth = 80
        Me.GrdZone.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdZone.Size = New System.Drawing.Size(1179, 464)
        Me.GrdZone.TabIndex = 34
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column1.HeaderText = "Zone"
        Me.Column1.MinimumWidth = 100
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column3
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N1"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column3.HeaderText = "Q'h [kWh]"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "Impianto riscaldamento"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 60
        '
        'ColSel
        '
        Me.ColSel.HeaderText = ""
        Me.ColSel.Name = "ColSel"
        Me.ColSel.Width = 60
        '
        'GrdImpianti
        '
        Me.GrdImpianti.AllowUserToAddRows = False
        Me.GrdImpianti.AllowUserToDeleteRows = False
        Me.GrdImpianti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrdImpianti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrdImpianti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdImpianti.ColumnHeadersHeight = 41
        Me.GrdImpianti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrdImpianti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column19, Me.Column23, Me.Column24, Me.Column22, Me.Column25, Me.Column28, Me.ColMod, Me.ColDupl, Me.ColElim})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrdImpianti.DefaultCellStyle = DataGridViewCellStyle3
        Me.GrdImpianti.Location = New System.Drawing.Point(8, 19)
        Me.GrdImpianti.Name = "GrdImpianti"
        Me.GrdImpianti.ReadOnly = True
        Me.GrdImpianti.RowHeadersWidth = 81
        Me.GrdImpianti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GrdImpianti.Size = New System.Drawing.Size(1179, 469)
        Me.GrdImpianti.TabIndex = 29
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GrpImp, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1219, 1001)
        Me.TableLayoutPanel1.TabIndex = 40
        '
        'GrpImp
        '
        Me.GrpImp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpImp.Controls.Add(Me.BtnAgg)
        Me.GrpImp.Controls.Add(Me.GrdImpianti)
        Me.GrpImp.Location = New System.Drawing.Point(3, 3)
        Me.GrpImp.Name = "GrpImp"
        Me.GrpImp.Size = New System.Drawing.Size(1193, 494)
        Me.GrpImp.TabIndex = 35
        Me.GrpImp.TabStop = False
        Me.GrpImp.Text = "Impianti per la climatizzazione invernale"
        '
        'BtnAgg
        '
        Me.BtnAgg.Location = New System.Drawing.Point(8, 19)
        Me.BtnAgg.Name = "BtnAgg"
        Me.BtnAgg.Size = New System.Drawing.Size(80, 40)
        Me.BtnAgg.TabIndex = 30
        Me.BtnAgg.Text = "Aggiungi"
        Me.BtnAgg.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ChkRiscMult)
        Me.GroupBox1.Controls.Add(Me.ChkSel)
        Me.GroupBox1.Controls.Add(Me.GrdZone)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 503)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1193, 495)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zone termiche"
        '
        'ChkRiscMult
        '
        Me.ChkRiscMult.AutoSize = True
        Me.ChkRiscMult.Location = New System.Drawing.Point(133, 35)
        Me.ChkRiscMult.Name = "ChkRiscMult"
        Me.ChkRiscMult.Size = New System.Drawing.Size(127, 17)
        Me.ChkRiscMult.TabIndex = 36
        Me.ChkRiscMult.Text = "servite da più impianti"
        Me.ChkRiscMult.UseVisualStyleBackColor = True
        '
        'ChkSel
        '
        Me.ChkSel.AutoSize = True
        Me.ChkSel.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ChkSel.Location = New System.Drawing.Point(1130, 23)
        Me.ChkSel.Name = "ChkSel"
        Me.ChkSel.Size = New System.Drawing.Size(48, 31)
        Me.ChkSel.TabIndex = 35
        Me.ChkSel.Text = "Associa"
        Me.ChkSel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ChkSel.UseVisualStyleBackColor = True
        '
        'Column19
        '
        Me.Column19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column19.HeaderText = "Impianto"
        Me.Column19.MinimumWidth = 100
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        '
        'Column23
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N1"
        Me.Column23.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column23.HeaderText = "Q'h [kWh]"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 60
        '
        'Column24
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N1"
        Me.Column24.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column24.HeaderText = "Qgn,in,h [kWh]"
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        Me.Column24.Width = 60
        '
        'Column22
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N3"
        Me.Column22.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column22.HeaderText = "η_h"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Width = 60
        '
        'Column25
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N1"
        Me.Column25.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column25.HeaderText = "Qp,nren,h [kWh]"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.Width = 60
        '
        'Column28
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N1"
        Me.Column28.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column28.HeaderText = "Qp,ren,h [kWh]"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column28.Width = 60
        '
        'ColMod
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = "Associa zone"
        Me.ColMod.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColMod.HeaderText = ""
        Me.ColMod.Name = "ColMod"
        Me.ColMod.ReadOnly = True
        Me.ColMod.Width = 80
        '
        'ColDupl
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = "Duplica"
        Me.ColDupl.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColDupl.HeaderText = ""
        Me.ColDupl.Name = "ColDupl"
        Me.ColDupl.ReadOnly = True
        Me.ColDupl.Width = 80
        '
        'ColElim
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.NullValue = "Elimina"
        Me.ColElim.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColElim.HeaderText = ""
        Me.ColElim.Name = "ColElim"
        Me.ColElim.ReadOnly = True
        Me.ColElim.Width = 80
        '
        'FrmImpianto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1222, 1002)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FrmImpianto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impianto di riscaldamento"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GrdZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdImpianti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GrpImp.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrdZone As System.Windows.Forms.DataGridView
    Friend WithEvents GrdImpianti As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GrpImp As System.Windows.Forms.GroupBox
    Friend WithEvents BtnAgg As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkSel As System.Windows.Forms.CheckBox
    Friend WithEvents ChkRiscMult As System.Windows.Forms.CheckBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMod As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColDupl As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColElim As System.Windows.Forms.DataGridViewButtonColumn
End Class
