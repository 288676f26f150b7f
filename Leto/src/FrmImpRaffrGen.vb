' Edits the generation side of one cooling plant, chosen by indImp, and shows its generators,
' delivery temperatures and monthly energy balances. Each time the form is activated, Carica
' recalculates the demands, takes the plant from the building's impRaffr list and pushes its
' settings into the controls. Every handler writes straight into raffr and then calls AggGen,
' which recomputes the generation inputs and refills all three grids. indGen holds the 1-based
' position of the last clicked generator, and both the row buttons and the up/down buttons use it.
' To edit a heat pump, the form hides itself and opens FrmPompaC with indImp and indGen set.
Imports torvemex.base
Public Class FrmImpRaffrGen
    ''' <summary>
    ''' Read as 1-based, because Carica takes impRaffr(indImp - 1).
    ''' </summary>
    Public indImp As Integer

    ''' <summary>
    ''' Carica replaces this placeholder with the building's plant, and from then on every handler
    ''' writes into whatever raffr holds.
    ''' </summary>
    Private raffr As ClsImpianto = New ClsImpianto(3)
    Private bAria As Byte
    Private indGen As Integer ' indice del generatore che viene modificato


#Region "Caricamento dati"
    Sub New()

        ' chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        modCom.Inizializza(Me)

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        With grdGen
            ' Columns 2 to 5 receive the numeric PhiPn, QoutTot, QinTot and Eta texts from AggGen,
            ' so they are right-aligned.
            For c = 2 To 5
                .Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
        End With

        Call ZenvozoForm.MesiGrd(grdQgn, 1)

        Call ZenvozoForm.MesiGrd(grdThetaWgen, 0)

    End Sub

    ''' <summary>
    ''' Zone demands are recalculated before CalcQimpC so the plant total is built on current
    ''' values. A zero QoutTot only shows a warning, and loading continues.
    ''' </summary>
    Private Sub Carica()
        ' ricalcola fabbisogni energetici zone
        For i As Integer = 0 To modLeto.Prog.edif.zoneH.Count - 1
            modLeto.Prog.edif.CalcQzona(i)
        Next

        raffr = modLeto.Prog.edif.impRaffr(indImp - 1)

        modLeto.Prog.edif.CalcQimpC(indImp)
        If raffr.QoutTot = 0 Then
            MessageBox.Show("Impianto con fabbisogno nullo.")
        End If

        ' collegamento generazione - distribuzione
        With raffr.generazione

            ' Codes 0, 1 and 2 select direct, independent and exchanger links. Setting Checked
            ' fires RbtColl_CheckedChanged, which stores the Tag back and recomputes the
            ' temperatures. Any other code leaves the buttons unchanged.
            Select Case .TipoColl
                Case 0
                    rbtCollDir.Checked = True
                Case 1
                    rbtCollIndip.Checked = True
                Case 2
                    rbtCollScamb.Checked = True
            End Select
            ' When the text differs, assigning Text fires the TextChanged handlers, which parse it
            ' back into Vdes and Ksc and call AggGen.
            Me.txtVdesGen.Text = .Vdes.ToString
            txtKsc.Text = .Ksc.ToString

        End With

        txtQve.Text = raffr.Qve.ToString("0")

        Call CaricaCboGen()

        ' priorità di generazione

        If raffr.generazione.Prior = 0 Then
            ' Prior 0 means uniform, and any other value shows cascade.
            rbtPriorUnif.Checked = True
        Else
            rbtPriorCasc.Checked = True
        End If

        Call AggGen()

    End Sub
#End Region

#Region "Aggiornamento maschera"
    ''' <summary>
    ''' Row order matters: the header number of each generator row is read back by GrdGen_CellClick,
    ''' and the final row is always the residual energy. Monthly arrays are read at indices 1 to 12
    ''' into grid rows 0 to 11.
    ''' </summary>
    Private Sub AggGen()
        raffr.generazione.CalcQin()

        With grdGen.Rows
            .Clear()
            Dim ind = 0
            For Each generatore As ClsGeneratore In raffr.generazione.generatori
                ind += 1
                .Add()
                ' This 1-based header number becomes indGen when a button in the row is clicked.
                .Item(ind - 1).HeaderCell.Value = ind.ToString
                .Item(ind - 1).Cells(0).Value = modLeto.SnomeGen(generatore.CatGen)
                .Item(ind - 1).Cells(1).Value = generatore.descr
                .Item(ind - 1).Cells(2).Value = generatore.PhiPn.ToString("0.00")
                .Item(ind - 1).Cells(3).Value = generatore.QoutTot.ToString("0.0")
                .Item(ind - 1).Cells(4).Value = generatore.QinTot.ToString("0.0")
                .Item(ind - 1).Cells(5).Value = generatore.Eta.ToString("0.000")
                .Item(ind - 1).Cells(6).Value = generatore.QpNrenTot.ToString("0.0")
                .Item(ind - 1).Cells(7).Value = generatore.QpRenTot.ToString("0.0")
            Next
            ' energia non coperta
            .Add()
            ' After the loop, ind equals the generator count, so it points at the row just added.
            ' For example, with two generators the rows are 0 and 1 and the residual row is 2.
            .Item(ind).Cells(0).Value = "Energia residua"
            .Item(ind).Cells(3).Value = raffr.generazione.QresTot.ToString("0.0")
            For c = 8 To 10
                .Item(ind).Cells(c).Value = ""
                ' Columns 8 to 10 are button cells. In the residual row they are blanked and made
                ' read-only, and CellClick also skips this row.
                CType(.Item(ind).Cells(c), DataGridViewButtonCell).ReadOnly = True
            Next
        End With

        ' temperature di mandata, ritorno e portata
        With grdThetaWgen
            For i = 1 To 12
                .Rows(i - 1).Cells(0).Value = raffr.generazione.ThetaWf(i).ToString("0.0")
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

            ' Row 12, after the twelve months, holds the yearly totals.
            .Rows(12).Cells(0).Value = raffr.distrGener.QinTot.ToString("0.0")
            .Rows(12).Cells(1).Value = raffr.QvTot.ToString("0.0")
            .Rows(12).Cells(2).Value = raffr.generazione.QauxTot.ToString("0.0")
            .Rows(12).Cells(3).Value = raffr.generazione.QinTot.ToString("0.0")
            .Rows(12).Cells(4).Value = raffr.generazione.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(5).Value = raffr.generazione.QpRenTot.ToString("0.0")
        End With

        ' Passes indImp to FrmMainLeto.InitNodiRaffrGen after every refresh.
        FrmMainLeto.InitNodiRaffrGen(indImp)

    End Sub
