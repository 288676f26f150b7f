' Edits one lighting room of a zone: a new room when indLoc is 0, otherwise an existing entry of
' the zone's ill.locali. Load resolves the zone, snapshots an existing room into originale and
' computes the area left for this room. It then fills the sub-destination list and pushes the room
' into the controls through Carica. Each control handler writes its value straight into locale and
' calls Aggiorna to redraw the factor labels and the monthly grid. Cancel restores the snapshot
' before hiding.
Imports torvemex.base

Public Class FrmLocIllum
    ''' <summary>
    ''' One-based index over zoneH followed by zoneU.
    ''' </summary>
    Public indZona As Integer
    ''' <summary>
    ''' Zero means a new room; otherwise a one-based index into ill.locali.
    ''' </summary>
    Public indLoc As Integer

    Dim ill As ClsIllum
    Public locale As ClsLocIllum
    Dim areaRes As Double
    ''' <summary>
    ''' Set only for an existing room, and read back only by Cancel.
    ''' </summary>
    Dim originale As ClsLocIllum

    Private Sub Carica()
        lblAreaRes.Text = areaRes.ToString
        With locale
            txtDescr.Text = .descr
            ' SubDest, IndControlPres and IndLux are stored one-based, while IndD and Bautom are
            ' stored as raw combo indices.
            cboSubDest.SelectedIndex = .SubDest - 1
            txtArea.Text = .area.ToString
            ' Pn is shown multiplied by 1000, and TxtPn_TextChanged divides it back, so a stored
            ' 0.012 shows as 12.
            txtPn.Text = (.Pn * 1000.0).ToString
            txtFC.Text = .FC.ToString
            ' The presence-control combo is only loaded when Bcentr is not 1.
            If .Bcentr = 1 Then
                chkBcentr.Checked = True
            Else
                chkBcentr.Checked = False
                cboSubDest.SelectedIndex = .SubDest - 1
                cboControlPres.SelectedIndex = .IndControlPres - 1
            End If
            cboD.SelectedIndex = .IndD
            cboLux.SelectedIndex = .IndLux - 1
            cboControlLuce.SelectedIndex = .Bautom
        End With
        Aggiorna()
    End Sub

    Private Sub Aggiorna()
        With locale
            lblFA.Text = .Fa.ToString("0.00")
            lblFoc.Text = .Foc.ToString("0.00")
            lblFO.Text = .Fo.ToString("0.00")

            lblFDS.Text = .Fds.ToString("0.00")
            lblFDC.Text = .Fdc.ToString("0.00")
            lblFD.Text = .FdAnno.ToString("0.00")

            For i = 1 To 12
                grdQ.Rows(i - 1).Cells(0).Value = .FD(i).ToString("0.00")
                ' Monthly value is Pn·FC·(Td·Fo·FD + Tn·Fo); e.g. Pn 0.5, FC 1, Td 100, Fo 1, FD
                ' 0.5, Tn 20 gives 0.5·(50+20) = 35.
                grdQ.Rows(i - 1).Cells(1).Value = (.Pn * .FC * (ill.Td(i) * .Fo * .FD(i) + ill.Tn(i) * .Fo)).ToString("0.00")    'FC
            Next

            ' Row 12 holds the same formula with the yearly totals.
            grdQ.Rows(12).Cells(0).Value = .FdAnno.ToString("0.00")
            grdQ.Rows(12).Cells(1).Value = (.Pn * .FC * (ill.TdAnno * .Fo * .FdAnno + ill.TnAnno * .Fo)).ToString("0.00")    'FC Cella F16

        End With
    End Sub

    Public Sub New()
        InitializeComponent()

        Prog.ColForm(Me)
        ZenvozoForm.MesiGrd(grdQ, 1)
    End Sub

    Private Sub CboSubDest_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSubDest.SelectedIndexChanged
        If cboSubDest.SelectedIndex >= 0 Then
            locale.SubDest = cboSubDest.SelectedIndex + 1
            Aggiorna()
        End If
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtArea.KeyPress, txtPn.KeyPress, txtFC.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtArea_TextChanged(sender As Object, e As EventArgs) Handles txtArea.TextChanged
        ' Resetting the text re-enters this handler once with a value that passes the check, so
        ' locale.area never exceeds areaRes.
        If ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtArea.Text)) > areaRes Then
            MessageBox.Show("Area superiore all'area disponibile")
            txtArea.Text = areaRes.ToString
        End If
        locale.area = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtArea.Text))
        Aggiorna()
    End Sub

    Private Sub FrmLocIllum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Indices past the zoneH count map into zoneU; with 3 zoneH, indZona 5 gives zoneU(1) and
        ' indZona 2 gives zoneH(1).
        If indZona > Prog.edif.zoneH.Count Then
            ill = Prog.edif.zoneU(indZona - Prog.edif.zoneH.Count - 1).illum
        Else
            ill = Prog.edif.zoneH(indZona - 1).illum
        End If
        If indLoc = 0 Then
            locale = New ClsLocIllum(ill.DestUso)
        Else
            locale = ill.locali(indLoc - 1)
            originale = New ClsLocIllum(ill.DestUso)
            CopiaCampi(locale, originale)
        End If
        ' The room's own area is added back so it stays available to it; e.g. Area 100, AreaIll 70
        ' and room 20 give 50.
        areaRes = ill.Area - ill.AreaIll + locale.area

        cboSubDest.Items.Clear()

        For i = 1 To 6
            ' Slots with an empty name are skipped.
            If SsubDestIllum(locale.DestUso, i) <> "" Then
                cboSubDest.Items.Add(SsubDestIllum(locale.DestUso, i))
            End If
        Next

        ' Must run after ill and areaRes are set, because setting each control fires handlers that
        ' call Aggiorna and compare against areaRes.
        Carica()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Hide()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        ' A new room gets area 0. An existing room gets back the values it had on load.
        If indLoc = 0 Then
            locale.area = 0.0
        Else
            CopiaCampi(originale, locale)
        End If
        Hide()
    End Sub

    ''' <summary>
    ''' Copies only these ten fields. It is used both to snapshot on load and to restore on Cancel.
    ''' </summary>
    Private Sub CopiaCampi(da As ClsLocIllum, a As ClsLocIllum)
        a.descr = da.descr
        a.SubDest = da.SubDest
        a.area = da.area
        a.Pn = da.Pn
        a.FC = da.FC
        a.Bcentr = da.Bcentr
        a.IndControlPres = da.IndControlPres
        a.IndD = da.IndD
        a.IndLux = da.IndLux
        a.Bautom = da.Bautom
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        locale.descr = txtDescr.Text
    End Sub

    Private Sub TxtFC_TextChanged(sender As Object, e As EventArgs) Handles txtFC.TextChanged
        locale.FC = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtFC.Text))
        Aggiorna()
    End Sub

    Private Sub TxtPn_TextChanged(sender As Object, e As EventArgs) Handles txtPn.TextChanged
        ' Divides by 1000 to undo the scaling applied in Carica.
        locale.Pn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPn.Text)) / 1000.0
        Aggiorna()
    End Sub

    Private Sub ChkBcentr_CheckedChanged(sender As Object, e As EventArgs) Handles chkBcentr.CheckedChanged
        ' A value of 1 in Bcentr hides the pnlFO panel.
        If chkBcentr.Checked Then
            locale.Bcentr = 1
            pnlFO.Visible = False
        Else
            locale.Bcentr = 0
            pnlFO.Visible = True
        End If
        Aggiorna()
    End Sub

    Private Sub CboControlPres_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboControlPres.SelectedIndexChanged
        If cboControlPres.SelectedIndex >= 0 Then
            locale.IndControlPres = cboControlPres.SelectedIndex + 1
            Aggiorna()
        End If
    End Sub

    Private Sub CboD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboD.SelectedIndexChanged
        If cboD.SelectedIndex >= 0 Then
            ' The raw combo index is stored here, unlike the one-based SubDest and IndLux.
            locale.IndD = cboD.SelectedIndex
            Aggiorna()
        End If
    End Sub

    Private Sub CboLux_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLux.SelectedIndexChanged
        If cboLux.SelectedIndex >= 0 Then
            locale.IndLux = cboLux.SelectedIndex + 1
            Aggiorna()
        End If
    End Sub

    Private Sub CboControlLuce_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboControlLuce.SelectedIndexChanged
        If cboControlLuce.SelectedIndex >= 0 Then
            ' Bautom takes the raw combo index, matching how Carica reads it back.
            locale.Bautom = cboControlLuce.SelectedIndex
            Aggiorna()
        End If
    End Sub
End Class
