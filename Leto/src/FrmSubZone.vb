' Edits one sub-zone object in place. The form loads the zone's destination code, area and volume
' into controls, writes each edit straight back to subZ, and refreshes the two flow labels. The
' caller must set subZ, areaRes and BUMh before showing the form, because Load uses subZ to fill
' the combo before Carica selects an item.
Imports torvemex.base.ZenvozoUtil
Public Class FrmSubZone
    Public subZ As ClsSubZona
    Public areaRes As Double
    Public BUMh As Boolean
    Private Sub Carica()
        lblAreaRes.Text = areaRes.ToString
        ' Codes 1 to 12 map to combo index code minus 1, so code 3 selects index 2.
        If subZ.SubDest < 13 Then
            cboSubDest.SelectedIndex = subZ.SubDest - 1
        Else
            ' Codes 13 and 14 both select the last item, "Servizi".
            cboSubDest.SelectedIndex = cboSubDest.Items.Count - 1
        End If
        txtArea.Text = subZ.Area.ToString
        txtVol.Text = subZ.Vol.ToString
        ' Only labels whose text starts with "m³/" are unit labels, and they follow BUMh.
        For Each lbl As Label In Me.Controls.OfType(Of Label)
            If lbl.Text Like "m³/*" Then
                If BUMh Then
                    lbl.Text = "m³/h"
                Else
                    lbl.Text = "m³/s"
                End If
            End If
        Next
        Aggiorna()
    End Sub

    Private Sub Aggiorna()
        If BUMh Then
            ' Flows are per second, and BUMh multiplies them by 3600, so 0.0125 shows as 45.0.
            lblQve0.Text = (subZ.Qve0 * 3600).ToString("0.0")
            lblQveRif.Text = (subZ.QveRif * 3600).ToString("0.0")
        Else
            lblQve0.Text = subZ.Qve0.ToString("0.0000")
            lblQveRif.Text = subZ.QveRif.ToString("0.0000")
        End If
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        Prog.ColForm(Me)
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub
    Private Sub CboSubDest_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSubDest.SelectedIndexChanged
        If cboSubDest.SelectedItem.ToString Like "Servizi" Then
            ' Servizi is stored as 13 when DestUso is below 4, otherwise as 14, and only Servizi
            ' shows the volume panel.
            If subZ.DestUso < 4 Then
                subZ.SubDest = 13
            Else
                subZ.SubDest = 14
            End If
            pnlVol.Visible = True
        Else
            ' Other items store index plus 1, the inverse of the mapping in Carica.
            subZ.SubDest = cboSubDest.SelectedIndex + 1
            pnlVol.Visible = False
        End If
        Aggiorna()
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtArea.KeyPress, txtVol.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtArea_TextChanged(sender As Object, e As EventArgs) Handles txtArea.TextChanged
        ' An area above areaRes is replaced by areaRes, and setting Text fires this handler again
        ' with the capped value.
        If Val(VirgPunto(txtArea.Text)) > areaRes Then
            MessageBox.Show("Area superiore all'area disponibile")
            txtArea.Text = areaRes.ToString
        End If
        subZ.Area = Val(VirgPunto(txtArea.Text))
        Aggiorna()
    End Sub

    Private Sub FrmSubZone_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboSubDest.Items.Clear()
        For i = 1 To 12
            If SsubDest(subZ.DestUso, i) <> "" Then
                cboSubDest.Items.Add(SsubDest(subZ.DestUso, i))
            End If
        Next
        ' Servizi is added last so that codes 13 and 14 in Carica find it at Count minus 1.
        cboSubDest.Items.Add("Servizi")
        Carica()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Hide()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        ' Area 0 marks a cancel, but edits already written to subZ by the handlers stay.
        subZ.Area = 0
        Me.Hide()
    End Sub

    Private Sub TxtVol_TextChanged(sender As Object, e As EventArgs) Handles txtVol.TextChanged
        subZ.Vol = Val(VirgPunto(txtVol.Text))
        Aggiorna()
    End Sub
End Class
