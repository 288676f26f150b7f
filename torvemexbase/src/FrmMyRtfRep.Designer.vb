<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMyRtfRep
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PnlView = New System.Windows.Forms.Panel()
        Me.pnlBarra = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnPDF = New System.Windows.Forms.Button()
        Me.btnRTF = New System.Windows.Forms.Button()
        Me.btnFirst = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.txtPag = New System.Windows.Forms.TextBox()
        Me.lblPagTot = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnLast = New System.Windows.Forms.Button()
        Me.btnZoomMeno = New System.Windows.Forms.Button()
        Me.btnZoomPiu = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.pnlBarra.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBarra
        '
        Me.pnlBarra.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnPDF, Me.btnRTF, Me.btnFirst, Me.btnBack, Me.txtPag, Me.lblPagTot, Me.btnNext, Me.btnLast, Me.btnZoomMeno, Me.btnZoomPiu, Me.btnChiudi})
        Me.pnlBarra.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBarra.Height = 32
        Me.pnlBarra.Name = "pnlBarra"
        Me.btnPDF.Text = "PDF"
        Me.btnRTF.Text = "RTF"
        Me.btnFirst.Text = "|<"
        Me.btnBack.Text = "<"
        Me.btnNext.Text = ">"
        Me.btnLast.Text = ">|"
        Me.btnZoomMeno.Text = "-"
        Me.btnZoomPiu.Text = "+"
        Me.btnChiudi.Text = "Chiudi"
        Me.txtPag.Width = 40
        Me.txtPag.Name = "txtPag"
        Me.lblPagTot.AutoSize = True
        Me.lblPagTot.Name = "lblPagTot"
        '
        'PnlView
        '
        Me.PnlView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlView.Name = "PnlView"
        '
        'FrmMyRtfRep
        '
        Me.ClientSize = New System.Drawing.Size(837, 586)
        Me.Controls.Add(Me.PnlView)
        Me.Controls.Add(Me.pnlBarra)
        Me.Name = "FrmMyRtfRep"
        Me.Text = "Anteprima"
        Me.pnlBarra.ResumeLayout(False)
        Me.pnlBarra.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Protected Friend WithEvents PnlView As System.Windows.Forms.Panel
    Friend WithEvents pnlBarra As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnPDF As System.Windows.Forms.Button
    Friend WithEvents btnRTF As System.Windows.Forms.Button
    Friend WithEvents btnFirst As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Protected Friend WithEvents txtPag As System.Windows.Forms.TextBox
    Friend WithEvents lblPagTot As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnLast As System.Windows.Forms.Button
    Friend WithEvents btnZoomMeno As System.Windows.Forms.Button
    Friend WithEvents btnZoomPiu As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
End Class
