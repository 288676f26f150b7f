' Keeps one zone's ventilation data in step with this form. Each input handler writes its
' control's value into vent or carico and then recomputes and redraws the display. When the hour
' option is selected, flows typed by the user are divided by 3600 before they are stored. Aggiorna
' redraws the sub-zone grid, the flow labels and the monthly table from vent and zona.
' AggiornaQvOpen reruns carico.CalcCarico and redraws the opening and flow grids. Sub-zones are
' edited through FrmSubZone on a clone, and grid row indexes match the indexes of vent.subZone and
' carico.QvTransfer.
Imports torvemex.base

Partial Public Class FrmVent
    Inherits System.Windows.Forms.Form

#Region "Variabili private"

#End Region


#Region "Gestione finestra"
    ''' <summary>
    ''' Rebuilds every vent and zona display after an input changes, so each handler calls it last.
    ''' indZona is 1-based, which is why the building arrays are indexed with indZona - 1. CalcQHnd
    ''' and CalcQCnd run for both second arguments 0 and 1 before zona.CalcHV, so the values shown
    ''' below are read only after that recalculation.
    ''' </summary>
    Private Sub Aggiorna()
        'mette tutto a 0
        Prog.edif.CalcQHnd(indZona - 1, 0)
        Prog.edif.CalcQCnd(indZona - 1, 0)
        Prog.edif.CalcQHnd(indZona - 1, 1)
        Prog.edif.CalcQCnd(indZona - 1, 1)
        zona.CalcHV()

        With GrdSubZone.Rows
            ' Rows are cleared and re-added in one batch, so row i always shows vent.subZone(i).
            ' The header numbers them from 1.
            .Clear()
            ' The guard is needed because Rows.Add with a count of 0 would not add an empty batch.
            If vent.subZone.Count > 0 Then .Add(vent.subZone.Count)
            For i As Integer = 0 To vent.subZone.Count - 1
                Dim sub0 As ClsSubZona = vent.subZone(i)
                .Item(i).HeaderCell.Value = (i + 1).ToString
                .Item(i).Cells(0).Value = SsubDest(sub0.DestUso, sub0.SubDest)
                .Item(i).Cells(1).Value = sub0.Area
                ' Stored flows are per second. In hour mode they are multiplied by 3600 and
                ' rounded to one decimal, so 0.0125 is shown as 45.0.
                If rbtUMs.Checked Then
                    .Item(i).Cells(2).Value = sub0.Qve0.ToString("0.0000")
                    .Item(i).Cells(3).Value = sub0.QveRif.ToString("0.0000")
                Else
                    .Item(i).Cells(2).Value = (3600 * sub0.Qve0).ToString("0.0") 'Valori in m3/h
                    .Item(i).Cells(3).Value = (3600 * sub0.QveRif).ToString("0.0") 'Valori in m3/h
                End If
            Next

            ' Any area not yet assigned to a sub-zone gets one extra row at index subZone.Count.
            ' For example, Area 100 with AreaSub 80 shows 20. Its edit and delete cells (4 and 5)
            ' are blanked, and CellClick ignores that row.
            If vent.Area - vent.AreaSub > 0 Then
                .Add()
                .Item(vent.subZone.Count).Cells(0).Value = "Area non gestita"
                .Item(vent.subZone.Count).Cells(1).Value = (vent.Area - vent.AreaSub).ToString
                .Item(vent.subZone.Count).Cells(4).Value = ""
                .Item(vent.subZone.Count).Cells(5).Value = ""
                ' New sub-zones can be added only while some area is still unassigned.
                btnAggiungi.Enabled = True
            Else
                btnAggiungi.Enabled = False
            End If
        End With
        GrdSubZone.ClearSelection()

        ' The summary labels follow the same unit rule as the grid: four decimals per second, or
        ' times 3600 with one decimal per hour.
        If rbtUMs.Checked Then
            LblQve0.Text = vent.Qve0.ToString("0.0000")
            LblQve0mn.Text = vent.Qve0mn.ToString("0.0000")
            LblQ1vex.Text = vent.Q1vex.ToString("0.0000")
            LblQvef.Text = vent.Qvef.ToString("0.0000")
            LblQvex.Text = vent.Qvex.ToString("0.0000")
        Else
            LblQve0.Text = (3600 * vent.Qve0).ToString("0.0")
            LblQve0mn.Text = (3600 * vent.Qve0mn).ToString("0.0")
            LblQ1vex.Text = (3600 * vent.Q1vex).ToString("0.0")
            LblQvef.Text = (3600 * vent.Qvef).ToString("0.0")
            LblQvex.Text = (3600 * vent.Qvex).ToString("0.0")
        End If

        LblHv.Text = zona.HV.ToString("0.0")

        'Tabella riepilogo flussi
        With grdQ
            ' Rows 0 to 11 hold months 1 to 12, because the monthly arrays are read with 1-based
            ' indexes. Only the flow column depends on the unit choice; the heat columns always
            ' use one decimal.
            For i As Integer = 1 To 12
                If rbtUMs.Checked Then
                    .Rows(i - 1).Cells(0).Value = zona.vent.Qve(i).ToString("0.0000")
                Else
                    .Rows(i - 1).Cells(0).Value = (3600 * zona.vent.Qve(i)).ToString("0.0")
                End If
                .Rows(i - 1).Cells(1).Value = zona.QHveRif(i).ToString("0.0")
                .Rows(i - 1).Cells(2).Value = zona.QHveEff(i).ToString("0.0")
                .Rows(i - 1).Cells(3).Value = zona.QCveRif(i).ToString("0.0")
                .Rows(i - 1).Cells(4).Value = zona.QCveEff(i).ToString("0.0")
                .Rows(i - 1).Cells(5).Value = zona.vent.QHwvVe(i).ToString("0.0")
                .Rows(i - 1).Cells(6).Value = zona.vent.QCwvVe(i).ToString("0.0")
                .Rows(i - 1).Cells(7).Value = zona.vent.QHhum(i).ToString("0.0")
                .Rows(i - 1).Cells(8).Value = zona.vent.QChum(i).ToString("0.0")
            Next
            ' Row 12 is the totals row, so grdQ must have at least 13 rows. Columns 0, 5 and 6 of
            ' that row are not written here.
            .Rows(12).Cells(1).Value = zona.QHveRifTot.ToString("0.0")
            .Rows(12).Cells(2).Value = zona.QHveEffTot.ToString("0.0")
            .Rows(12).Cells(3).Value = zona.QCveRifTot.ToString("0.0")
            .Rows(12).Cells(4).Value = zona.QCveEffTot.ToString("0.0")
            .Rows(12).Cells(7).Value = zona.vent.QHhumTot.ToString("0.0")
            .Rows(12).Cells(8).Value = zona.vent.QChumTot.ToString("0.0")
        End With
    End Sub

