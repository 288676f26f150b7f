' Shows and edits the distribution data of one plant of the building `edif`: its water circuits,
' their pipes, the auxiliaries, and monthly heat and efficiency grids. Each time the form is
' activated, Carica recalculates the zones and the plant. CaricaDistrW then shows the panels that
' match distrW.TipoDistr, and AggTubiW and AggDistrW refill the grids. distrW must already point
' to a ClsDistribuzione before activation. circW, IDcircW, IDtubo and IDauxD hold the current
' selection as 1-based positions. Every edit handler changes the data first and then calls
' AggTubiW or AggDistrW so the totals are recomputed.
Imports torvemex.base
Public Class frmImpRaffrDistrW
    Public indImp As Integer
    ''' <summary>
    ''' Replaced in Carica by the building's plant at position indImp - 1, so edits made after
    ''' activation go to that plant.
    ''' </summary>
    Private raffr As New ClsImpianto(3)
    Public distrW As ClsDistribuzione
    Private circW As ClsCircuito
    ''' <summary>
    ''' 1-based position of the selected circuit; for TipoDistr 1 it is the zone's position in
    ''' edif.zoneH, otherwise the combo position.
    ''' </summary>
    Private IDcircW As Integer
    Private IDauxD As Integer
    Private IDtubo As Integer

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ZenvozoForm.ColForm(Me, My.Resources.leto, applCol)
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt
        ZenvozoForm.MesiGrd(grdThetaWdistr, 0)
        ZenvozoForm.MesiGrd(grdQdW, 1)
    End Sub

    ''' <summary>
    ''' The combo is 0-based and TipoImp is 1-based, so index 2 stores 3. CaricaDistrW also triggers
    ''' this handler when it restores the saved value.
    ''' </summary>
    Public Sub CboTipoImp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoImp.SelectedIndexChanged
        If cboTipoImp.SelectedIndex >= 0 Then
            distrW.TipoImp = cboTipoImp.SelectedIndex + 1
            AggDistrW()
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the plant with CalcQgnOut, then fills rows 0 to 11 with months 1 to 12 and row
    ''' 12 with the totals. A non-empty grdQdW therefore needs at least 13 rows, which the MesiGrd
    ''' call in the constructor prepares.
    ''' </summary>
    Private Sub AggDistrW()
        Dim W, Wtot As Double
        If distrW Is Nothing Then Exit Sub

        raffr.CalcQgnOut()
        ' Monthly circuit temperatures are only shown for the complete method (BcalcSempl = 0)
        ' with a circuit selected; otherwise the old values stay.
        If (circW IsNot Nothing) AndAlso (distrW.BcalcSempl = 0) Then
            With grdThetaWdistr
                If .Rows.Count > 0 Then
                    For i As Integer = 1 To 12
                        .Rows(i - 1).Cells(0).Value = circW.ThetaAvg(i).ToString("0.00")
                    Next
                End If
            End With

        End If
        AggAuxDistrW()
        With grdQdW
            If .Rows.Count > 0 Then
                For i As Integer = 1 To 12
                    .Rows(i - 1).Cells(0).Value = raffr.distrUtenza.Qout(i).ToString("0.0")
                    .Rows(i - 1).Cells(1).Value = raffr.distrUtenza.Qlw(i).ToString("0.0")
                    .Rows(i - 1).Cells(2).Value = raffr.distrComune.Qlw(i).ToString("0.0")
                    .Rows(i - 1).Cells(3).Value = raffr.distrPrim.Qlw(i).ToString("0.0")
                    .Rows(i - 1).Cells(4).Value = raffr.distrGener.Qlw(i).ToString("0.0")
                    ' Column 5 is the sum of the four levels' Qlw, for example 10 + 5 + 3 + 2 =
                    ' 20.0. Wtot adds these sums over the months for the total row.
                    W = raffr.distrUtenza.Qlw(i)
                    W += raffr.distrComune.Qlw(i)
                    W += raffr.distrPrim.Qlw(i)
                    W += raffr.distrGener.Qlw(i)
                    .Rows(i - 1).Cells(5).Value = W.ToString("0.0")
                    .Rows(i - 1).Cells(6).Value = (raffr.distrUtenza(i) + raffr.distrComune(i) + raffr.distrPrim(i) + raffr.distrGener(i)).ToString("0.0")
                    Wtot = Wtot + W
                Next
                .Rows(12).Cells(0).Value = raffr.distrUtenza.QoutTot.ToString("0.0")
                .Rows(12).Cells(1).Value = raffr.distrUtenza.QlwTot.ToString("0.0")
                .Rows(12).Cells(2).Value = raffr.distrComune.QlwTot.ToString("0.0")
                .Rows(12).Cells(3).Value = raffr.distrPrim.QlwTot.ToString("0.0")
                .Rows(12).Cells(4).Value = raffr.distrGener.QlwTot.ToString("0.0")
                .Rows(12).Cells(5).Value = Wtot.ToString("0.0")
                .Rows(12).Cells(6).Value = (raffr.distrUtenza.QauxWtot + raffr.distrComune.QauxWtot + raffr.distrPrim.QauxWtot + raffr.distrGener.QauxWtot).ToString("0.0")
            End If
        End With
        lblEtaDw.Text = distrW.EtaW.ToString("0.000")
        ' The overall efficiency is the product of the four levels' efficiencies: 0.95 × 0.98 ×
        ' 0.97 × 0.99 shows as "0.894".
        lblEtaDtotW.Text = (raffr.distrUtenza.EtaW * raffr.distrComune.EtaW * raffr.distrPrim.EtaW * raffr.distrGener.EtaW).ToString("0.000")
    End Sub

    Private Sub CboCircW_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCircW.SelectedIndexChanged
        If cboCircW.SelectedIndex >= 0 Then
            grpTubiW.Visible = True
            ' For TipoDistr 1 the combo holds ClsCboItem objects whose indice is the zone
            ' position. For other types it holds plain strings in circAcqua order.
            If distrW.TipoDistr = 1 Then
                IDcircW = CType(cboCircW.SelectedItem, ClsCboItem).indice
            Else
                IDcircW = cboCircW.SelectedIndex + 1
            End If

            If distrW.TipoDistr = 1 Then
                CaricaCircW()
            Else
                circW = distrW.circAcqua.Item(IDcircW - 1)
            End If

            AggTubiW()
        End If
    End Sub
    ''' <summary>
    ''' Needs IDcircW between 1 and circAcqua.Count. The pipe group stays hidden when the list is
    ''' empty.
    ''' </summary>
    Private Sub CaricaCircW()
        grpTubiW.Visible = False
        If distrW.circAcqua.Count > 0 Then
            circW = distrW.circAcqua.Item(IDcircW - 1)
            grpTubiW.Visible = True
        End If

        AggTubiW()

    End Sub

    ''' <summary>
    ''' Rebuilds the pipe grid from circW. Each row header carries the 1-based pipe number that
    ''' GrdTubi_CellClick reads back. Ends with AggDistrW so the losses reflect the changed pipes.
    ''' </summary>
    Private Sub AggTubiW()

        Dim tub As ClsTubo
        If circW Is Nothing Then Exit Sub

        With grdTubiW
            .Rows.Clear()
            For i As Integer = 1 To circW.tubazioni.Count
                tub = circW.tubazioni.Item(i - 1)

                .Rows.Add()
                .Rows(i - 1).HeaderCell.Value = i.ToString
                .Rows(i - 1).Cells(0).Value = tub.descr
                .Rows(i - 1).Cells(1).Value = tub.Psi.ToString("0.000")
                .Rows(i - 1).Cells(2).Value = tub.L
                .Rows(i - 1).Cells(3).Value = tub.Leq
                .Rows(i - 1).Cells(4).Value = tub.Qve
            Next
        End With
        AggDistrW()
    End Sub
    Private Sub CaricaDistrW()
        Dim d As ClsDistribuzione

        d = distrW

        ' Hides every optional panel first, so only the panels of the current TipoDistr remain
        ' visible.
        pnlTipoCalcDistr.Visible = False
        pnlCircW.Visible = False
        grpCalc.Visible = False
        grpSempl.Visible = False
        pnlDistrComW.Visible = False
        Select Case d.TipoDistr
            Case 1
                pnlTipoCalcDistr.Visible = True
                ' Clearing both buttons makes the later Checked = True raise Rbt_CheckedChanged,
                ' which writes BcalcSempl before it is read below.
                rbtCalcSempl.Checked = False
                rbtCalcCompl.Checked = False
                ' When edif.TipoValA is 1 only the complete method is allowed, so the simplified
                ' option is disabled and the complete one forced.
                If edif.TipoValA = 1 Then
                    rbtCalcSempl.Enabled = False
                    rbtCalcCompl.Checked = True
                Else
                    rbtCalcSempl.Enabled = True

                End If

                pnlCircW.Visible = True
                With cboCircW
                    .Items.Clear()
                    Dim n As Integer = 0
                    ' n counts every zone in the building, so each listed zone keeps its absolute
                    ' position even when zones of other plants are skipped.
                    For Each z As ClsZona In edif.zoneH
                        n += 1
                        If z.IDimpRaffr = indImp Then
                            Dim c As New ClsCboItem(z.descr, n)
                            .Items.Add(c)
                        End If
                    Next

                    If .Items.Count = 1 Then
                        .SelectedIndex = 0
                    Else
                        ' Restores the previous choice by matching indice. If nothing matches, the
                        ' selection and the pipe grid are reset.
                        If IDcircW > 0 Then
                            For Each Cbo As ClsCboItem In cboCircW.Items
                                If Cbo.indice = IDcircW Then
                                    cboCircW.SelectedItem = Cbo
                                    Exit For
                                End If
                            Next
                        End If

                        If .SelectedIndex < 0 Then
                            IDcircW = 0
                            grdTubiW.Rows.Clear()
                        End If
                    End If

                End With

                If d.BcalcSempl = 0 Then
                    rbtCalcCompl.Checked = True
                Else
                    rbtCalcSempl.Checked = True
                    ' Only the simplified method loads TipoImp and Piani into their combos; each
                    ' assignment raises its change handler.
                    cboTipoImp.SelectedIndex = d.TipoImp - 1
                    cboPiani.SelectedIndex = d.Piani - 1
                End If


            Case 2
                pnlDistrComW.Visible = True
                pnlCircW.Visible = True
                CaricaCboDistrComW()
                grpCalc.Visible = True
            ' Types 3 and 4 use only the first circuit, so IDcircW is fixed at 1.
            Case 3, 4
                IDcircW = 1
                grpCalc.Visible = True
                CaricaCircW()
        End Select
        AggDistrW()
    End Sub
    ''' <summary>
    ''' Lists circAcqua by description and writes "Circuito ad acqua n" into any circuit whose
    ''' description is blank, which changes the stored data. It then reselects IDcircW when it is
    ''' still in range: with 3 circuits and IDcircW = 2 it selects index 1, and with 2 circuits and
    ''' IDcircW = 3 it resets IDcircW to 0.
    ''' </summary>
    Private Sub CaricaCboDistrComW()
        Dim n As Integer
        Dim c As ClsCircuito
        With cboCircW
            .Items.Clear()
            For Each c In distrW.circAcqua
                n += 1
                If c.descr = "" Then
                    c.descr = "Circuito ad acqua " & n
                End If
                .Items.Add(c.descr)
            Next

            If .Items.Count = 1 Then
                .SelectedIndex = 0
            Else
                grdTubiW.Rows.Clear()
            End If
            If IDcircW > 0 Then
                If .Items.Count >= IDcircW Then
                    .SelectedIndex = IDcircW - 1
                Else
                    IDcircW = 0
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Always lists the auxiliaries of raffr.distrGener, whichever level distrW points to. A Phi or
    ''' Eta of zero is shown as "-".
    ''' </summary>
    Private Sub AggAuxDistrW()
        Dim n As Integer
        With grdAuxW.Rows
            .Clear()
            For Each a As ClsAuxDistr In raffr.distrGener.auxW
                n += 1
                .Add()
                .Item(n - 1).HeaderCell.Value = n.ToString
                .Item(n - 1).Cells(0).Value = a.descr
                If a.Phi = 0 Then
                    .Item(n - 1).Cells(1).Value = "-"
                Else
                    .Item(n - 1).Cells(1).Value = a.Phi.ToString("0.0")
                End If
                If a.Eta = 0 Then
                    .Item(n - 1).Cells(2).Value = "-"
                Else
                    .Item(n - 1).Cells(2).Value = a.Eta.ToString("0.000")
                End If

                .Item(n - 1).Cells(3).Value = a.Waux.ToString("0.0")
            Next
        End With
    End Sub
    ''' <summary>
    ''' Handles both buttons, so it runs for the one being unchecked and for the one being checked.
    ''' Every run hides the groups, and only the run for the checked button shows them again and
    ''' stores its Tag. The code treats a stored value of 1 as the simplified method.
    ''' </summary>
    Private Sub Rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCalcSempl.CheckedChanged, rbtCalcCompl.CheckedChanged
        Dim rbt As RadioButton
        grpSempl.Visible = False : grpCalc.Visible = False : pnlCircW.Visible = False

        rbt = sender

        If rbt.Checked Then
            distrW.BcalcSempl = rbt.Tag

            If distrW.BcalcSempl = 1 Then
                grpSempl.Visible = True
            Else
                pnlCircW.Visible = True
                grpCalc.Visible = True
            End If
            AggDistrW()
        End If
    End Sub
    Private Sub FrmImp_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Carica()
    End Sub
    ''' <summary>
    ''' Zone loads are recalculated before CalcQimpC so that the plant total is built from current
    ''' zone values. A zero total only triggers a warning; loading continues.
    ''' </summary>
    Private Sub Carica()
        For i As Integer = 0 To edif.zoneH.Count - 1
            edif.CalcQzona(i)
        Next

        raffr = edif.impRaffr(indImp - 1)
        edif.CalcQimpC(indImp)
        If raffr.QoutTot = 0 Then
            MessageBox.Show("Impianto con fabbisogno nullo.")
        End If

        pnlCircW.Visible = True
        CaricaDistrW()

        AggTubiW()
    End Sub
    Private Sub BtnAggTuboW_Click(sender As Object, e As EventArgs) Handles btnAggTuboW.Click
        ' The dialog gets a new pipe, and a Psi above zero counts as confirmation. A clone is
        ' stored so the list does not share the dialog's object. After Dispose the default
        ' instance is created again on its next use.
        With frmUtubiAcqua
            .tubo = New ClsTubo(0, 3)

            .ShowDialog()

            If .tubo.Psi > 0 Then
                Dim t As ClsTubo = frmUtubiAcqua.tubo.Clone

                circW.tubazioni.Add(t)
                AggTubiW()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub BtnModTubo_Click(sender As Object, e As EventArgs) Handles btnModTuboW.Click
        If IDtubo = 0 Then
            MessageBox.Show("Selezionare la tubazione da modificare", "Modifica")
            Exit Sub
        End If
        With frmUtubiAcqua
            ' The dialog edits a clone, so cancelling leaves the stored pipe unchanged. Only a
            ' confirmed result replaces the pipe at the same position.
            .tubo = circW.tubazioni.Item(IDtubo - 1).Clone
            .ShowDialog()

            If .tubo.Psi > 0 Then
                circW.tubazioni.Item(IDtubo - 1) = .tubo.Clone
                AggTubiW()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub BtnDuplW_Click(sender As Object, e As EventArgs) Handles btnDuplTuboW.Click
        Dim ff As ClsTubo

        If IDtubo = 0 Then
            MessageBox.Show("Selezionare la tubazione da duplicare", "Duplica")
            Exit Sub
        End If

        ' The duplicate is appended at the end, so it gets the next number after the AggTubiW
        ' refresh.
        ff = circW.tubazioni.Item(IDtubo - 1).Clone
        circW.tubazioni.Add(ff)
        AggTubiW()

    End Sub

    Private Sub GrdTubi_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdTubiW.CellClick
        ' Clicks on the column header give RowIndex -1 and are ignored. Otherwise the header text
        ' written by AggTubiW is converted back to the 1-based pipe number.
        If e.RowIndex < 0 Then Exit Sub
        IDtubo = grdTubiW.Rows(e.RowIndex).HeaderCell.Value
        btnElimTuboW.Enabled = True
        btnModTuboW.Enabled = True
        btnDuplTuboW.Enabled = True
    End Sub

    Private Sub BtnElimTuboW_Click(sender As Object, e As EventArgs) Handles btnElimTuboW.Click
        If IDtubo = 0 Then
            MsgBox("Selezionare la tubazione da eliminare", vbOKOnly, "Elimina")
            Exit Sub
        End If

        If MsgBox("Eliminare la tubazione " & IDtubo & " ?", vbYesNo, "Elimina") = vbNo Then Exit Sub


        circW.tubazioni.RemoveAt(IDtubo - 1)
        ' Removing a pipe shifts the numbers of the pipes after it, so the selection is cleared
        ' and a new click is required.
        IDtubo = 0
        AggTubiW()
    End Sub

    Private Sub RbtDistrW_CheckedChanged(sender As Object, e As EventArgs)
        Dim x As RadioButton

        x = DirectCast(sender, RadioButton)
        If x.Checked Then
            ' Tag 1 to 4 selects which of the plant's four distribution levels distrW refers to;
            ' CaricaDistrW then reloads the panels for it.
            Select Case CInt(x.Tag)
                Case 1
                    distrW = raffr.distrUtenza
                    lblDistrW.Text = "Rendimento distribuzione utenza"
                Case 2
                    distrW = raffr.distrComune
                    lblDistrW.Text = "Rendimento distribuzione comune"
                Case 3
                    distrW = raffr.distrPrim
                    lblDistrW.Text = "Rendimento distribuzione primaria"
                Case 4
                    distrW = raffr.distrGener
                    lblDistrW.Text = "Rendimento distribuzione generazione"
            End Select
            CaricaDistrW()
        End If
    End Sub

    Private Sub CboPiani_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPiani.SelectedIndexChanged
        ' A SelectedIndex of 0 stores Piani 1. An index of -1 would store 0.
        distrW.Piani = cboPiani.SelectedIndex + 1

        AggDistrW()
    End Sub

    Private Sub BtnAggCircW_Click(sender As Object, e As EventArgs) Handles btnAggCircW.Click
        Dim circ As New ClsCircuito(0)
        With FrmAssocZone
            .tipoAss = 4
            .IDimp = indImp
            ' The new circuit is offered the next 1-based number. It is added only if the dialog
            ' returns a non-empty description; selecting the last combo entry then raises
            ' CboCircW_SelectedIndexChanged, which sets circW.
            .IDcirc = distrW.circAcqua.Count + 1
            .MdiParent = Nothing
            .ShowDialog()
            If .txtDescr.Text <> "" Then
                circ.descr = .txtDescr.Text.Trim
                distrW.circAcqua.Add(circ)
                CaricaCboDistrComW()
                cboCircW.SelectedIndex = distrW.circAcqua.Count - 1
            End If
            .Close()
            .Dispose()
        End With

        AggDistrW()
    End Sub

    Private Sub BtnModCircW_Click(sender As Object, e As EventArgs) Handles btnModCircW.Click
        If circW Is Nothing Then
            MessageBox.Show("Selezionare il circuito da modificare")
            cboCircW.Focus()
            Exit Sub
        End If
        With FrmAssocZone
            .tipoAss = 4
            .IDimp = indImp
            .IDcirc = IDcircW
            .txtDescr.Text = circW.descr
            .MdiParent = Nothing
            .ShowDialog()
            If .txtDescr.Text <> "" Then
                circW.descr = .txtDescr.Text.Trim
                ' Combo entries follow circAcqua order, so position IDcircW - 1 is the entry of
                ' the edited circuit.
                cboCircW.Items.Item(IDcircW - 1) = circW.descr
            End If
            .Close()
            .Dispose()
        End With
        AggDistrW()
    End Sub

    Private Sub BtnElimCircW_Click(sender As Object, e As EventArgs) Handles btnElimCircW.Click
        If IDcircW = 0 Then
            MessageBox.Show("Selezionare il circuito da eliminare")
            cboCircW.Focus()
            Exit Sub
        End If

        If MessageBox.Show("Eliminare il circuito '" & circW.descr & "'?", "Elimina circuito", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' After the removal, edif.AggZoneCirc receives the removed number with 0. IDcircW
            ' keeps its value, so reloading the combo selects the circuit that moved into that
            ' position, or resets IDcircW when it is now past the end. For example, removing 2 of
            ' 3 selects the former circuit 3.
            distrW.circAcqua.RemoveAt(IDcircW - 1)
            edif.AggZoneCirc(IDcircW, 0, indImp, 3)
            circW = Nothing
            grpTubiW.Visible = False
            CaricaCboDistrComW()
        End If
    End Sub

    Private Sub BtnAggAuxW_Click(sender As Object, e As EventArgs) Handles btnAggAuxW.Click
        Dim aux As ClsAuxDistr

        With frmAuxDistr
            .aux = New ClsAuxDistr(0)
            .ShowDialog()
            If .aux.descr <> "" Then
                aux = .aux.Clone
                ' The new auxiliary always goes to raffr.distrGener, and only when the dialog
                ' returns a non-empty description.
                raffr.distrGener.auxW.Add(aux)
                AggDistrW()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub GrdAux_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdAuxW.CellClick
        ' A header click gives RowIndex -1 and so IDauxD 0; the buttons then keep their previous
        ' state.
        IDauxD = e.RowIndex + 1
        If IDauxD > 0 Then
            btnModAuxW.Enabled = True
            btnElimAuxW.Enabled = True
            btnDuplAuxW.Enabled = True
        End If
    End Sub

    Private Sub BtnModAuxW_Click(sender As Object, e As EventArgs) Handles btnModAuxW.Click
        If IDauxD = 0 Then
            MessageBox.Show("Selezionare l'ausiliare da modificare")
            Exit Sub
        End If
        With frmAuxDistr
            .aux = raffr.distrGener.auxW.Item(IDauxD - 1).Clone
            .ShowDialog()
            If .aux.descr <> "" Then
                ' The dialog works on a clone; the stored auxiliary is replaced only when the
                ' description comes back non-empty.
                raffr.distrGener.auxW.Item(IDauxD - 1) = .aux.Clone
                AggDistrW()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub BtnElimAuxW_Click(sender As Object, e As EventArgs) Handles btnElimAuxW.Click
        If IDauxD = 0 Then
            MessageBox.Show("Selezionare l'ausiliare da eliminare")
            Exit Sub
        End If
        If MessageBox.Show("Eliminare " & raffr.distrGener.auxW.Item(IDauxD - 1).descr & "?", "Elimina", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            raffr.distrGener.auxW.RemoveAt(IDauxD - 1)
            AggDistrW()
        End If
        ' The selection is cleared even when deletion is declined, so any further action needs a
        ' new click.
        IDauxD = 0
    End Sub

    Private Sub BtnDuplAuxW_Click(sender As Object, e As EventArgs) Handles btnDuplAuxW.Click
        Dim aux As ClsAuxDistr

        If IDauxD = 0 Then
            MessageBox.Show("Selezionare l'ausiliare da duplicare")
            Exit Sub
        End If
        ' The clone is appended at the end of distrGener.auxW and shown as the last row after
        ' AggDistrW.
        aux = raffr.distrGener.auxW.Item(IDauxD - 1).Clone
        raffr.distrGener.auxW.Add(aux)
        AggDistrW()
    End Sub

End Class
