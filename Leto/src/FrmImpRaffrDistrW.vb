' Shows and edits the water distribution of one cooling plant, chosen by indImp, at four levels:
' user, common, primary and generation. Each activation runs Carica, which recomputes zone and
' plant loads and fetches the plant into raffr. CaricaDistrW then arranges the panels for
' distrW.TipoDistr and fills the circuit combo. Choosing a circuit sets circW, AggTubiW rebuilds
' the pipe grid, and it ends in AggDistrW, which redraws the monthly results. Edits to pipes,
' circuits and auxiliaries change raffr, distrW and circW in place and then redraw. CaricaDistrW
' reads distrW without a null check, so distrW must be set before the form activates.
Imports torvemex.base

Public Class FrmImpRaffrDistrW
    ''' <summary>
    ''' One-based plant index: Carica reads impRaffr(indImp - 1), and zones are matched to this
    ''' plant through zona.IDimpRaffr = indImp.
    ''' </summary>
    Public indImp As Integer
    ''' <summary>
    ''' Replaced in Carica by the project's plant at indImp - 1, so edits made through raffr go to
    ''' the project data.
    ''' </summary>
    Dim raffr As New ClsImpianto(3)
    Public distrW As ClsDistribuzione
    ''' <summary>
    ''' The selected water circuit of distrW. When it is Nothing, AggTubiW returns at once and
    ''' AggDistrW skips the temperature grid.
    ''' </summary>
    Dim circW As ClsCircuito
    ''' <summary>
    ''' One-based circuit index, with 0 meaning none selected. At user level it is the zone position
    ''' stored in the combo item; at other levels it is the combo position plus one.
    ''' </summary>
    Dim IDcircW As Integer
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Inizializza(Me)
        ' AggDistrW later writes rows 0 to 11 of both grids and row 12 of grdQdW for totals, so
        ' these rows must exist once a grid has any rows.
        ZenvozoForm.MesiGrd(grdThetaWdistr, 0)
        ZenvozoForm.MesiGrd(grdQdW, 1)
    End Sub

    Public Sub CboTipoImp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoImp.SelectedIndexChanged

        ' Clearing the combo gives SelectedIndex -1, which is ignored. Types are stored one-based.
        If cboTipoImp.SelectedIndex >= 0 Then
            distrW.TipoImp = cboTipoImp.SelectedIndex + 1
            AggDistrW()
        End If
    End Sub

    Private Sub AggDistrW()
        If distrW Is Nothing Then Exit Sub

        ' The plant's outputs are recomputed before any Qout, Qlw or Qaux value is read below.
        raffr.CalcQgnOut()

        If circW IsNot Nothing Then
            ' Monthly average water temperatures exist only in the complete calculation, where
            ' BcalcSempl = 0. In the simplified one the grid keeps its old values.
            If distrW.BcalcSempl = 0 Then
                'circolazione dell'acqua nella rete idronica
                With grdThetaWdistr
                    If .Rows.Count > 0 Then
                        For m As Integer = 1 To 12
                            .Rows(m - 1).Cells(0).Value = circW.ThetaAvg(m).ToString("0.00")
                        Next
                    End If
                    .ClearSelection()
                End With
            End If
        End If
        'ausiliari
        AggAuxDistrW()

        Dim Qlw As Double
        Dim QlwTot As Double
        With grdQdW
            If .Rows.Count > 0 Then
                For m As Integer = 1 To 12
                    .Rows(m - 1).Cells(0).Value = raffr.distrUtenza.Qout(m).ToString("0.0")
                    .Rows(m - 1).Cells(1).Value = raffr.distrUtenza.Qlw(m).ToString("0.0")
                    .Rows(m - 1).Cells(2).Value = raffr.distrComune.Qlw(m).ToString("0.0")
                    .Rows(m - 1).Cells(3).Value = raffr.distrPrim.Qlw(m).ToString("0.0")
                    .Rows(m - 1).Cells(4).Value = raffr.distrGener.Qlw(m).ToString("0.0")
                    ' The monthly loss is summed over all four levels. For example, 1.0 + 2.0 +
                    ' 0.5 + 0.5 gives 4.0 in column 5.
                    Qlw = raffr.distrUtenza.Qlw(m) + raffr.distrComune.Qlw(m) + raffr.distrPrim.Qlw(m) + raffr.distrGener.Qlw(m)
                    .Rows(m - 1).Cells(5).Value = Qlw.ToString("0.0")
                    .Rows(m - 1).Cells(6).Value = (raffr.distrUtenza.Qaux(m) + raffr.distrComune.Qaux(m) + raffr.distrPrim.Qaux(m) + raffr.distrGener.Qaux(m)).ToString("0.0")
                    ' The yearly total in row 12, column 5 is built from these monthly sums, not
                    ' from the four QlwTot properties.
                    QlwTot += Qlw
                Next
                .Rows(12).Cells(0).Value = raffr.distrUtenza.QoutTot.ToString("0.0")
                .Rows(12).Cells(1).Value = raffr.distrUtenza.QlwTot.ToString("0.0")
                .Rows(12).Cells(2).Value = raffr.distrComune.QlwTot.ToString("0.0")
                .Rows(12).Cells(3).Value = raffr.distrPrim.QlwTot.ToString("0.0")
                .Rows(12).Cells(4).Value = raffr.distrGener.QlwTot.ToString("0.0")
                .Rows(12).Cells(5).Value = QlwTot.ToString("0.0")
                .Rows(12).Cells(6).Value = (raffr.distrUtenza.QauxWtot + raffr.distrComune.QauxTot + raffr.distrPrim.QauxTot + raffr.distrGener.QauxTot).ToString("0.0")
            End If
            .ClearSelection()
        End With

        lblEtaDw.Text = distrW.EtaW.ToString("0.000")
        ' The overall efficiency is the product of the four levels. For example, 0.95 × 0.98 ×
        ' 0.99 × 0.99 is about 0.912.
        lblEtaDtotW.Text = (raffr.distrUtenza.EtaW * raffr.distrComune.EtaW * raffr.distrPrim.EtaW * raffr.distrGener.EtaW).ToString("0.000")
    End Sub

    Private Sub CboCircW_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCircW.SelectedIndexChanged
        If cboCircW.SelectedIndex >= 0 Then
            grpTubiW.Visible = True
            ' At user level the combo holds ClsCboItem objects carrying a zone position. At other
            ' levels it holds plain strings, so the position is used instead.
            If distrW.TipoDistr = 1 Then
                IDcircW = CType(cboCircW.SelectedItem, ClsCboItem).indice
            Else
                IDcircW = cboCircW.SelectedIndex + 1
            End If
            ' At user level CaricaCircW also checks that circAcqua is not empty. Both paths index
            ' circAcqua with IDcircW - 1, so IDcircW must not exceed its count.
            If distrW.TipoDistr = 1 Then CaricaCircW() Else circW = distrW.circAcqua(IDcircW - 1)

            AggTubiW()
        End If
    End Sub


    ''' <summary>
    ''' Hides the pipe group unless the distribution has at least one circuit.
    ''' </summary>
    Private Sub CaricaCircW()
        grpTubiW.Visible = False
        If distrW.circAcqua.Count > 0 Then
            circW = distrW.circAcqua(IDcircW - 1)
            grpTubiW.Visible = True
        End If
        ' Runs even when no circuit was loaded. AggTubiW then returns at once, so AggDistrW is not
        ' reached from here.
        AggTubiW()
    End Sub

    Private Sub AggTubiW()
        If circW Is Nothing Then Exit Sub

        Dim tubazione As ClsTubo
        Dim N As Integer
        With grdTubiW
            ' The grid is rebuilt from scratch. Each header cell stores the one-based pipe index
            ' that GrdTubi_CellClick reads back.
            .Rows.Clear()
            N = circW.tubazioni.Count
            For i As Integer = 1 To N
                tubazione = circW.tubazioni(i - 1)
                .Rows.Add()
                .Rows.Item(i - 1).HeaderCell.Value = i.ToString
                .Rows.Item(i - 1).Cells(0).Value = tubazione.descr
                .Rows.Item(i - 1).Cells(1).Value = tubazione.Psi.ToString("0.000")
                .Rows.Item(i - 1).Cells(2).Value = tubazione.L
                .Rows.Item(i - 1).Cells(3).Value = tubazione.Leq
                .Rows.Item(i - 1).Cells(4).Value = tubazione.Qve
            Next
            .ClearSelection()
        End With

        AggDistrW()
    End Sub

    Private Sub CaricaDistrW()
        ' This local points to the same object as the field. Changes made through it reach the
        ' field.
        Dim distrW As ClsDistribuzione = Me.distrW

        ' Every optional panel is hidden first. Each case below shows only its own panels.
        pnlTipoCalcDistr.Visible = False
        pnlCircW.Visible = False
        grpCalc.Visible = False
        grpSempl.Visible = False
        pnlDistrComW.Visible = False

        Select Case distrW.TipoDistr
            Case 1 'distribuzione utenza
                pnlTipoCalcDistr.Visible = True
                ' Both buttons are unchecked first, so setting one to Checked later always raises
                ' Rbt_CheckedChanged, even when that button was already checked.
                rbtCalcSempl.Checked = False
                rbtCalcCompl.Checked = False
                ' When TipoValA is 1, the simplified method is disabled and the complete one is
                ' forced.
                If prog.edif.TipoValA = 1 Then
                    rbtCalcSempl.Enabled = False
                    rbtCalcCompl.Checked = True
                Else
                    rbtCalcSempl.Enabled = True
                End If
                pnlCircW.Visible = True

                With cboCircW
                    .Items.Clear()
                    Dim N As Integer = 0
                    For Each zona As ClsZona In prog.edif.zoneH
                        ' N counts every zone, not only this plant's zones, so indice is the
                        ' zone's position in zoneH. For example, if zones 2 and 4 belong to this
                        ' plant, the items carry indice 2 and 4.
                        N += 1
                        If zona.IDimpRaffr = indImp Then
                            Dim cbo As New ClsCboItem(zona.Descr, N)
                            .Items.Add(cbo)
                        End If
                    Next
                    If .Items.Count = 1 Then
                        ' Selecting the single item raises CboCircW_SelectedIndexChanged, which
                        ' loads that circuit.
                        .SelectedIndex = 0
                    Else 'carico cboCirc
                        If IDcircW > 0 Then
                            For Each cbo As ClsCboItem In cboCircW.Items
                                If cbo.indice = IDcircW Then
                                    cboCircW.SelectedItem = cbo
                                    Exit For
                                End If
                            Next
                        End If
                        ' The previous circuit is no longer listed, so the selection and the pipe
                        ' grid are reset.
                        If .SelectedIndex < 0 Then
                            IDcircW = 0
                            grdTubiW.Rows.Clear()
                        End If
                    End If
                End With

                If distrW.BcalcSempl = 0 Then
                    ' Setting Checked raises Rbt_CheckedChanged, which stores BcalcSempl from the
                    ' button Tag and toggles the panels.
                    rbtCalcCompl.Checked = True
                Else
                    rbtCalcSempl.Checked = True
                    ' These assignments raise the combo handlers, which write the same one-based
                    ' values back and call AggDistrW.
                    cboTipoImp.SelectedIndex = distrW.TipoImp - 1
                    cboPiani.SelectedIndex = distrW.Piani - 1
                End If
            Case 2 'distribuzione comune
                pnlDistrComW.Visible = True

                pnlCircW.Visible = True
                CaricaCboDistrComW()
                grpCalc.Visible = True
            Case 3, 4 '3:distribuzione primaria, 4:distribuzione generazione
                ' The primary and generation levels always work on their first circuit.
                IDcircW = 1
                grpCalc.Visible = True
                CaricaCircW()
        End Select


        AggDistrW()
    End Sub

    Private Sub CaricaCboDistrComW()
        With cboCircW
            .Items.Clear()
            Dim N As Integer
            For Each circ As ClsCircuito In distrW.circAcqua
                N += 1
                ' A default name is given to unnamed circuits and stored in the circuit object
                ' itself.
                If circ.descr = "" Then circ.descr = "Circuito ad acqua " & N
                .Items.Add(circ.descr)
            Next
            If .Items.Count = 1 Then
                .SelectedIndex = 0
            Else
                grdTubiW.Rows.Clear()
            End If
            If IDcircW > 0 Then
                ' Restores the previous selection when it is still in range. Otherwise IDcircW is
                ' reset to 0.
                If .Items.Count >= IDcircW Then .SelectedIndex = IDcircW - 1 Else IDcircW = 0
            End If
        End With
    End Sub

    Private Sub AggAuxDistrW()
        ' Only the generation level's auxiliaries are listed, whichever level is being edited.
        Dim rows = grdAuxW.Rows
        rows.Clear()

        Dim i As Integer
        For Each aux As ClsAuxDistr In raffr.distrGener.auxW
            i += 1
            rows.Add()
            rows.Item(i - 1).HeaderCell.Value = i.ToString
            rows.Item(i - 1).Cells(0).Value = aux.descr
            ' A zero power or efficiency is shown as "-" rather than as a number.
            If aux.Phi = 0 Then rows.Item(i - 1).Cells(1).Value = "-" Else rows.Item(i - 1).Cells(1).Value = aux.Phi.ToString("0.0")
            If aux.Eta = 0 Then rows.Item(i - 1).Cells(2).Value = "-" Else rows.Item(i - 1).Cells(2).Value = aux.Eta.ToString("0.000")
            rows.Item(i - 1).Cells(3).Value = aux.Waux.ToString("0.0")
        Next
        grdAuxW.ClearSelection()
    End Sub

    Private Sub Rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCalcCompl.CheckedChanged, rbtCalcSempl.CheckedChanged
        ' Both buttons raise this event. The one being unchecked only hides the panels, and the
        ' checked one then shows its own.
        grpSempl.Visible = False
        grpCalc.Visible = False
        pnlCircW.Visible = False

        Dim rbt As RadioButton = CType(sender, RadioButton)
        If rbt.Checked Then
            ' A Tag value of 1 selects the simplified method. Any other value shows the circuit
            ' and calculation panels.
            distrW.BcalcSempl = CByte(rbt.Tag)
            If distrW.BcalcSempl = 1 Then
                grpSempl.Visible = True
            Else
                pnlCircW.Visible = True
                grpCalc.Visible = True
            End If

            AggDistrW()
        End If
    End Sub

    ''' <summary>
    ''' Activated also fires when a modal dialog opened from this form closes, so all data is
    ''' reloaded after each dialog.
    ''' </summary>
    Private Sub FrmImpRaffrDistrW_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Carica()
    End Sub

    Private Sub Carica()
        'carico i dati dell'impianto
        For i As Integer = 0 To prog.edif.zoneH.Count - 1
            ' Zone loads are computed before the plant load that depends on them.
            prog.edif.CalcQzona(i)
        Next
        raffr = prog.edif.impRaffr(indImp - 1)

        prog.edif.CalcQimpC(indImp)
        ' A plant with zero demand only produces a warning. Loading continues.
        If raffr.QoutTot = 0 Then MessageBox.Show("Impianto con fabbisogno nullo.")
        'fine caricamento impianto

        pnlCircW.Visible = True
        CaricaDistrW()

        ' Rebuilds the pipe grid once the selection is settled. When no circuit is selected it
        ' returns without doing anything.
        AggTubiW()
    End Sub

    Private Sub BtnAggTuboW_Click(sender As Object, e As EventArgs) Handles btnAggTuboW.Click
        With frmUtubiAcqua
            ' The dialog signals acceptance with Psi > 0. A clone is stored, so the list never
            ' shares the dialog's object.
            .tubo = New ClsTubo(0, 3)
            .ShowDialog()

            If .tubo.Psi > 0 Then
                Dim tubo As ClsTubo = frmUtubiAcqua.tubo.Clone
                circW.tubazioni.Add(tubo)
                AggTubiW()
            End If

            .Close()
            ' After Dispose, the next use of the default form instance creates a fresh one.
            .Dispose()

        End With
    End Sub

    Private Sub GrdTubi_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdTubiW.CellClick
        ' Columns 5 to 7 are the action buttons: edit, duplicate and delete.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 5 Then
            Dim i As Integer = CInt(grdTubiW.Rows.Item(e.RowIndex).HeaderCell.Value)
            Select Case e.ColumnIndex
                Case 5 'modifica
                    With frmUtubiAcqua
                        .tubo = circW.tubazioni(i - 1).Clone
                        .ShowDialog()
                        ' The edited copy replaces the pipe only when it was accepted. Otherwise
                        ' the original stays unchanged.
                        If .tubo.Psi > 0 Then circW.tubazioni(i - 1) = .tubo.Clone
                        .Close()
                        .Dispose()
                    End With
                Case 6 'duplica
                    Dim tubazione As ClsTubo = circW.tubazioni(i - 1).Clone
                    circW.tubazioni.Add(tubazione)
                Case 7 'elimina
                    ' Answering No leaves without redrawing, since nothing changed.
                    If MsgBox("Eliminare la tubazione " & i & " ?", MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.No Then Exit Sub
                    circW.tubazioni.RemoveAt(i - 1)
            End Select

            AggTubiW()
        End If
    End Sub

    ''' <summary>
    ''' Switches distrW to the level named by the button Tag, from 1 to 4, and reloads the form for
    ''' that level.
    ''' </summary>
    Private Sub RbtDistrW_CheckedChanged(sender As Object, e As EventArgs)
        Dim rb As RadioButton = CType(sender, RadioButton)
        If rb.Checked Then
            Select Case CInt(rb.Tag)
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
        ' A cleared combo would store Piani = 0.
        distrW.Piani = cboPiani.SelectedIndex + 1
        AggDistrW()
    End Sub

    Private Sub BtnAggCircW_Click(sender As Object, e As EventArgs) Handles btnAggCircW.Click
        ' The circuit is created before the dialog but added only when a description was entered.
        Dim circ As New ClsCircuito(0)
        With New FrmAssocZone
            .tipoAss = 4
            .IDimp = indImp
            ' The new circuit will take the next one-based position.
            .IDcirc = distrW.circAcqua.Count + 1
            .MdiParent = Nothing
            .ShowDialog()
            If .txtDescr.Text <> "" Then
                circ.descr = .txtDescr.Text.Trim
                distrW.circAcqua.Add(circ)
                CaricaCboDistrComW()
                ' Selecting the new last item raises the selection handler, which loads it into
                ' circW.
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

        With New FrmAssocZone
            .tipoAss = 4
            .IDimp = indImp
            .IDcirc = IDcircW
            .txtDescr.Text = circW.descr
            .MdiParent = Nothing
            .ShowDialog()
            If .txtDescr.Text <> "" Then
                circW.descr = .txtDescr.Text.Trim
                ' Assumes the combo holds plain strings indexed by position, as CaricaCboDistrComW
                ' builds it.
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

        If MessageBox.Show("Eliminare il circuito '" & circW.descr & "'?", "Elimina circuito", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Removal shifts every later circuit down one position.
            distrW.circAcqua.RemoveAt(IDcircW - 1)
            prog.edif.AggZoneCirc(IDcircW, 0, indImp, 3)
            ' circW is cleared so AggDistrW skips the temperatures. CaricaCboDistrComW resets
            ' IDcircW when it is now out of range.
            circW = Nothing
            grpTubiW.Visible = False
            CaricaCboDistrComW()
            AggDistrW()
        End If
    End Sub

    Private Sub BtnAggAuxW_Click(sender As Object, e As EventArgs) Handles btnAggAuxW.Click
        Dim auxD As ClsAuxDistr
        ' The auxiliary counts as accepted when its description is non-empty. A clone is added to
        ' the generation level.
        With FrmAuxDistr
            .aux = New ClsAuxDistr(0)
            .ShowDialog()
            If .aux.descr <> "" Then
                auxD = .aux.Clone
                raffr.distrGener.auxW.Add(auxD)
                AggDistrW()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub GrdAux_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdAuxW.CellClick
        ' Columns 4 to 6 are edit, duplicate and delete. The header cell gives the one-based
        ' index.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 4 Then
            Dim i As Integer = CInt(grdAuxW.Rows.Item(e.RowIndex).HeaderCell.Value)
            Select Case e.ColumnIndex
                Case 4 'modifica
                    With FrmAuxDistr
                        .aux = raffr.distrGener.auxW(i - 1).Clone
                        .ShowDialog()
                        If .aux.descr <> "" Then raffr.distrGener.auxW(i - 1) = .aux.Clone
                        .Close()
                        .Dispose()
                    End With
                Case 5 'duplica
                    Dim auxD As ClsAuxDistr = raffr.distrGener.auxW(i - 1).Clone
                    raffr.distrGener.auxW.Add(auxD)
                Case 6 'elimina
                    ' The auxiliary is removed only on Yes. AggDistrW redraws in every case.
                    If MessageBox.Show("Eliminare " & raffr.distrGener.auxW(i - 1).descr & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then raffr.distrGener.auxW.RemoveAt(i - 1)
            End Select
            AggDistrW()
        End If
    End Sub

    Private Sub grdTubiW_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdTubiW.CellContentClick

    End Sub
End Class
