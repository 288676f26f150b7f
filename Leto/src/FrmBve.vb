' Edits the ventilation settings of one heated zone: the pre-heating choice, twelve monthly supply
' temperatures and the recovery efficiency of the zone's heating plant. Each time the form is
' activated it takes the vent object of zone indZona and fills the controls through Carica. Every
' edit writes its value back, then CalcThetaSupVent recomputes the zone and Aggiorna redraws both
' monthly grids. indZona must be set before the form is shown.
Imports torvemex.base

Public Class FrmBve
    Dim vent As ClsVent
    ''' <summary>
    ''' One-based; zone indZona is read from zoneH(indZona - 1).
    ''' </summary>
    Public indZona As Int32

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
        ' Carica and Aggiorna write to rows 0 to 11 of both grids, so each grid must hold twelve
        ' month rows.
        ZenvozoForm.MesiGrd(grdThetaSup, 0)
        ZenvozoForm.MesiGrd(grdBve, 0)
    End Sub

    Private Sub Carica()
        ' Setting Checked raises CheckedChanged, so loading also writes BpreRisc back and
        ' recomputes. Values other than 0, 1 or 2 leave the radio buttons unchanged.
        Select Case vent.BpreRisc
            Case 0 : rbtPreRisc0.Checked = True
            Case 1 : rbtPreRisc1.Checked = True
            Case 2 : rbtPreRisc2.Checked = True
        End Select

        ' Month m is stored at index m and shown in row m - 1.
        For m As Int32 = 1 To 12
            grdThetaSup.Rows(m - 1).Cells(0).Value = vent.ThetaSup(m).ToString("0.00")
        Next

        If Prog.edif.impRisc.Count = 0 Then Prog.edif.AggNuovoImp(0)
        ' IDimpRisc is one-based, so 0 or a value past the plant count is reassigned before the
        ' lookup below.
        If vent.IDimpRisc = 0 Or vent.IDimpRisc > Prog.edif.impRisc.Count Then Prog.edif.SetVentImpRisc(indZona)
        ' Assigning Text raises TextChanged, which stores Eta again and recomputes.
        txtEtaRe.Text = Prog.edif.impRisc(vent.IDimpRisc - 1).uta.rec.Eta.ToString
    End Sub

    Private Sub Aggiorna()
        For m As Int32 = 1 To 12
            grdThetaSup.Rows(m - 1).Cells(0).Value = vent.ThetaSup(m).ToString("0.00")
        Next

        For m As Int32 = 1 To 12
            grdBve.Rows(m - 1).Cells(0).Value = vent.Bve(m).ToString("0.00")
        Next
    End Sub

    Private Sub FrmBve_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated also fires when frmRec closes, so changes made there are reloaded.
        vent = Prog.edif.zoneH(indZona - 1).vent

        Carica()
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs)
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    ' The cell editor is a TextBox reused by the grid, so its KeyPress is re-joined each time it shows.
    Private Sub GrdThetaSup_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grdThetaSup.EditingControlShowing
        RemoveHandler e.Control.KeyPress, AddressOf Txt_KeyPress
        AddHandler e.Control.KeyPress, AddressOf Txt_KeyPress
    End Sub

    ''' <summary>
    ''' A typed supply temperature is the pre-heated air of that month (BpreRisc = 1); with the other
    ''' choices CalcThetaSupVent recomputes the column.
    ''' </summary>
    Private Sub GrdThetaSup_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdThetaSup.CellEndEdit
        With grdThetaSup.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ZenvozoForm.ValCella(.Value)
            ' Row 0 becomes month 1 through the vent default indexer.
            vent(e.RowIndex + 1) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(.Value.ToString))
        End With
        Prog.edif.CalcThetaSupVent(indZona)
        Aggiorna()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub RbtPreRisc_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPreRisc0.CheckedChanged, rbtPreRisc1.CheckedChanged, rbtPreRisc2.CheckedChanged
        Dim rdb As RadioButton = CType(sender, RadioButton)

        ' Each radio button's Tag must hold 0, 1 or 2.
        vent.BpreRisc = CByte(rdb.Tag)
        Prog.edif.CalcThetaSupVent(indZona)
        pnlRec.Visible = (vent.BpreRisc = 2)
        Aggiorna()
    End Sub

    Private Sub BtnRec_Click(sender As Object, e As EventArgs) Handles btnRec.Click
        My.Forms.frmRec.indImp = vent.IDimpRisc
        My.Forms.frmRec.ShowDialog()
    End Sub

    Private Sub TxtEtaRe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEtaRe.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtEtaRe_TextChanged(sender As Object, e As EventArgs) Handles txtEtaRe.TextChanged
        ' The same guard as in Carica is repeated because this handler can run before Carica does.
        If vent.IDimpRisc = 0 Or vent.IDimpRisc > Prog.edif.impRisc.Count Then Prog.edif.SetVentImpRisc(indZona)
        Prog.edif.impRisc(vent.IDimpRisc - 1).uta.rec.Eta = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEtaRe.Text))
        Prog.edif.CalcThetaSupVent(indZona)
        Aggiorna()
    End Sub
End Class
