Imports torvemex.base

''' <summary>
''' Generation of heating plant indImp (1-based): the generators, their priority and the link
''' with the distribution; the heating twin of FrmImpRaffrGen. The generator forms come back here
''' when closed.
''' </summary>
Public Class FrmImpRiscGen
    ''' <summary>
    ''' Set by the caller before the form is shown; the plant is read at indImp - 1.
    ''' </summary>
    Public indImp As Integer

    ''' <summary>
    ''' Assigned on activation. The radio and text handlers test it for Nothing, so changes raised
    ''' before the first activation are ignored.
    ''' </summary>
    Private risc As ClsImpianto
    ''' <summary>
    ''' 1-based, from the header of the last clicked row; 0 means none. BtnSu and BtnGiu move this
    ''' generator.
    ''' </summary>
    Private indGen As Integer ' indice del generatore che viene modificato
    ' The last entries of CboGen add a new generator of these categories (ClsGeneratore.EnumCatGen codes).
    Private ReadOnly nuovi As String() = {"Nuova caldaia", "Nuova pompa di calore", "Nuovo generatore a biomassa", "Nuovo cogeneratore",
                                          "Nuovo teleriscaldamento", "Nuovo solare termico", "Nuovo generatore a emissione diretta"}
    ''' <summary>
    ''' Aligned with nuovi by position: the k-th new entry after the project generators builds a
    ''' generator of category catNuovi(k).
    ''' </summary>
    Private ReadOnly catNuovi As Integer() = {1, 2, 3, 4, 5, 6, 7}

    Sub New()
        InitializeComponent()
        modCom.Inizializza(Me)
        ' Columns 2 to 5 hold the numeric figures that AggGen fills: power, output, input and
        ' efficiency.
        For c = 2 To 5
            grdGen.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ZenvozoForm.MesiGrd(grdQgn, 1)
        ZenvozoForm.MesiGrd(grdThetaWgen, 0)
    End Sub

    Private Sub FrmImpRiscGen_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Every zone is recomputed before the plant, and this runs again each time a generator
        ' form returns here.
        For i As Integer = 0 To Prog.edif.zoneH.Count - 1
            Prog.edif.CalcQzona(i)
        Next
        Prog.edif.CalcQimpHacs()
        risc = Prog.edif.impRisc(indImp - 1)
        ' The warning does not stop loading.
        If risc.QoutTot = 0 Then MessageBox.Show("Impianto con fabbisogno nullo.")

        With risc.generazione
            ' There is no loading flag. Because risc is already assigned, checking these buttons
            ' and setting these texts can run their handlers, which write the same values back and
            ' call AggGen.
            Select Case .TipoColl
                Case 0 : rbtCollDir.Checked = True
                Case 1 : rbtCollIndip.Checked = True
                Case 2 : rbtCollScamb.Checked = True
            End Select
            txtVdesGen.Text = .Vdes.ToString
            txtKsc.Text = .Ksc.ToString
            If .Prior = 0 Then rbtPriorUnif.Checked = True Else rbtPriorCasc.Checked = True
        End With

        ' Rebuilt on each activation: project generators first, then the new entries. For example,
        ' with 3 project generators, index 3 is "Nuova caldaia".
        CboGen.Items.Clear()
        For Each g As ClsGeneratore In Prog.edif.GenRisc
            CboGen.Items.Add(g.descr)
        Next
        CboGen.Items.AddRange(nuovi)
        AggGen()
    End Sub

    Private Sub AggGen()
        ' The input energy is recomputed before the grid is rebuilt from the generator list.
        risc.generazione.CalcQin()
        With grdGen.Rows
            .Clear()
            Dim ind As Integer = 0
            For Each g As ClsGeneratore In risc.generazione.generatori
                ind += 1
                .Add()
                ' The row header holds the 1-based position that GrdGen_CellClick reads back as
                ' indGen.
                .Item(ind - 1).HeaderCell.Value = ind.ToString
                .Item(ind - 1).Cells(0).Value = modLeto.SnomeGen(g.CatGen)
                .Item(ind - 1).Cells(1).Value = g.descr
                .Item(ind - 1).Cells(2).Value = g.PhiPn.ToString("0.00")
                .Item(ind - 1).Cells(3).Value = g.QoutTot.ToString("0.0")
                .Item(ind - 1).Cells(4).Value = g.QinTot.ToString("0.0")
                .Item(ind - 1).Cells(5).Value = g.Eta.ToString("0.000")
                .Item(ind - 1).Cells(6).Value = g.QpNrenTot.ToString("0.0")
                .Item(ind - 1).Cells(7).Value = g.QpRenTot.ToString("0.0")
            Next
            ' Last row: energy no generator covers; its buttons do nothing.
            .Add()
            ' After the loop, ind equals the generator count, which is the index of the added row.
            .Item(ind).Cells(0).Value = "Energia residua"
            .Item(ind).Cells(3).Value = risc.generazione.QresTot.ToString("0.0")
            For c = 8 To 10
                .Item(ind).Cells(c).Value = ""
                .Item(ind).Cells(c).ReadOnly = True
            Next
        End With

        With risc.generazione
            ' Months 1 to 12 of the generation arrays go to grid rows 0 to 11; row 12 of grdQgn
            ' holds the totals.
            For i = 1 To 12
                grdThetaWgen.Rows(i - 1).Cells(0).Value = .ThetaWf(i).ToString("0.0")
                grdThetaWgen.Rows(i - 1).Cells(1).Value = .ThetaWr(i).ToString("0.0")
                grdThetaWgen.Rows(i - 1).Cells(2).Value = .Vavg(i).ToString("0.0")
                grdQgn.Rows(i - 1).Cells(0).Value = .Qout(i).ToString("0.0")
                grdQgn.Rows(i - 1).Cells(1).Value = .Ql(i).ToString("0.0")
                grdQgn.Rows(i - 1).Cells(2).Value = .Qaux(i).ToString("0.0")
                grdQgn.Rows(i - 1).Cells(3).Value = .Qin(i).ToString("0.0")
                grdQgn.Rows(i - 1).Cells(4).Value = .QpNren(i).ToString("0.0")
                grdQgn.Rows(i - 1).Cells(5).Value = .QpRen(i).ToString("0.0")
            Next
            grdQgn.Rows(12).Cells(0).Value = .QoutTot.ToString("0.0")
            grdQgn.Rows(12).Cells(1).Value = .QlTot.ToString("0.0")
            grdQgn.Rows(12).Cells(2).Value = .QauxTot.ToString("0.0")
            grdQgn.Rows(12).Cells(3).Value = .QinTot.ToString("0.0")
            grdQgn.Rows(12).Cells(4).Value = .QpNrenTot.ToString("0.0")
            grdQgn.Rows(12).Cells(5).Value = .QpRenTot.ToString("0.0")
        End With

        ' The main form's nodes for this plant are rebuilt after every change, so additions,
        ' deletions and reordering show there.
        FrmMainLeto.InitNodiRiscGen(indImp)
    End Sub

    ''' <summary>
    ''' Opens the form of generator indGen, hiding this one.
    ''' </summary>
    Private Sub ApriGen(indGen As Integer)
        ' The generator form is chosen by category and receives the heating service, the plant and
        ' the 1-based generator index.
        Dim f As Form = FrmMainLeto.FormGen(risc.generazione.generatori(indGen - 1).CatGen, ClsGeneratore.enumServ.risc, indImp, indGen)
        Me.Hide()
        f.Show()
    End Sub

    Private Sub GrdGen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdGen.CellClick
        ' Columns 8 to 10 are edit, duplicate and delete; the last row is the residual energy.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 8 OrElse e.RowIndex = grdGen.Rows.Count - 1 Then Exit Sub
        ' indGen stays set after the click, so the up and down buttons act on this generator.
        indGen = CInt(grdGen.Rows(e.RowIndex).HeaderCell.Value)
        Select Case e.ColumnIndex
            Case 8
                ApriGen(indGen)
                ' The grid is not refreshed here because this form is hidden and the generator
                ' form is open.
                Exit Sub
            Case 9
                ' The copy is appended at the end; indGen still points at the original.
                risc.generazione.generatori.Add(risc.generazione.generatori(indGen - 1).Clone)
            Case 10
                Dim g As ClsGeneratore = risc.generazione.generatori(indGen - 1)
                If MessageBox.Show("Eliminare il generatore " & g.descr & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    risc.generazione.generatori.Remove(g)
                End If
                ' indGen is reset even when the answer is No, so the up and down buttons have no
                ' generator until the next click.
                indGen = 0
        End Select
        AggGen()
    End Sub

    Private Sub BtnSu_Click(sender As Object, e As EventArgs) Handles btnSu.Click
        ' For example, indGen 3 swaps list items 1 and 2, and indGen becomes 2, so repeated clicks
        ' keep moving the same generator up.
        If indGen <= 1 OrElse indGen > risc.generazione.generatori.Count Then Exit Sub
        Dim g = risc.generazione.generatori(indGen - 2)
        risc.generazione.generatori(indGen - 2) = risc.generazione.generatori(indGen - 1)
        risc.generazione.generatori(indGen - 1) = g
        indGen -= 1
        AggGen()
    End Sub

    Private Sub BtnGiu_Click(sender As Object, e As EventArgs) Handles btnGiu.Click
        ' A generator already at the last position, where indGen equals Count, cannot move down.
        If indGen = 0 OrElse indGen >= risc.generazione.generatori.Count Then Exit Sub
        Dim g = risc.generazione.generatori(indGen - 1)
        risc.generazione.generatori(indGen - 1) = risc.generazione.generatori(indGen)
        risc.generazione.generatori(indGen) = g
        indGen += 1
        AggGen()
    End Sub

    Private Sub BtnAggGen_Click(sender As Object, e As EventArgs) Handles BtnAggGen.Click
        If CboGen.SelectedIndex < 0 Then
            MessageBox.Show("Selezionare il tipo di generatore")
            CboGen.Focus()
            Exit Sub
        End If
        risc.CalcQin()
        Dim n As Integer = Prog.edif.GenRisc.Count
        If CboGen.SelectedIndex < n Then
            ' A clone, so the project generator stays as it is.
            risc.generazione.generatori.Add(Prog.edif.GenRisc(CboGen.SelectedIndex).Clone)
            AggGen()
            Exit Sub
        End If
        Dim g As ClsGeneratore
        ' For example, with n = 2 and SelectedIndex 3, catNuovi(1) = 2 builds a ClsPompaH.
        ' Category 7, through Case Else, builds a ClsEmissDir.
        Select Case catNuovi(CboGen.SelectedIndex - n)
            Case 1 : g = New ClsCaldaia(0)
            Case 2 : g = New ClsPompaH(0)
            Case 3 : g = New ClsBiomasse(0)
            Case 4 : g = New ClsCogeneratore(0)
            Case 5 : g = New ClsTelerisc(0)
            Case 6 : g = New ClsSolTerm(0)
            Case Else : g = New ClsEmissDir
        End Select
        risc.generazione.generatori.Add(g)
        risc.generazione.CalcQin()
        ' The new generator is last, so Count is its 1-based index. Its form opens straight away,
        ' and this grid refreshes on the next activation.
        ApriGen(risc.generazione.generatori.Count)
    End Sub

#Region "Collegamento generazione - distribuzione"
    Private Sub RbtPrior_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPriorUnif.CheckedChanged, rbtPriorCasc.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If Not rbt.Checked OrElse risc Is Nothing Then Exit Sub
        ' Tag 0 uniform, 1 cascade.
        risc.generazione.Prior = CByte(rbt.Tag)
        AggGen()
    End Sub

    Private Sub RbtColl_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCollDir.CheckedChanged, rbtCollIndip.CheckedChanged, rbtCollScamb.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If Not rbt.Checked OrElse risc Is Nothing Then Exit Sub
        ' Tag 0 direct, 1 independent flow, 2 heat exchanger.
        risc.generazione.TipoColl = CByte(rbt.Tag)
        ' The flow box is shown for types 1 and 2; the exchanger coefficient only for type 2.
        pnlVdesGen.Visible = risc.generazione.TipoColl > 0
        pnlKsc.Visible = risc.generazione.TipoColl = 2
        ' The connection type changes the generator water temperatures, so they are recomputed
        ' before the grid is filled.
        risc.CalcThetaWgen()
        AggGen()
    End Sub

    Private Sub TxtGen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVdesGen.KeyPress, txtKsc.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtGen_TextChanged(sender As Object, e As EventArgs) Handles txtVdesGen.TextChanged, txtKsc.TextChanged
        If risc Is Nothing Then Exit Sub
        Dim v As Double = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(CType(sender, TextBox).Text))
        ' Any sender other than txtKsc is txtVdesGen. Each keystroke recalculates the temperatures
        ' and refreshes the grid.
        If sender Is txtKsc Then risc.generazione.Ksc = v Else risc.generazione.Vdes = v
        risc.CalcThetaWgen()
        AggGen()
    End Sub
#End Region

End Class