#End Region

#Region "Modifica dati generatore"
    Private Sub GrdGen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdGen.CellClick
        ' Acts only on the button columns 8 to 10 of generator rows. This excludes the header row
        ' (index -1) and the last row, which holds residual energy.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 8 AndAlso e.RowIndex <> grdGen.Rows.Count - 1 Then
            ' indGen is 1-based, so the list index is indGen - 1.
            indGen = CInt(grdGen.Rows(e.RowIndex).HeaderCell.Value)
            Select Case e.ColumnIndex
                Case 8
                    ' modifica generatore
                    FrmPompaC.indImp = indImp
                    FrmPompaC.indGen = indGen
                    ' Hidden rather than closed. When the form is activated again, Carica reloads
                    ' everything.
                    Me.Hide()
                    FrmPompaC.Show()
                Case 9
                    ' duplica generatore
                    Dim generatore = raffr.generazione.generatori(indGen - 1).Clone
                    raffr.generazione.generatori.Add(generatore)
                Case 10
                    ' elimina generatore
                    Dim generatore = raffr.generazione.generatori(indGen - 1)
                    Dim ris = MessageBox.Show("Eliminare il generatore " & generatore.descr & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If ris = DialogResult.Yes Then
                        raffr.generazione.generatori.Remove(generatore)
                    End If
            End Select
            ' indGen is reset to 0 after the delete button. btnSu and btnGiu do nothing while it
            ' is 0.
            If e.ColumnIndex = 10 Then indGen = 0
            ' Runs after every button, so the grid matches the list after a duplicate or delete.
            Call AggGen()
        End If
    End Sub

    Private Sub BtnSu_Click(sender As Object, e As EventArgs) Handles btnSu.Click
        ' Swaps with the previous generator, and indGen follows the moved item. For example,
        ' indGen 3 swaps list entries 1 and 2 and becomes 2, so repeated clicks keep moving the
        ' same generator up.
        If indGen > 1 Then
            Dim generatore = raffr.generazione.generatori(indGen - 2)
            raffr.generazione.generatori(indGen - 2) = raffr.generazione.generatori(indGen - 1)
            raffr.generazione.generatori(indGen - 1) = generatore
            indGen -= 1
            AggGen()
        End If

    End Sub

    Private Sub BtnGiu_Click(sender As Object, e As EventArgs) Handles btnGiu.Click
        ' 0 means no generator is selected, and the last one cannot move down. For example, with 3
        ' generators and indGen 3 the handler exits.
        If indGen = 0 Or indGen >= raffr.generazione.generatori.Count Then Exit Sub
        Dim generatore = raffr.generazione.generatori(indGen - 1)
        raffr.generazione.generatori(indGen - 1) = raffr.generazione.generatori(indGen)
        raffr.generazione.generatori(indGen) = generatore
        indGen += 1
        Call AggGen()
    End Sub
#End Region


#Region "Collegamento generazione - distribuzione"
    Private Sub RbtPrior_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPriorUnif.CheckedChanged, rbtPriorCasc.CheckedChanged
        With CType(sender, RadioButton)
            If .Checked Then
                ' The Tag is converted with CByte. Carica treats 0 as uniform, so rbtPriorUnif's
                ' Tag has to convert to 0.
                raffr.generazione.Prior = CByte(.Tag)
                raffr.generazione.CalcQin()
                Call AggGen()
            End If
        End With
    End Sub

    Private Sub RbtColl_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCollIndip.CheckedChanged, rbtCollDir.CheckedChanged, rbtCollScamb.CheckedChanged
        With CType(sender, RadioButton)
            If .Checked Then
                ' The Tag codes match Carica's mapping. Link types 1 and 2 show the Vdes panel,
                ' and only type 2 shows Ksc.
                raffr.generazione.TipoColl = CByte(.Tag)
                raffr.CalcThetaWgen()
                If raffr.generazione.TipoColl > 0 Then
                    pnlVdesGen.Visible = True
                    pnlKsc.Visible = (raffr.generazione.TipoColl = 2)
                Else
                    pnlVdesGen.Visible = False
                    pnlKsc.Visible = False
                End If
                Call AggGen()
            End If
        End With
    End Sub

    Private Sub TxtGen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVdesGen.KeyPress, txtKsc.KeyPress, txtQve.KeyPress

        ' Each key typed in the three numeric boxes is replaced by the character ZenvozoUtil.Reali
        ' returns for it.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtVdesGen_TextChanged(sender As Object, e As EventArgs) Handles txtVdesGen.TextChanged
        ' Runs on every text change, so partial input is parsed and the temperatures are
        ' recomputed while the user types.
        raffr.generazione.Vdes = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtVdesGen.Text))
        raffr.CalcThetaWgen()
        Call AggGen()
    End Sub

    Private Sub TxtKsc_TextChanged(sender As Object, e As EventArgs) Handles txtKsc.TextChanged
        raffr.generazione.Ksc = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtKsc.Text))
        raffr.CalcThetaWgen()
        Call AggGen()
    End Sub