#End Region

#Region "Inserimento ventilazione"

    ''' <summary>
    ''' The combo index is stored directly as TipoVent. Index 0 zeroes both Brisc and Braffr,
    ''' because in a single-line If every colon-separated statement depends on the condition. Index
    ''' 0 also hides the mechanical panels; any other index shows them.
    ''' </summary>
    Private Sub CboVent_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVent.SelectedIndexChanged
        vent.TipoVent = cboVent.SelectedIndex
        If vent.TipoVent = 0 Then vent.Brisc = 0 : vent.Braffr = 0
        pnlMecc.Visible = vent.TipoVent > 0
        chkBrisc.Visible = vent.TipoVent > 0
        chkBraffr.Visible = vent.TipoVent > 0
        GrpQvtransf.Visible = vent.TipoVent > 0
        GrpQveProg.Visible = vent.TipoVent > 0

        Aggiorna()
        ' Other views are refreshed only for the calculations that are switched on for the
        ' building.
        If Prog.edif.Bcalc11300 = 1 Then FrmMainLeto.InitNodiVent()
        If Prog.edif.BcalcCarichi = 1 Then CaricaCarico()
    End Sub

#End Region

#Region "Calcolo delle zone di ventilazione"

    ''' <summary>
    ''' Only the edit column (4) and delete column (5) of real sub-zone rows act. The header row has
    ''' RowIndex -1, and the unassigned-area row gives i greater than the count; both exit here.
    ''' </summary>
    Private Sub GrdSubZone_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSubZone.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 4 Then Exit Sub
        Dim i As Integer = e.RowIndex + 1
        If i > vent.subZone.Count Then Exit Sub

        Select Case e.ColumnIndex
            Case 4
                With FrmSubZone
                    .BUMh = rbtUMh.Checked
                    ' The dialog works on a clone, so closing it without a valid result leaves the
                    ' stored sub-zone untouched.
                    .subZ = vent.subZone(i - 1).Clone
                    ' The limit offered is the free area plus this sub-zone's own area. For
                    ' example, Area 100, AreaSub 80 and a 30 m² sub-zone give 50, so the sub-zone
                    ' can grow up to that size.
                    .areaRes = vent.Area - vent.AreaSub + .subZ.Area
                    .ShowDialog()
                    ' A clone with area 0 is taken as no change. Otherwise it replaces the entry,
                    ' and QveRif is recomputed before its text box and the grids are redrawn.
                    If .subZ.Area > 0 Then
                        vent.subZone(i - 1) = .subZ.Clone
                        vent.CalcQveRif()
                        If rbtUMs.Checked Then
                            TxtQveRif.Text = vent.QveRif.ToString("0.0000")
                        Else
                            TxtQveRif.Text = (3600 * vent.QveRif).ToString("0.0")
                        End If
                        Aggiorna()
                    End If
                    ' FrmSubZone is used as a default instance, so it is closed and disposed here
                    ' to give the next call a fresh form.
                    .Close()
                    .Dispose()
                End With
            Case 5
                If MessageBox.Show("Eliminare la zona " & SsubDest(vent.subZone(i - 1).DestUso, vent.subZone(i - 1).SubDest) &
                        "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Removing the entry shifts later sub-zones down one index. The full redraw in
                    ' Aggiorna renumbers the rows to match.
                    vent.subZone.RemoveAt(i - 1)
                    vent.CalcQveRif()
                    i = 0
                    If rbtUMs.Checked Then
                        TxtQveRif.Text = vent.QveRif.ToString("0.0000")
                    Else
                        TxtQveRif.Text = (3600 * vent.QveRif).ToString("0.0")
                    End If
                    Aggiorna()
                End If
        End Select
    End Sub

    Private Sub BtnAggiungi_Click(sender As Object, e As EventArgs) Handles btnAggiungi.Click
        With FrmSubZone
            ' A new sub-zone may use at most the currently free area. It starts from the zone's
            ' DestUso and is added only if the dialog leaves it with a positive area.
            .areaRes = vent.Area - vent.AreaSub
            .subZ = New ClsSubZona(vent.DestUso)
            .BUMh = rbtUMh.Checked
            .ShowDialog()
            If .subZ.Area > 0 Then
                Dim sz As ClsSubZona = .subZ.Clone
                vent.subZone.Add(sz)
                vent.CalcQveRif()
                If rbtUMs.Checked Then
                    TxtQveRif.Text = vent.QveRif.ToString("0.0000")
                Else
                    TxtQveRif.Text = (3600 * vent.QveRif).ToString("0.0")
                End If
                Aggiorna()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub RbtPerm_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPerm3.CheckedChanged, rbtPerm2.CheckedChanged, rbtPerm1.CheckedChanged
        ' CheckedChanged fires for both the button being cleared and the one being set. The
        ' Checked test makes only the newly selected button act. Its Tag holds the value to store,
        ' and N50 and Nnat are read after the assignment so the labels show the new result.
        Dim rb As RadioButton = sender
        If rb.Checked Then vent.Perm = rb.Tag : LblN50.Text = vent.N50.ToString : LblNnat.Text = vent.Nnat.ToString : Aggiorna()
    End Sub

    Private Sub RbtScherm_CheckedChanged(sender As Object, e As EventArgs) Handles rbtScherm3.CheckedChanged, rbtScherm2.CheckedChanged, rbtScherm1.CheckedChanged
        Dim rb As RadioButton = sender
        ' Same pattern as above: the selected button's Tag becomes Scherm, and E and Nnat are
        ' re-read after the change.
        If rb.Checked Then vent.Scherm = rb.Tag : LblE.Text = vent.E.ToString : LblNnat.Text = vent.Nnat.ToString : Aggiorna()
    End Sub

    Private Sub RbtRes_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResMono.CheckedChanged, rbtResMult.CheckedChanged
        Dim rb As RadioButton = sender
        ' The Tag is converted to Byte explicitly for BresMono, unlike the implicit conversions in
        ' the sibling handlers.
        If rb.Checked Then vent.BresMono = CByte(rb.Tag) : LblN50.Text = vent.N50.ToString : LblNnat.Text = vent.Nnat.ToString : Aggiorna()
    End Sub

    Private Sub RbtEsp_CheckedChanged(sender As Object, e As EventArgs) Handles rbtEspUna.CheckedChanged, rbtEspMult.CheckedChanged
        Dim rb As RadioButton = sender
        If rb.Checked Then
            ' The exposure choice feeds two models: vent.Besp for the 11300 figures and
            ' carico.BespMult for the load openings.
            vent.Besp = rb.Tag : LblE.Text = vent.E.ToString : LblF.Text = vent.F.ToString : LblNnat.Text = vent.Nnat.ToString : Aggiorna()
            carico.BespMult = CByte(rb.Tag)
            ' The second-façade inputs are shown only when BespMult is 1.
            PnlAreaFacc2.Visible = carico.BespMult = 1
            PnlAltFacc2.Visible = carico.BespMult = 1
            ' When switching to 1, areas B to D are reloaded from their text boxes, so carico
            ' matches whatever those boxes hold before CalcCarico runs.
            If carico.BespMult = 1 Then
                carico.Ab = Val(VirgPunto(TxtAreaB.Text))
                carico.Ac = Val(VirgPunto(TxtAreaC.Text))
                carico.Ad = Val(VirgPunto(TxtAreaD.Text))
            End If
            AggiornaQvOpen()
        End If
    End Sub

    Private Sub TxtQveSup_TextChanged(sender As Object, e As EventArgs) Handles txtQveSup.TextChanged
        ' Val reads only the leading number, with a period as the decimal separator, and gives 0
        ' for empty text. In hour mode the value is divided by 3600, so 90 is stored as 0.025.
        If rbtUMs.Checked Then
            vent.QveSup = Val(VirgPunto(txtQveSup.Text))
        Else
            vent.QveSup = Val(VirgPunto(txtQveSup.Text)) / 3600
        End If
        Aggiorna()
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQveSup.KeyPress, txtQveExt.KeyPress
        ' Each typed character is replaced by whatever Reali returns before the text box receives
        ' it.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtQveExt_TextChanged(sender As Object, e As EventArgs) Handles txtQveExt.TextChanged
        If rbtUMs.Checked Then
            vent.QveExt = Val(VirgPunto(txtQveExt.Text))
        Else
            vent.QveExt = Val(VirgPunto(txtQveExt.Text)) / 3600
        End If
        Aggiorna()
    End Sub

    ''' <summary>
    ''' The free-cooling group is visible only while the box is checked, and the flag is stored as 1
    ''' or 0.
    ''' </summary>
    Private Sub ChkFreeCool_CheckedChanged(sender As Object, e As EventArgs) Handles chkFreeCool.CheckedChanged
        grpFreeCool.Visible = chkFreeCool.Checked
        If chkFreeCool.Checked Then
            vent.BfreeCool = 1
        Else
            vent.BfreeCool = 0
        End If
        Aggiorna()
    End Sub

    Private Sub TxtQveNight_TextChanged(sender As Object, e As EventArgs) Handles txtQveNight.TextChanged
        If rbtUMs.Checked Then
            vent.QveNight = Val(VirgPunto(txtQveNight.Text))
        Else
            vent.QveNight = Val(VirgPunto(txtQveNight.Text)) / 3600
        End If
        Aggiorna()
    End Sub

    Private Sub CboTipoSens_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoSens.SelectedIndexChanged
        ' FCve is read after TipoSens changes so the label reflects the new sensor type.
        vent.TipoSens = cboTipoSens.SelectedIndex
        LblFCve.Text = vent.FCve.ToString("0.00")
        Aggiorna()
    End Sub

    Private Sub BtnCalcBve_Click(sender As Object, e As EventArgs) Handles btnCalcBve.Click
        ' The dialog receives the zone index before it is shown. BveMn is read only after it
        ' closes, picking up any value it set.
        FrmBve.indZona = indZona
        FrmBve.ShowDialog()
        FrmBve.Close()
        FrmBve.Dispose()
        LblBve.Text = vent.BveMn.ToString("0.00")
        Aggiorna()
    End Sub

    Private Sub ChkBrisc_CheckedChanged(sender As Object, e As EventArgs) Handles chkBrisc.CheckedChanged
        If chkBrisc.Checked Then
            vent.Brisc = 1
        Else
            vent.Brisc = 0
        End If
        Aggiorna()
    End Sub

    Private Sub ChkBraffr_CheckedChanged(sender As Object, e As EventArgs) Handles chkBraffr.CheckedChanged
        If chkBraffr.Checked Then
            vent.Braffr = 1
        Else
            vent.Braffr = 0
        End If
        Aggiorna()
    End Sub

    Private Sub RbtUM_CheckedChanged(sender As Object, e As EventArgs) Handles rbtUMs.CheckedChanged, rbtUMh.CheckedChanged
        ' Only the newly checked unit button reloads the form, so a single switch does not trigger
        ' the reload twice.
        If CType(sender, RadioButton).Checked Then
            Carica()
            If Prog.edif.BcalcCarichi = 1 Then CaricaCarico()
        End If
    End Sub

#End Region

#Region "Ventilazione 11300"

    Private Sub TxtQveRif_TextChanged(sender As Object, e As EventArgs) Handles TxtQveRif.TextChanged

    End Sub

    Private Sub TxtQveRif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQveRif.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' The value is stored on KeyUp, not TextChanged. As a result, code that writes TxtQveRif.Text
    ''' after CalcQveRif does not feed the rounded text back into vent.QveRif.
    ''' </summary>
    Private Sub TxtQveRif_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQveRif.KeyUp
        If rbtUMs.Checked Then
            vent.QveRif = Val(VirgPunto(TxtQveRif.Text))

        Else
            vent.QveRif = Val(VirgPunto(TxtQveRif.Text)) / 3600
        End If
        Aggiorna()
    End Sub

    Private Sub TxtQvComb_TextChanged(sender As Object, e As EventArgs) Handles TxtQvComb.TextChanged
        ' QvComb is stored as typed, with no unit conversion.
        carico.QvComb = Val(VirgPunto(TxtQvComb.Text))
        AggiornaQvOpen()
    End Sub

#End Region



#Region "Carico"

    Private Sub ChkVentSempl_CheckedChanged(sender As Object, e As EventArgs) Handles ChkVentSempl.CheckedChanged

        ' The flag is written to the building's load record for this zone, using the same 0-based
        ' indexing as Aggiorna.
        If ChkVentSempl.Checked Then
            Prog.edif.CarichiZo(indZona - 1).BventSempl = 1
        Else
            Prog.edif.CarichiZo(indZona - 1).BventSempl = 0
        End If
        ' In simplified mode the calculation panel and rows 1 and 2 of GrdQv are hidden.
        PnlCalc.Visible = Not ChkVentSempl.Checked
        For j As Integer = 1 To 2
            GrdQv.Rows(j).Visible = Not ChkVentSempl.Checked
        Next
        AggiornaQvOpen()
    End Sub

#Region "Aree di ingresso"

    Private Sub TxtAreaA_TextChanged(sender As Object, e As EventArgs) Handles TxtAreaA.TextChanged
        carico.Aa = Val(VirgPunto(TxtAreaA.Text))
        AggiornaQvOpen()
    End Sub

    Private Sub TxtAreaB_TextChanged(sender As Object, e As EventArgs) Handles TxtAreaB.TextChanged
        carico.Ab = Val(VirgPunto(TxtAreaB.Text))
        AggiornaQvOpen()
    End Sub

    Private Sub TxtAreaC_TextChanged(sender As Object, e As EventArgs) Handles TxtAreaC.TextChanged
        carico.Ac = Val(VirgPunto(TxtAreaC.Text))
        AggiornaQvOpen()
    End Sub

    Private Sub TxtAreaD_TextChanged(sender As Object, e As EventArgs) Handles TxtAreaD.TextChanged
        carico.Ad = Val(VirgPunto(TxtAreaD.Text))
        AggiornaQvOpen()
    End Sub

    Private Sub TxtArea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAreaA.KeyPress, TxtAreaB.KeyPress, TxtAreaC.KeyPress, TxtAreaD.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Recalculates the load model and redraws the opening flows. Unlike vent, carico holds these
    ''' flows per hour, so per-second mode divides by 3600. For example, 180 is shown as 0.0500.
    ''' </summary>
    Private Sub AggiornaQvOpen()
        carico.CalcCarico()
        ' Rows 0, 1 and 2 are the first façade, the second façade and their combination. The
        ' columns are the th part, the w part and the total.
        With GrdQvOpen
            If rbtUMs.Checked Then
                .Rows(0).Cells(0).Value = (carico.QvOpenFac1th / 3600).ToString("0.0000")
                .Rows(0).Cells(1).Value = (carico.QvOpenFac1w / 3600).ToString("0.0000")
                .Rows(0).Cells(2).Value = (carico.QvOpenFac1 / 3600).ToString("0.0000")
                .Rows(1).Cells(0).Value = (carico.QvOpenFac2th / 3600).ToString("0.0000")
                .Rows(1).Cells(1).Value = (carico.QvOpenFac2w / 3600).ToString("0.0000")
                .Rows(1).Cells(2).Value = (carico.QvOpenFac2 / 3600).ToString("0.0000")
                .Rows(2).Cells(0).Value = (carico.QvOpenFac12th / 3600).ToString("0.0000")
                .Rows(2).Cells(1).Value = (carico.QvOpenFac12w / 3600).ToString("0.0000")
                .Rows(2).Cells(2).Value = (carico.QvOpenFac12 / 3600).ToString("0.0000")
            Else
                .Rows(0).Cells(0).Value = carico.QvOpenFac1th.ToString("0.0")
                .Rows(0).Cells(1).Value = carico.QvOpenFac1w.ToString("0.0")
                .Rows(0).Cells(2).Value = carico.QvOpenFac1.ToString("0.0")
                .Rows(1).Cells(0).Value = carico.QvOpenFac2th.ToString("0.0")
                .Rows(1).Cells(1).Value = carico.QvOpenFac2w.ToString("0.0")
                .Rows(1).Cells(2).Value = carico.QvOpenFac2.ToString("0.0")
                .Rows(2).Cells(0).Value = carico.QvOpenFac12th.ToString("0.0")
                .Rows(2).Cells(1).Value = carico.QvOpenFac12w.ToString("0.0")
                .Rows(2).Cells(2).Value = carico.QvOpenFac12.ToString("0.0")
            End If
            .ClearSelection()
        End With
        ' The shared flow grid is redrawn from the same recalculated carico.
        AggiornaGrdQv(GrdQv, carico, rbtUMs.Checked)
    End Sub

#End Region

#Region "Altezze rispetto a 0 riferimento"

    Private Sub TxtH1_TextChanged(sender As Object, e As EventArgs) Handles TxtH1.TextChanged
        ' Each height is stored as typed, and the opening flows are recomputed immediately.
        carico.H1 = Val(VirgPunto(TxtH1.Text))
        AggiornaQvOpen()
    End Sub

    Private Sub TxtH2_TextChanged(sender As Object, e As EventArgs) Handles TxtH2.TextChanged
        carico.H2 = Val(VirgPunto(TxtH2.Text))
        AggiornaQvOpen()
    End Sub

    Private Sub TxtH12_TextChanged(sender As Object, e As EventArgs) Handles TxtH12.TextChanged
        carico.H12 = Val(VirgPunto(TxtH12.Text))
        AggiornaQvOpen()
    End Sub

    Private Sub TxtH_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtH1.KeyPress, TxtH12.KeyPress, TxtH2.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtHg_TextChanged(sender As Object, e As EventArgs) Handles TxtHg.TextChanged
        carico.Hgz = Val(VirgPunto(TxtHg.Text))
        AggiornaQvOpen()
    End Sub

#End Region

#Region "Ventilazione interzonale"

    Private Sub BtnAddTransf_Click(sender As Object, e As EventArgs) Handles BtnAddTransf.Click
        ' Each transfer flow is a pair of values, one per editable column, starting at 0.
        carico.QvTransfer.Add(New Double() {0, 0})
        ' The new row goes just above the total row. Its index is therefore QvTransfer.Count - 1,
        ' keeping grid rows aligned with list entries.
        GrdQvTransf.Rows.Insert(GrdQvTransf.Rows.Count - 1) 'l'ultima riga esiste già e si chiama "Totale"
        With GrdQvTransf.Rows(carico.QvTransfer.Count - 1)
            .HeaderCell.Value = carico.QvTransfer.Count.ToString
            If rbtUMs.Checked Then
                .Cells(0).Value = "0,000"
                .Cells(1).Value = "0,000"
            Else
                .Cells(0).Value = "0,0"
                .Cells(1).Value = "0,0"
            End If
        End With
    End Sub

    Private Sub GrdQvTransf_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdQvTransf.CellClick
        ' Column 2 deletes the flow, except on the header row and the total row. The list entry
        ' and the grid row are removed at the same index so they stay aligned.
        If e.ColumnIndex = 2 And e.RowIndex >= 0 And e.RowIndex <> GrdQvTransf.Rows.Count - 1 Then
            If MessageBox.Show("Eliminare il flusso " & e.RowIndex + 1 & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
                carico.QvTransfer.RemoveAt(e.RowIndex)
                GrdQvTransf.Rows.RemoveAt(e.RowIndex)
                AggiornaQvTransf()
            End If
        End If
    End Sub

    Private Sub GrdQvTransf_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdQvTransf.CellEndEdit
        ' Only columns 0 and 1 of flow rows are editable inputs; the total row is excluded.
        If e.ColumnIndex < 0 Or e.ColumnIndex > 1 Or e.RowIndex = GrdQvTransf.Rows.Count - 1 Then Exit Sub
        With GrdQvTransf.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ValCella(.Value)
            ' The parsed value goes into the pair at the same row and column, which relies on the
            ' row-to-list alignment kept by the add and delete handlers.
            Dim d As Double = Val(VirgPunto(GrdQvTransf.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
            carico.QvTransfer(e.RowIndex)(e.ColumnIndex) = d
            AggiornaQvOpen()
            ' The total cell is written after AggiornaQvOpen has rerun CalcCarico.
            GrdQvTransf.Rows(GrdQvTransf.Rows.Count - 1).Cells(0).Value = carico.QvTransferTot.ToString
        End With
    End Sub

#End Region


#End Region


    Private Sub GrdQvTransf_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdQvTransf.CellContentClick

    End Sub

    Private Sub GrdQv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdQv.CellContentClick

    End Sub

    Private Sub GrdQvOpen_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdQvOpen.CellContentClick

    End Sub

#Region "Main Form"

    Private Sub FrmVent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tabs for calculations that are switched off are removed when the form loads, so their
        ' controls are never shown.
        If Prog.edif.Bcalc11300 = 0 Then TabCalc.TabPages.Remove(TabFabb)
        If Prog.edif.BcalcCarichi = 0 Then TabCalc.TabPages.Remove(TabCarico)
    End Sub

#End Region

    Private Sub LblHv_Click(sender As Object, e As EventArgs) Handles LblHv.Click

    End Sub

    Private Sub LblDestUso_Click(sender As Object, e As EventArgs) Handles LblDestUso.Click

    End Sub

    Private Sub GrdSubZone_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSubZone.CellContentClick

    End Sub
End Class
