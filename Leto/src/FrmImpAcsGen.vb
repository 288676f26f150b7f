' Shows one domestic hot water system, chosen by the 1-based indImp, as a monthly energy table and
' as an editable, ordered list of generators. Each time the form is activated it takes the shared
' system object from Prog.edif.impAcs, recalculates it, rebuilds the generator combo and grid, and
' then refills the monthly table. The combo holds library generators from GenAcs first, then
' "combined" generators borrowed from heating systems, and then seven fixed type entries at the
' end. Adding or editing a typed generator hides this form and opens that type's form with indImp
' and a 1-based indGen.
Imports torvemex.base

Public Class FrmImpAcsGen
    ''' <summary>
    ''' The instance built here is replaced on every activation by the system stored in
    ''' Prog.edif.impAcs, so every edit made through this form changes the building's data directly.
    ''' </summary>
    Dim acs As New ClsImpianto(1)
    ''' <summary>
    ''' 1-based index of the hot water system. The caller must set it before the form is activated,
    ''' because it is used both as a list index minus one and as the IDimpAcs value of the zones.
    ''' </summary>
    Public indImp As Integer
    '-----------------------------------------------------------------------------------------------------------------------
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        modCom.Inizializza(Me)
        ' Aggiorna writes rows 0 to 12 of grdQw, one row per month and then a totals row, so the
        ' grid must already have those rows when Carica first runs.
        ZenvozoForm.MesiGrd(grdQw, 1)
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub FrmImpAcsGen_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires again when a generator form returns control after this form was hidden,
        ' so the data is reloaded and shows the changes made there.
        acs = Prog.edif.impAcs.Item(indImp - 1)
        Carica()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub Carica()
        ' This calculation runs before the zero-demand check, so the check reads values computed
        ' from the current inputs.
        Prog.edif.CalcQinAcs(indImp)

        ' This is only a warning; loading goes on and the tables are still filled.
        If acs.QoutTot = 0 Then MessageBox.Show("Impianto con fabbisogno nullo.")

        CaricaGen()
        Aggiorna()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub Aggiorna()
        ' Rows 0 to 11 hold months 1 to 12 through the 1-based monthly arrays, and row 12 holds
        ' the totals of the same quantities. Every value is formatted with two decimals.
        Dim g As DataGridView

        ' Runs again before the values are read, because the generator list may have changed since
        ' the last calculation.
        Prog.edif.CalcQimpHacs()

        g = grdQw
        For ind As Integer = 1 To 12
            g.Rows(ind - 1).Cells(0).Value = Format(acs.Qout(ind), "0.00")
            g.Rows(ind - 1).Cells(1).Value = Format(acs.erogazione.Ql(ind), "0.00")
            g.Rows(ind - 1).Cells(2).Value = Format(acs.distrUtenza.Ql(ind), "0.00")
            g.Rows(ind - 1).Cells(3).Value = Format(acs.distrPrim.Ql(ind), "0.00")
            g.Rows(ind - 1).Cells(4).Value = Format(acs.distrGener.Ql(ind), "0.00")
            g.Rows(ind - 1).Cells(5).Value = Format(acs.distrGener.Qaux(ind), "0.00")
            g.Rows(ind - 1).Cells(6).Value = Format(acs.accumulo.Ql(ind), "0.00")
            ' Column 7 is the sum of the QlRh values of the user distribution, primary
            ' distribution, generation distribution and storage subsystems.
            g.Rows(ind - 1).Cells(7).Value = Format(acs.distrUtenza.QlRh(ind) + acs.distrPrim.QlRh(ind) + acs.distrGener.QlRh(ind) + acs.accumulo.QlRh(ind), "0.00")
            g.Rows(ind - 1).Cells(8).Value = Format(acs.generazione.Qout(ind), "0.00")
            g.Rows(ind - 1).Cells(9).Value = Format(acs.generazione.Ql(ind), "0.00")
            g.Rows(ind - 1).Cells(10).Value = Format(acs.generazione.Qin(ind), "0.00")
            g.Rows(ind - 1).Cells(11).Value = Format(acs.QpNren(ind), "0.00")
            g.Rows(ind - 1).Cells(12).Value = Format(acs.QpRen(ind), "0.00")
        Next

        g.Rows(12).Cells(0).Value = Format(acs.QoutTot, "0.00")
        g.Rows(12).Cells(1).Value = Format(acs.erogazione.QlTot, "0.00")
        g.Rows(12).Cells(2).Value = Format(acs.distrUtenza.QlTot, "0.00")
        g.Rows(12).Cells(3).Value = Format(acs.distrPrim.QlTot, "0.00")
        g.Rows(12).Cells(4).Value = Format(acs.distrGener.QlTot, "0.00")
        g.Rows(12).Cells(5).Value = Format(acs.distrGener.QauxTot, "0.00")
        g.Rows(12).Cells(6).Value = Format(acs.accumulo.QlTot, "0.00")
        g.Rows(12).Cells(7).Value = Format(acs.distrUtenza.QlRhTot + acs.distrPrim.QlRhTot + acs.distrGener.QlRhTot + acs.accumulo.QlRhTot, "0.00")
        g.Rows(12).Cells(8).Value = Format(acs.generazione.QoutTot, "0.00")
        g.Rows(12).Cells(9).Value = Format(acs.generazione.QlTot, "0.00")
        g.Rows(12).Cells(10).Value = Format(acs.generazione.QinTot, "0.00")
        g.Rows(12).Cells(11).Value = Format(acs.QpNrenTot, "0.00")
        g.Rows(12).Cells(12).Value = Format(acs.QpRenTot, "0.00")

        ' Clearing the current cell leaves no cell of the table highlighted after it is refilled.
        g.CurrentCell = Nothing
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub CaricaGen()
        Dim ris As Boolean

        ' Removes every item except the last seven fixed type entries. It walks backwards so that
        ' each removal does not shift the indices still to be removed. For example, with 12 items
        ' it removes indices 4 down to 0. With 7 items the loop does not run.
        For ind As Integer = CboGen.Items.Count - 8 To 0 Step -1
            CboGen.Items.RemoveAt(ind)
        Next

        ' Library generators take indices 0 to GenAcs.Count-1, which is the first range tested in
        ' BtnAggGen_Click.
        For ind As Integer = 0 To Prog.edif.GenAcs.Count - 1
            CboGen.Items.Insert(ind, Prog.edif.GenAcs(ind).descr)
        Next
        ris = False
        ' A heating system is offered only if at least one zone served by this hot water system
        ' has a positive maxImpRisc entry for that heating system.
        For ind As Integer = 1 To Prog.edif.impRisc.Count
            ris = False
            For Each z As ClsZona In Prog.edif.zoneH
                If z.IDimpAcs = indImp AndAlso z.maxImpRisc(ind - 1) > 0 Then
                    ris = True
                    Exit For
                End If
            Next
            If ris Then
                For i As Integer = 1 To Prog.edif.impRisc(ind - 1).generazione.generatori.Count
                    Dim gen As ClsGeneratore = Prog.edif.impRisc(ind - 1).generazione.generatori(i - 1)
                    ' The item value packs the 1-based heating system and generator indices as
                    ' system*1000+generator. For example, system 2 with generator 3 gives 2003,
                    ' which BtnAggGen_Click unpacks again.
                    Dim cbo As New ClsCboItem("Generatore combinato " & gen.descr, ind * 1000 + i)
                    ' Positions start right after the library entries, because i starts at 1.
                    CboGen.Items.Insert(Prog.edif.GenAcs.Count - 1 + i, cbo)
                Next
            End If
        Next

        AggGen()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub AggGen()
        ' Rebuilds GrdGen from the generator list. Each generator row's header holds its 1-based
        ' index, and GrdGen_CellClick reads that header back.
        Dim igen As Integer

        acs.generazione.CalcQin()

        With GrdGen.Rows
            .Clear()
            igen = 0
            Dim gen As ClsGeneratore
            For Each gen In acs.generazione.generatori
                igen += 1
                .Add()
                .Item(igen - 1).HeaderCell.Value = igen.ToString
                .Item(igen - 1).Cells(0).Value = SnomeGen(gen.CatGen)
                ' CatGen 0 marks a combined generator. Its figures are read from the referenced
                ' heating generator, but only after the two stored indices are checked against the
                ' current lists. If the reference is out of range, the row shows only the type
                ' name.
                If gen.CatGen = 0 Then
                    If gen.IndGenH > 0 And gen.IndImpH > 0 AndAlso _
                        Prog.edif.impRisc.Count >= gen.IndImpH AndAlso _
                        Prog.edif.impRisc(gen.IndImpH - 1).generazione.generatori.Count >= gen.IndGenH Then
                        Dim genH As ClsGeneratore = Prog.edif.impRisc(gen.IndImpH - 1).generazione.generatori(gen.IndGenH - 1)
                        .Item(igen - 1).Cells(1).Value = genH.descr
                        .Item(igen - 1).Cells(2).Value = genH.PhiPn.ToString("0.00")
                        .Item(igen - 1).Cells(3).Value = genH.QWoutTot.ToString("0.0")
                        .Item(igen - 1).Cells(4).Value = genH.QWinTot.ToString("0.0")
                        .Item(igen - 1).Cells(5).Value = genH.Eta.ToString("0.000")
                        .Item(igen - 1).Cells(6).Value = genH.QWpNrenTot.ToString("0.0")
                        .Item(igen - 1).Cells(7).Value = genH.QWpRenTot.ToString("0.0")
                        .Item(igen - 1).Cells(8).Value = ""
                        ' The edit cell of a combined generator is blanked and made read-only, and
                        ' GrdGen_CellClick has no edit case for CatGen 0.
                        .Item(igen - 1).Cells(8).ReadOnly = True
                    End If
                Else
                    .Item(igen - 1).Cells(1).Value = gen.descr
                    .Item(igen - 1).Cells(2).Value = gen.PhiPn.ToString("0.00")
                    ' Delivered energy is shown net of the residual energy, which gets its own row
                    ' at the bottom.
                    .Item(igen - 1).Cells(3).Value = (gen.QoutTot - gen.QresTot).ToString("0.0")
                    .Item(igen - 1).Cells(4).Value = gen.QinTot.ToString("0.0")
                    .Item(igen - 1).Cells(5).Value = gen.Eta.ToString("0.000")
                    .Item(igen - 1).Cells(6).Value = gen.QpNrenTot.ToString("0.0")
                    .Item(igen - 1).Cells(7).Value = gen.QpRenTot.ToString("0.0")
                End If
            Next
            ' The residual-energy row has no header value, so a click on it reads index 0 and
            ' GrdGen_CellClick stops. Its edit, duplicate and delete button cells in columns 8 to
            ' 10 are blanked and locked.
            .Add()
            .Item(igen).Cells(0).Value = "Energia residua"
            .Item(igen).Cells(3).Value = acs.generazione.QresTot.ToString("0.0")
            For ind As Integer = 8 To 10
                .Item(igen).Cells(ind).Value = ""
                CType(.Item(igen).Cells(ind), DataGridViewButtonCell).ReadOnly = True
            Next
        End With
        FrmMainLeto.InitNodiAcsGen(indImp)
        ' Runs last so that the monthly table matches the rebuilt generator list.
        Call Aggiorna()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub BtnAggGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggGen.Click
        ' A negative index means nothing is selected.
        If CboGen.SelectedIndex < 0 Then
            MessageBox.Show("Selezionare il tipo di generatore")
            CboGen.Focus()
            Exit Sub
        End If

        acs.CalcQin()
        ' The case ranges follow the combo layout built by CaricaGen: library entries, then
        ' combined generators up to Count-8, then the seven typed entries.
        Select Case CboGen.SelectedIndex
            Case 0 To Prog.edif.GenAcs.Count - 1
                ' A clone is added, so later edits do not change the library template.
                acs.generazione.generatori.Add(Prog.edif.GenAcs.Item(CboGen.SelectedIndex).Clone())
                acs.generazione.CalcQin()
            Case Prog.edif.GenAcs.Count To CboGen.Items.Count - 8
                Dim gen As ClsGeneratore = New ClsGeneratore(1)

                acs.generazione.generatori.Add(gen)
                Dim cbo As Object = CboGen.SelectedItem
                Dim cboI As ClsCboItem
                ' If no item object is selected, a default ClsCboItem supplies the index that gets
                ' unpacked.
                If cbo Is Nothing Then
                    cboI = New ClsCboItem
                Else
                    cboI = cbo
                End If
                Dim indCbo As Integer = cboI.indice
                ' Unpacks the combo value. For example, 2003 gives IndImpH 2, and then IndGenH is
                ' 2003-2000=3.
                gen.IndImpH = indCbo / 1000
                gen.IndGenH = indCbo - gen.IndImpH * 1000
                ' Marks the borrowed heating generator with Bservizio 2. Deleting the combined
                ' generator in GrdGen_CellClick sets it back to 0.
                Prog.edif.impRisc(gen.IndImpH - 1).generazione.generatori(gen.IndGenH - 1).Bservizio = 2
                Prog.edif.CalcQimpHacs()
            Case CboGen.Items.Count - 7 'scaldaacqua
                Dim gen As New ClsScaldaAcqua
                acs.generazione.generatori.Add(gen)
                acs.generazione.CalcQin()
                With FrmScaldaAcqua
                    .indImp = indImp
                    ' The new generator was appended, so its 1-based index equals the list count.
                    ' The opened form edits that entry.
                    .indGen = acs.generazione.generatori.Count
                    Me.Hide()
                    .Show()
                End With
            Case CboGen.Items.Count - 6 'caldaia
                Dim gen As New ClsCaldaia(1)
                acs.generazione.generatori.Add(gen)
                acs.generazione.CalcQin()
                With FrmCald
                    .indImp = indImp
                    ' FrmCald is also used for biomass generators below. bServizio tells the
                    ' opened form that the generator belongs to hot water service.
                    .bServizio = ClsGeneratore.enumServ.acs
                    .indGen = acs.generazione.generatori.Count
                    Me.Hide()
                    .Show()
                End With

            Case CboGen.Items.Count - 5 'ph
                Dim gen As New ClsPompaH(1)
                acs.generazione.generatori.Add(gen)
                acs.generazione.CalcQin()
                With FrmPompaH
                    .indImp = indImp
                    .bServizio = ClsGeneratore.enumServ.acs
                    .indGen = acs.generazione.generatori.Count
                    Me.Hide()
                    .Show()
                End With
            Case CboGen.Items.Count - 4 'biomasse
                Dim gen As New ClsBiomasse(1)
                acs.generazione.generatori.Add(gen)
                acs.generazione.CalcQin()
                With FrmCald
                    .indImp = indImp
                    .bServizio = ClsGeneratore.enumServ.acs
                    .indGen = acs.generazione.generatori.Count
                    Me.Hide()
                    .Show()
                End With
            Case CboGen.Items.Count - 3 'cogenerazione
                Dim gen As New ClsCogeneratore(1)
                acs.generazione.generatori.Add(gen)
                acs.generazione.CalcQin()
                With FrmCogen
                    .indImp = indImp
                    .bServizio = ClsGeneratore.enumServ.acs
                    .indGen = acs.generazione.generatori.Count
                    Me.Hide()
                    .Show()
                End With
            Case CboGen.Items.Count - 2 'teleriscaldamento
                Dim gen As New ClsTelerisc(1)
                acs.generazione.generatori.Add(gen)
                acs.generazione.CalcQin()
                With FrmTeleRisc
                    .indImp = indImp
                    .bServizio = ClsGeneratore.enumServ.acs
                    .indGen = acs.generazione.generatori.Count
                    Me.Hide()
                    .Show()
                End With
            Case CboGen.Items.Count - 1 'solare termico
                Dim gen As New ClsSolTerm(1)
                acs.generazione.generatori.Add(gen)
                acs.generazione.CalcQin()
                With FrmSolTerm
                    .indImp = indImp
                    .bServizio = ClsGeneratore.enumServ.acs
                    .indGen = acs.generazione.generatori.Count
                    Me.Hide()
                    .Show()
                End With
        End Select
        ' Runs even after another form has been opened, so the grid already lists the new
        ' generator.
        Call AggGen()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private indGen As Integer
    Private scld As ClsScaldaAcqua
    ''' <summary>
    ''' Handles the button columns 8 (edit), 9 (duplicate) and 10 (delete). It also stores the
    ''' clicked generator's 1-based index in the indGen field, which the up and down buttons use,
    ''' with 0 meaning no generator is selected.
    ''' </summary>
    Private Sub GrdGen_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdGen.CellClick
        ' Header clicks and clicks on data columns 0 to 7 do nothing.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 8 Then Exit Sub

        indGen = CInt(GrdGen.Rows(e.RowIndex).HeaderCell.Value)
        ' A header without a value, as on the residual-energy row, converts to 0.
        If indGen = 0 Then Exit Sub

        Select Case e.ColumnIndex

            Case Is = 8
                ' Opens the editing form that matches the generator category. A category with no
                ' case here, such as CatGen 0, opens nothing.
                Select Case acs.generazione.generatori(indGen - 1).CatGen
                    Case ClsGeneratore.EnumCatGen.caldaia, ClsGeneratore.EnumCatGen.biomasse
                        With FrmCald
                            .indImp = indImp
                            .bServizio = ClsGeneratore.enumServ.acs
                            .indGen = indGen
                            Me.Hide()
                            .Show()
                        End With
                    Case ClsGeneratore.EnumCatGen.PompaCalore
                        With FrmPompaH
                            .indImp = indImp
                            .bServizio = ClsGeneratore.enumServ.acs
                            .indGen = indGen
                            Me.Hide()
                            .Show()
                        End With
                    Case ClsGeneratore.EnumCatGen.cogeneratore
                        With FrmCogen
                            .indImp = indImp
                            .bServizio = ClsGeneratore.enumServ.acs
                            .indGen = indGen
                            Me.Hide()
                            .Show()
                        End With
                    Case ClsGeneratore.EnumCatGen.Telerisc
                        With FrmTeleRisc
                            .indImp = indImp
                            .bServizio = ClsGeneratore.enumServ.acs
                            .indGen = indGen
                            Me.Hide()
                            .Show()
                        End With
                    Case ClsGeneratore.EnumCatGen.SolTerm
                        With FrmSolTerm
                            .indImp = indImp
                            .bServizio = ClsGeneratore.enumServ.acs
                            .indGen = indGen
                            Me.Hide()
                            .Show()
                        End With
                    Case ClsGeneratore.EnumCatGen.ScaldaAcqua  'scaldaacqua
                        With FrmScaldaAcqua
                            .indImp = indImp
                            .indGen = indGen
                            Me.Hide()
                            .Show()
                        End With
                End Select
            Case Is = 9
                ' The duplicate is appended at the end of the list, not next to the original.
                Dim gen As ClsGeneratore = acs.generazione.generatori(indGen - 1).Clone
                acs.generazione.generatori.Add(gen)
            Case Is = 10
                Dim gen As ClsGeneratore = acs.generazione.generatori(indGen - 1)
                If MessageBox.Show(String.Format("Eliminare il generatore '{0}'?", gen.descr), "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The borrowed heating generator is released only when the stored indices
                    ' still point inside the current heating lists, so stale indices are never
                    ' dereferenced.
                    If gen.CatGen = 0 AndAlso gen.IndImpH <= Prog.edif.impRisc.Count AndAlso gen.IndGenH > 0 AndAlso gen.IndImpH > 0 AndAlso gen.IndGenH <= Prog.edif.impRisc(gen.IndImpH - 1).generazione.generatori.Count Then
                        Prog.edif.impRisc(gen.IndImpH - 1).generazione.generatori(gen.IndGenH - 1).Bservizio = 0
                    End If
                    acs.generazione.generatori.Remove(gen)
                    ' The deleted generator can no longer be selected, so the up and down buttons
                    ' have nothing to move afterwards.
                    indGen = 0
                End If
        End Select


        ' The grid is rebuilt after every handled click, including the edit cases that hide this
        ' form.
        Call AggGen()
    End Sub
    Private Sub BtnSu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSu.Click
        Dim gen As ClsGeneratore

        ' The first generator cannot move up, and 0 means nothing is selected.
        If indGen <= 1 Then Exit Sub
        gen = acs.generazione.generatori(indGen - 2)
        acs.generazione.generatori(indGen - 2) = acs.generazione.generatori(indGen - 1)
        acs.generazione.generatori(indGen - 1) = gen
        ' indGen follows the moved generator, so repeated clicks keep moving the same generator.
        ' For example, with indGen 3, list entries 1 and 2 (0-based) are swapped and indGen
        ' becomes 2.
        indGen -= 1
        Call AggGen()
    End Sub

    Private Sub BtnGiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGiu.Click
        Dim gen As ClsGeneratore

        ' Does nothing when nothing is selected or when the selected generator is already last.
        If indGen = 0 Or indGen >= acs.generazione.generatori.Count Then Exit Sub
        gen = acs.generazione.generatori(indGen - 1)
        acs.generazione.generatori(indGen - 1) = acs.generazione.generatori(indGen)
        acs.generazione.generatori(indGen) = gen
        ' indGen follows the moved generator downward, in the same way as in BtnSu_Click.
        indGen += 1
        Call AggGen()
    End Sub

    Private Sub BtnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInfo.Click
        ' Opens the help text registered under the key "PnlACS".
        FrmInfo.ApriInfo("PnlACS")
    End Sub

    ''' <summary>
    ''' This handler is empty; loading happens in the Activated handler so that it repeats on every
    ''' return to the form.
    ''' </summary>
    Private Sub FrmImpAcsGen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub CboGen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboGen.SelectedIndexChanged

    End Sub

    Private Sub GrdGen_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdGen.CellContentClick

    End Sub
End Class
