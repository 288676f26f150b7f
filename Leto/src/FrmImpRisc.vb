''' <summary>
''' Shows the building's heating zones and heating systems held in edif in two grids, and lets the
''' user add, duplicate, delete or edit systems and their zone associations. Aggiorna recalculates
''' the zones and systems and then redraws both grids, and it runs again each time the form is
''' activated, so values are refreshed when the user comes back from FrmAssocZone. IDimp holds the
''' selected system as a 1-based position in edif.impRisc, and 0 means nothing is selected. Each
''' zone's maxImpRisc list runs parallel to edif.impRisc by position, so every add or remove of a
''' system is mirrored in every zone.
''' </summary>
Public Class FrmImpRisc


    Private Sub FrmImpRisc_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Call Aggiorna()
    End Sub
    ''' <summary>
    ''' Styles the form, then makes it an MDI child of FrmMainLeto, sized to the main form's
    ''' MisuraInt.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Call torvemex.base.ZenvozoForm.ColForm(Me, My.Resources.leto, applCol)
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt
    End Sub

    Private Sub ChkBassente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call FrmMainLeto.InitNodiRisc()
    End Sub

    ''' <summary>
    ''' Adds a new system through AggNuovoImp(0), then recalculates so the new row appears.
    ''' </summary>
    Private Sub BtnAgg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgg.Click
        Call edif.AggNuovoImp(0)
        Call Aggiorna()
    End Sub
    ''' <summary>
    ''' The order of calculation matters: every zone is computed first, then CalcQimpHacs, then
    ''' CalcQimpTot(0), and only after that are the grids filled.
    ''' </summary>
    Private Sub Aggiorna()
        Dim i As Integer
        For i = 0 To edif.zoneH.Count - 1
            Call edif.CalcQzona(i)
        Next
        Call edif.CalcQimpHacs()
        Call edif.CalcQimpTot(0)
        With grdZoneRisc
            .Rows.Clear()
            If edif.zoneH.Count > 0 Then
                ' Adding all rows in one call lets Rows(i) be addressed directly in the loop.
                .Rows.Add(edif.zoneH.Count)
                For i = 0 To edif.zoneH.Count - 1
                    Dim z As ClsZona = edif.zoneH.Item(i)
                    ' Recomputes the ventilation reference and then the zone again before QHnd1tot
                    ' is read for display.
                    Call z.vent.CalcQveRif

                    Call edif.CalcQzona(i)
                    .Rows(i).HeaderCell.Value = (i + 1).ToString
                    .Rows(i).Cells(0).Value = z.descr
                    .Rows(i).Cells(1).Value = z.QHnd1tot.ToString("0.0")
                    .Rows(i).Cells(2).Value = "-"
                    ' Lists the 1-based numbers of the systems whose maxImpRisc entry is above
                    ' zero. For example, {0, 5, 2} gives "2, 3" once the trailing ", " is trimmed.
                    ' If no entry is above zero, the cell keeps "-".
                    Dim s As String = ""
                    Dim j As Integer
                    For j = 1 To z.maxImpRisc.Count
                        If z.maxImpRisc(j - 1) > 0 Then s += j.ToString + ", "
                    Next
                    If s.Length > 0 Then
                        s = s.Substring(0, s.Length - 2)
                        .Rows(i).Cells(2).Value = s
                    End If
                Next
            End If
        End With
        With grdImpRisc
            .Rows.Clear()
            If edif.impRisc.Count > 0 Then
                .Rows.Add(edif.impRisc.Count)
                For i = 0 To edif.impRisc.Count - 1
                    Dim ir As ClsImpianto = edif.impRisc.Item(i)
                    .Rows(i).HeaderCell.Value = (i + 1).ToString
                    .Rows(i).Cells(0).Value = ir.descr
                    .Rows(i).Cells(1).Value = ir.QoutTot.ToString("0.0")
                    .Rows(i).Cells(2).Value = ir.generazione.QinTot.ToString("0.0")
                    .Rows(i).Cells(3).Value = ir.Eta.ToString("0.000")
                    .Rows(i).Cells(4).Value = ir.QpNrenTot.ToString("0.0")
                    .Rows(i).Cells(5).Value = ir.QpRenTot.ToString("0.0")
                Next

            End If
        End With
        Call FrmMainLeto.InitNodiRisc()
    End Sub
    Dim IDimp As Integer


    Private Sub BtnMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMod.Click
        If IDimp = 0 Then
            MessageBox.Show("Selezionare l'impianto da modificare")
            Exit Sub
        End If
        With FrmAssocZone
            .tipoAss = 6
            .IDimp = IDimp

            .WindowState = FormWindowState.Maximized
        End With
        Me.Hide()
        FrmAssocZone.Show()
    End Sub

    ''' <summary>
    ''' A header click gives RowIndex -1, so IDimp becomes 0. Any position outside 1..Count disables
    ''' the four action buttons.
    ''' </summary>
    Private Sub GrdImpRisc_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdImpRisc.CellClick
        IDimp = e.RowIndex + 1
        If IDimp > 0 And IDimp <= edif.impRisc.Count Then
            btnMod.Enabled = True
            btnDupl.Enabled = True
            btnElim.Enabled = True
            btnZone.Enabled = True
        Else
            btnMod.Enabled = False
            btnDupl.Enabled = False
            btnElim.Enabled = False
            btnZone.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Appends a clone with a new name from NomeImp and adds a 0 to each zone so the parallel lists
    ''' stay aligned. It then selects the copy and opens FrmAssocZone modally, outside the MDI
    ''' parent.
    ''' </summary>
    Private Sub BtnDupl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDupl.Click
        If IDimp < 0 Then
            MsgBox("Selezionare l'impianto da duplicare")
            Exit Sub
        End If
        Dim imp As ClsImpianto = edif.impRisc(IDimp - 1).Clone
        imp.descr = NomeImp(imp.descr)

        For Each z As ClsZona In edif.zoneH
            z.maxImpRisc.Add(0)
        Next
        edif.impRisc.Add(imp)
        IDimp = edif.impRisc.Count
        With FrmAssocZone
            .tipoAss = 6
            .IDimp = IDimp
            .txtDescr.Text = imp.descr
            .MdiParent = Nothing
            .ShowDialog()
            ' An empty description on return is taken as a cancel, and both appends are undone.
            If .txtDescr.Text = "" Then
                edif.impRisc.Remove(imp)
                For Each z As ClsZona In edif.zoneH
                    ' Removing the last entry undoes the 0 that was appended above for this copy.
                    z.maxImpRisc.RemoveAt(z.maxImpRisc.Count - 1)
                Next
                IDimp = 0
                btnMod.Enabled = False
                btnDupl.Enabled = False
                btnElim.Enabled = False
                btnZone.Enabled = False
            Else
                Call Aggiorna()
            End If
        End With
    End Sub

    Private Sub BtnElim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElim.Click
        If IDimp < 0 Then
            MsgBox("Selezionare l'impianto da eliminare")
            Exit Sub
        End If

        ' Deletes the same position from impRisc and from every zone's maxImpRisc. Later systems
        ' shift down, so deleting system 2 of 3 makes the old system 3 become system 2 in both
        ' lists.
        If MessageBox.Show("Eliminare l'impianto " + edif.impRisc(IDimp - 1).descr + "?", "Elimina", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            edif.impRisc.RemoveAt(IDimp - 1)
            For Each z As ClsZona In edif.zoneH
                z.maxImpRisc.RemoveAt(IDimp - 1)
            Next
            IDimp = 0
            btnMod.Enabled = False
            btnDupl.Enabled = False
            btnElim.Enabled = False
            btnZone.Enabled = False
            Call Aggiorna()
        End If

    End Sub

    ''' <summary>
    ''' Opens the same association mode (tipoAss 6) as editing, without maximizing. The refresh on
    ''' activation picks up the changes afterwards.
    ''' </summary>
    Private Sub BtnZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZone.Click
        If IDimp < 0 Then
            MsgBox("Selezionare l'impianto a cui associare le zone")
            Exit Sub
        End If
        With FrmAssocZone
            .tipoAss = 6
            .IDimp = IDimp
        End With
        Me.Hide()
        FrmAssocZone.Show()


    End Sub

    Private Sub grdZoneRisc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdZoneRisc.CellContentClick

    End Sub


    Private Sub pnlBassente_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBassente.Paint

    End Sub
End Class
