' Shows the generators of the plant at position indImp in edif.impRaffr (1-based), with monthly
' results, and lets the user add, edit, duplicate, delete and reorder them. Each time the form is
' activated, Carica recomputes the zones and the plant, then CaricaGen copies settings into the
' controls. AggGen is the central refresh: it recalculates and rebuilds all three grids. indGen
' holds the 1-based selected generator read from the row header, with 0 meaning none, and every
' button handler works on raffr.generazione.generatori through it. indImp must be set before the
' form is activated.
Imports torvemex.base

Public Class frmImpRaffrGen

    Public indImp As Integer
    ''' <summary>
    ''' Replaced on every Carica by the entry taken from edif.impRaffr.
    ''' </summary>
    Private raffr As New ClsImpianto(3)
    Private bAria As Byte
    Private indGen As Integer

    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ZenvozoForm.ColForm(Me, My.Resources.leto, applCol)
        BtnInfo.BackColor = Color.White
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt
        ' Columns 2 to 5 hold the numeric values PhiPn, QoutTot, QinTot and Eta.
        With grdGen
            For I As Integer = 2 To 5
                .Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
        End With

        ' AggGen writes months 1 to 12 into rows 0 to 11 of both grids, and grdQgn also uses row
        ' 12 for annual totals.
        ZenvozoForm.MesiGrd(grdQgn, 1)
        ZenvozoForm.MesiGrd(grdThetaWgen, 0)

    End Sub


    Private Sub Carica()
        ' Every zone is recomputed before the plant, so CalcQimpC works on current zone results.
        For i As Integer = 0 To edif.zoneH.Count - 1
            edif.CalcQzona(i)
        Next
        raffr = edif.impRaffr(indImp - 1)
        edif.CalcQimpC(indImp)
        ' A zero total only warns; loading still continues.
        If raffr.QoutTot = 0 Then
            MessageBox.Show("Impianto con fabbisogno nullo.")
        End If
        CaricaGen()
    End Sub

    Private Sub AggGen()
        Dim cascata As Boolean = False
        For Each gen In raffr.generazione.generatori
            If gen.CatGen = ClsGeneratore.EnumCatGen.PompaCalore Then
                cascata = True
            End If
        Next
        ' With any heat pump in the list, cascade priority is forced and the uniform option is
        ' disabled.
        If cascata Then
            rbtPriorCasc.Checked = True
            rbtPriorUnif.Enabled = False
        Else
            rbtPriorUnif.Enabled = True
        End If
        ' Prior 0 maps to the uniform button, any other value to cascade. Checking a button that
        ' changes state raises RbtPrior_CheckedChanged, which stores its Tag and re-enters AggGen.
        ' The nested call sets an already-checked button, so no further event fires.
        If raffr.generazione.Prior = 0 Then
            rbtPriorUnif.Checked = True
        Else
            rbtPriorCasc.Checked = True
        End If

        raffr.generazione.CalcQin()

        With grdGen.Rows
            .Clear()
            ' The row header holds the 1-based position that GrdGen_CellClick reads back. For
            ' example, three generators get headers "1" to "3" in rows 0 to 2.
            Dim i As Integer = 0
            For Each gen In raffr.generazione.generatori
                i += 1
                .Add()
                .Item(i - 1).HeaderCell.Value = i.ToString
                .Item(i - 1).Cells(0).Value = modLeto.SnomeGen(gen.CatGen)
                .Item(i - 1).Cells(1).Value = gen.descr
                .Item(i - 1).Cells(2).Value = gen.PhiPn.ToString("0.00")
                .Item(i - 1).Cells(3).Value = gen.QoutTot.ToString("0.0")
                .Item(i - 1).Cells(4).Value = gen.QinTot.ToString("0.0")
                .Item(i - 1).Cells(5).Value = gen.Eta.ToString("0.000")
                .Item(i - 1).Cells(6).Value = gen.QpNrenTot.ToString("0.0")
                .Item(i - 1).Cells(7).Value = gen.QpRenTot.ToString("0.0")

            Next
            ' The residual row gets no header, so clicking it gives indGen 0 through
            ' CInt(Nothing).
            .Add()
            .Item(i).Cells(0).Value = "Energia residua"
            .Item(i).Cells(3).Value = raffr.generazione.QresTot.ToString("0.0")
        End With

        With grdThetaWgen
            For i = 1 To 12
                .Rows(i - 1).Cells(0).Value = raffr.generazione.ThetaMand(i).ToString("0.0")
                .Rows(i - 1).Cells(1).Value = raffr.generazione.ThetaWr(i).ToString("0.0")
                .Rows(i - 1).Cells(2).Value = raffr.generazione.Vavg(i).ToString("0.0")
            Next
        End With

        With grdQgn
            For i = 1 To 12
                .Rows(i - 1).Cells(0).Value = raffr.distrGener.Qin(i).ToString("0.0")
                .Rows(i - 1).Cells(1).Value = raffr.Qv(i).ToString("0.0")
                .Rows(i - 1).Cells(2).Value = raffr.generazione.Qaux(i).ToString("0.0")
                .Rows(i - 1).Cells(3).Value = raffr.generazione.Qin(i).ToString("0.0")
                .Rows(i - 1).Cells(4).Value = raffr.generazione.QpNren(i).ToString("0.0")
                .Rows(i - 1).Cells(5).Value = raffr.generazione.QpRen(i).ToString("0.0")
            Next
            ' Row 12 holds the annual totals that follow the twelve monthly rows.
            .Rows(12).Cells(0).Value = raffr.distrGener.QinTot.ToString("0.0")
            .Rows(12).Cells(1).Value = raffr.QvTot.ToString("0.0")
            .Rows(12).Cells(2).Value = raffr.generazione.QauxTot.ToString("0.0")
            .Rows(12).Cells(3).Value = raffr.generazione.QinTot.ToString("0.0")
            .Rows(12).Cells(4).Value = raffr.generazione.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(5).Value = raffr.generazione.QpRenTot.ToString("0.0")
        End With

        FrmMainLeto.InitNodiRaffrGen(indImp)

    End Sub

    Private Sub BtnModGen_Click(sender As Object, e As EventArgs) Handles btnModGen.Click
        ' indGen is reset after opening, so each edit needs a fresh grid selection.
        If indGen = 0 Then
            MessageBox.Show("Selezionare il generatore da modificare")
        Else
            FrmPompaC.indImp = indImp
            FrmPompaC.indGen = indGen
            FrmPompaC.Show()
            indGen = 0
        End If
    End Sub

    Private Sub BtnAggGen_Click(sender As Object, e As EventArgs) Handles btnAggGen.Click
        raffr.CalcQin()
        ' No AggGen runs here; the grid is rebuilt through Carica when this form is activated
        ' again.
        Dim genNew As New ClsPompaC
        raffr.generazione.generatori.Add(genNew)
        raffr.CalcGiorniAtt()
        FrmPompaC.indImp = indImp
        ' After the Add, the count equals the 1-based position of the new generator, so two
        ' existing generators give 3.
        FrmPompaC.indGen = raffr.generazione.generatori.Count
        FrmPompaC.Show()
    End Sub

    Private Sub GrdGen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdGen.CellClick
        ' RowIndex -1 is the column header row, which is ignored.
        If e.RowIndex >= 0 Then
            indGen = CInt(Me.grdGen.Rows.Item(e.RowIndex).HeaderCell.Value)
            If indGen > 0 Then
                btnModGen.Enabled = True
                btnElimGen.Enabled = True
                btnDuplGen.Enabled = True
            End If
            If indGen > 1 Then
                btnSu.Enabled = True
                btnSu.Image = My.Resources.frecciaSu
            Else
                btnSu.Enabled = False
                btnSu.Image = My.Resources.frecciaSuN
            End If
            ' Down is enabled only above the last generator. With 3 generators, selecting 3
            ' disables it, which BtnGiu_Click relies on.
            If indGen > 0 And indGen < raffr.generazione.generatori.Count Then
                btnGiu.Enabled = True
                btnGiu.Image = My.Resources.frecciaGiu
            Else
                btnGiu.Enabled = False
                btnGiu.Image = My.Resources.frecciaGiuN
            End If
        End If

    End Sub

    Private Sub BtnElimGen_Click(sender As Object, e As EventArgs) Handles btnElimGen.Click
        If indGen = 0 Then
            MessageBox.Show("Selezionare il generatore da eliminare")
        Else
            ' gen is looked up by its 1-based position, so indGen must lie between 1 and the
            ' count.
            Dim gen = raffr.generazione.generatori(indGen - 1)
            If MessageBox.Show("Eliminare il generatore " & gen.descr & "?", "Elimina", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                raffr.generazione.generatori.Remove(gen)
                indGen = 0
                AggGen()
            End If
        End If
    End Sub

    Private Sub BtnSu_Click(sender As Object, e As EventArgs) Handles btnSu.Click
        If indGen < 2 Then Exit Sub
        ' Every generator must be a ClsPompaC, because a different type makes the CType cast
        ' throw.
        Dim gen As ClsGeneratore = raffr.generazione.generatori(indGen - 1)
        Dim genNew As New ClsGeneratore(0)
        genNew = CType(gen, ClsPompaC).Clone
        raffr.generazione.generatori.RemoveAt(indGen - 1)
        ' Removing at indGen-1 and inserting at indGen-2 moves the generator up one place. For
        ' example, indGen 3 goes to position 2, and indGen follows it after the refresh.
        raffr.generazione.generatori.Insert(indGen - 2, genNew)
        AggGen()
        indGen -= 1
        If indGen = 1 Then
            btnSu.Enabled = False
            btnSu.Image = My.Resources.frecciaSuN
        End If
    End Sub

    Private Sub BtnGiu_Click(sender As Object, e As EventArgs) Handles btnGiu.Click
        If indGen = 0 Then Exit Sub
        Dim gen As ClsGeneratore = raffr.generazione.generatori(indGen - 1)
        Dim genNew As New ClsGeneratore(0)
        genNew = CType(gen, ClsPompaC).Clone
        raffr.generazione.generatori.RemoveAt(indGen - 1)
        ' After the removal, index indGen is one place below the old position. For example,
        ' generator 1 of 3 becomes generator 2.
        raffr.generazione.generatori.Insert(indGen, genNew)
        AggGen()
        indGen += 1
        If indGen = raffr.generazione.generatori.Count Then
            btnGiu.Enabled = False
            btnGiu.Image = My.Resources.frecciaGiuN
        End If
    End Sub

    Private Sub RbtPrior_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPriorUnif.CheckedChanged, rbtPriorCasc.CheckedChanged
        Dim rb As RadioButton = sender
        ' Unchecking the other button also raises this event, so only the newly checked button is
        ' handled.
        If rb.Checked Then
            ' Tag must hold a value CByte can convert.
            raffr.generazione.Prior = CByte(rb.Tag)
            raffr.generazione.CalcQin()
            AggGen()
        End If
    End Sub

    Private Sub BtnPrior_Click(sender As Object, e As EventArgs)
        raffr.generazione.OrdinaGen()
        AggGen()
    End Sub

    Private Sub BtnDuplGen_Click(sender As Object, e As EventArgs) Handles btnDuplGen.Click
        If indGen = 0 Then
            MessageBox.Show("Selezionare il generatore da duplicare")
        Else
            Dim gen As ClsGeneratore = raffr.generazione.generatori(indGen - 1)
            Dim genNew As ClsGeneratore = CType(gen, ClsPompaC).Clone
            ' The copy is appended at the end of the list, whatever its source position.
            raffr.generazione.generatori.Add(genNew)
            AggGen()
        End If
    End Sub

    Private Sub RbtColl_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCollDir.CheckedChanged, rbtCollIndip.CheckedChanged, rbtCollScamb.CheckedChanged
        Dim rb As RadioButton = sender
        If rb.Checked Then
            raffr.generazione.TipoColl = CByte(rb.Tag)
            Call raffr.CalcThetaWgen()
            ' TipoColl 0 hides both panels, 1 shows only the Vdes panel, and 2 also shows the Ksc
            ' panel.
            If raffr.generazione.TipoColl > 0 Then
                pnlVdesGen.Visible = True
                If raffr.generazione.TipoColl = 2 Then
                    pnlKsc.Visible = True
                Else
                    pnlKsc.Visible = False
                End If
            Else
                pnlVdesGen.Visible = False
                pnlKsc.Visible = False
            End If
            AggGen()
        End If
    End Sub

    Private Sub CaricaGen()
        With raffr.generazione
            ' Checking a button that changes state raises RbtColl_CheckedChanged, which
            ' recalculates and refreshes before the text boxes are filled.
            Select Case .TipoColl
                Case 0
                    rbtCollDir.Checked = True
                Case 1
                    rbtCollIndip.Checked = True
                Case 2
                    rbtCollScamb.Checked = True
            End Select
            ' Assigning changed text raises TextChanged, which parses it back and calls AggGen. A
            ' single load can therefore refresh several times, and the final AggGen ensures one
            ' refresh even when nothing changed.
            txtVdesGen.Text = .Vdes.ToString
            txtKsc.Text = .Ksc.ToString
        End With
        ' The value is shown in full, so the TextChanged this raises writes back the same value
        ' held in raffr.Qve.
        txtQve.Text = raffr.Qve.ToString
        AggGen()
    End Sub

    Private Sub TxtGen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVdesGen.KeyPress, txtKsc.KeyPress
        ' Each typed character is replaced by what ZenvozoUtil.Reali returns for it.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtVdesGen_TextChanged(sender As Object, e As EventArgs) Handles txtVdesGen.TextChanged
        ' Val reads only the leading numeric part with a period as separator, giving 0 for empty
        ' text. For example, "12.5x" gives 12.5.
        raffr.generazione.Vdes = Val(ZenvozoUtil.VirgPunto(txtVdesGen.Text))
        Call raffr.CalcThetaWgen()
        AggGen()
    End Sub

    Private Sub TxtKsc_TextChanged(sender As Object, e As EventArgs) Handles txtKsc.TextChanged
        raffr.generazione.Ksc = Val(ZenvozoUtil.VirgPunto(txtKsc.Text))
        Call raffr.CalcThetaWgen()
        AggGen()
    End Sub

    Private Sub TxtQve_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQve.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtQve_TextChanged(sender As Object, e As EventArgs) Handles txtQve.TextChanged
        raffr.Qve = Val(ZenvozoUtil.VirgPunto(txtQve.Text))
        AggGen()
    End Sub

    Private Sub FrmImpRaffrGen_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Runs on every activation, including return from FrmPompaC, so changes made there appear
        ' here.
        Carica()
    End Sub

    Private Sub BtnInfo_Click(sender As Object, e As EventArgs) Handles BtnInfo.Click
        FrmInfo.ApriInfo("PnlRaffr")
    End Sub
End Class