#End Region


#Region "Aria esterna"
    Private Sub TxtQve_TextChanged(sender As Object, e As EventArgs) Handles txtQve.TextChanged
        ' Changing Qve does not call CalcThetaWgen. It only refreshes the grids.
        raffr.Qve = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtQve.Text))
        Call AggGen()
    End Sub

#End Region

    Private Sub FrmImpRaffrGen_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Also runs on return from FrmPompaC or any other window, so edits made there appear here.
        Call Carica()
    End Sub

#Region "Informazioni"
    Private Sub BtnInfo_Click(sender As Object, e As EventArgs) Handles BtnInfo.Click
        FrmInfo.ApriInfo("PnlRaffr")
    End Sub

#End Region

    Private Sub grdGen_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdGen.CellContentClick

    End Sub

    Private Sub FrmImpRaffrGen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Tabulated generators are listed in GenRaffr order, followed by one extra entry whose index
    ''' equals GenRaffr.Count. BtnAggGen relies on that index.
    ''' </summary>
    Private Sub CaricaCboGen()
        CboGen.Items.Clear()
        For i = 0 To modLeto.Prog.edif.GenRaffr.Count - 1
            CboGen.Items.Add(modLeto.Prog.edif.GenRaffr(i).descr)
        Next
        CboGen.Items.Add("Nuova pompa di calore")
    End Sub


    Private Sub BtnAggGen_Click(sender As Object, e As EventArgs) Handles BtnAggGen.Click


        If CboGen.SelectedIndex < 0 Then
            MessageBox.Show("Selezionare il tipo di generatore")
            CboGen.Focus()
            Exit Sub
        End If

        raffr.CalcQin()
        ' With 4 tabulated generators, index 4 is the new heat pump entry.
        If CboGen.SelectedIndex = modLeto.Prog.edif.GenRaffr.Count Then
            ' nuova pompa di calore
            raffr.generazione.generatori.Add(New ClsPompaC)

            raffr.CalcGiorniAtt()

            FrmPompaC.indImp = indImp
            ' The new pump is last, so its 1-based position equals the list count.
            FrmPompaC.indGen = raffr.generazione.generatori.Count
            Me.Hide()
            FrmPompaC.Show()
        Else
            ' generatore tabellato
            raffr.generazione.generatori.Add(modLeto.Prog.edif.GenRaffr(CboGen.SelectedIndex).Clone)
            raffr.generazione.CalcQin()
            Call AggGen()
        End If

    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub grdThetaWgen_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdThetaWgen.CellContentClick

    End Sub

End Class
