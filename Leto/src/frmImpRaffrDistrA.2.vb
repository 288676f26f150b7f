' Shows and edits the air-side distribution of one cooling plant in edif, chosen by the 1-based
' indImp, together with its circuits, their pipes and the auxiliaries of the generation section.
' Each activation runs carica, which recomputes the zones and the plant. It then calls
' caricaDistrA, which picks panels by distrA.TipoDistr and fills cboCircA. Selecting a circuit
' sets IDcircA and circA; aggTubiA then redraws the pipes and calls aggDistrA, which refreshes the
' monthly loss and auxiliary tables and the efficiencies. IDcircA, IDtubo and IDauxD hold 1-based
' selections, with 0 meaning none.
Imports torvemex.base
#Region "Imports"
#End Region

Public Class frmImpRaffrDistrA
#Region "Proprietà"
    ''' <summary>
    ''' 1-based position of the plant: carica reads edif.impRaffr(indImp - 1) but passes indImp
    ''' itself to CalcQimpC.
    ''' </summary>
    Public indImp As Integer
    ''' <summary>
    ''' Replaced by edif.impRaffr(indImp - 1) each time carica runs.
    ''' </summary>
    Dim raffr As New ClsImpianto(tpImp.raffrA)
    Dim bAria As Byte
    ''' <summary>
    ''' Assigned from outside the form; while it is Nothing, aggDistrA returns at once.
    ''' </summary>
    Public distrA As ClsDistribuzione
    ''' <summary>
    ''' Circuit whose pipes fill grdTubiA; Nothing until a circuit is chosen, and set back to
    ''' Nothing when one is deleted.
    ''' </summary>
    Dim circA As ClsCircuito
    ''' <summary>
    ''' 1-based index into distrA.circAria, 0 when none. In TipoDistr 1 it comes from the combo
    ''' item's indice; otherwise it is the combo position plus one.
    ''' </summary>
    Dim IDcircA As Integer
    ''' <summary>
    ''' 1-based row of grdAuxA, equal to the position in raffr.distrGener.auxA plus one; 0 when
    ''' nothing is selected.
    ''' </summary>
    Dim IDauxD As Integer
    ''' <summary>
    ''' Pipe number read from the grdTubiA row header, equal to its position in circA.tubazioni plus
    ''' one; 0 means none.
    ''' </summary>
    Dim IDtubo As Integer
#End Region
#Region "Metodi"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ColForm(Me, My.Resources.leto, applCol)

        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt
        ' passaggio della griglia come riferimento 
        MesiGrd(grdThetaAdistr)
        MesiGrd(grdQdA, 1)
    End Sub
    Private Sub aggDistrA()
        If distrA Is Nothing Then Exit Sub
        With raffr
            .CalcQgnOut()
            Dim sngQldA As Double
            If Not circA Is Nothing Then
                ' The circuit's monthly mean temperatures are written only when BcalcSempl is 0;
                ' otherwise the grid keeps what it already held.
                If distrA.BcalcSempl = 0 Then
                    With grdThetaAdistr
                        If .Rows.Count > 0 Then
                            For i = 1 To 12
                                .Rows(i - 1).Cells(0).Value = circA.ThetaAvg(i).ToString("0.00")
                            Next
                        End If
                    End With
                End If
            End If
            aggAuxDistrA()

            ' Inside this With a leading dot means grdQdA, so the plant's sections are reached
            ' through raffr explicitly. Columns 1 to 4 are the losses of the user, common, primary
            ' and generation sections; column 5 is their sum and column 6 is the sum of their
            ' auxiliary values.
            With grdQdA
                If .Rows.Count > 0 Then
                    For i = 1 To 12
                        .Rows(i - 1).Cells(0).Value = raffr.distrUtenza.Qout(i).ToString("0.0")
                        .Rows(i - 1).Cells(1).Value = raffr.distrUtenza.Qla(i).ToString("0.0")
                        .Rows(i - 1).Cells(2).Value = raffr.distrComune.Qla(i).ToString("0.0")
                        .Rows(i - 1).Cells(3).Value = raffr.distrPrim.Qla(i).ToString("0.0")
                        .Rows(i - 1).Cells(4).Value = raffr.distrGener.Qla(i).ToString("0.0")

                        ' Example: monthly losses of 10, 2, 3 and 0.5 give 15.5 in column 5, and
                        ' that same figure is added to the yearly sum.
                        Dim QdA As Double = raffr.distrUtenza.Qla(i)
                        QdA += raffr.distrComune.Qla(i)
                        QdA += raffr.distrPrim.Qla(i)
                        QdA += raffr.distrGener.Qla(i)
                        .Rows(i - 1).Cells(5).Value = QdA.ToString("0.0")
                        .Rows(i - 1).Cells(6).Value = (raffr.distrUtenza.QauxA(i) + raffr.distrComune.QauxA(i) + raffr.distrPrim.QauxA(i) + raffr.distrGener.QauxA(i)).ToString("0.0")
                        sngQldA += QdA
                    Next
                    .Rows(12).Cells(0).Value = raffr.distrUtenza.QoutTot().ToString("0.0")
                    .Rows(12).Cells(1).Value = raffr.distrUtenza.QlaTot().ToString("0.0")
                    .Rows(12).Cells(2).Value = raffr.distrComune.QlaTot().ToString("0.0")
                    .Rows(12).Cells(3).Value = raffr.distrPrim.QlaTot().ToString("0.0")
                    .Rows(12).Cells(4).Value = raffr.distrGener.QlaTot().ToString("0.0")
                    ' The yearly figure in column 5 is the running sum of the monthly cells, while
                    ' the other columns use each section's own total method.
                    .Rows(12).Cells(5).Value = sngQldA.ToString("0.0")
                    .Rows(12).Cells(6).Value = (raffr.distrUtenza.QauxAtot() + raffr.distrComune.QauxAtot() + raffr.distrPrim.QauxAtot() + raffr.distrGener.QauxAtot()).ToString("0.0")
                End If
            End With

            lblEtaDA.Text = distrA.EtaA.ToString("0.000")
            ' Back in the With raffr block, so the dots refer to the plant again. The overall
            ' efficiency is the product of the four section efficiencies, for example 0.95 × 0.98
            ' × 1 × 1 = 0.931.
            lblEtaDtotA.Text = (.distrUtenza.EtaA * .distrComune.EtaA * .distrPrim.EtaA * .distrGener.EtaA).ToString("0.000")

        End With
    End Sub
    Private Sub caricaCircA()
        ' IDcircA must already lie between 1 and circAria.Count here; with no circuits, circA
        ' keeps its previous value.
        If distrA.circAria.Count > 0 Then
            circA = distrA.circAria(IDcircA - 1)
            grpTubiA.Visible = True
        End If
        aggTubiA()
    End Sub
    Private Sub aggTubiA()
        If circA Is Nothing Then Exit Sub
        With grdTubiA
            ' The grid is rebuilt from scratch, so the row headers match positions in tubazioni
            ' after any add or removal.
            .Rows.Clear()
            Dim ncirc As Integer = circA.tubazioni.Count
            For i = 1 To ncirc
                .Rows.Add()
                .Rows(i - 1).HeaderCell.Value = i.ToString
                .Rows(i - 1).Cells(0).Value = circA.tubazioni(i - 1).descr
                .Rows(i - 1).Cells(1).Value = circA.tubazioni(i - 1).Psi.ToString("0.000")
                .Rows(i - 1).Cells(2).Value = circA.tubazioni(i - 1).L
                .Rows(i - 1).Cells(3).Value = circA.tubazioni(i - 1).Leq
                .Rows(i - 1).Cells(4).Value = circA.tubazioni(i - 1).Qve
            Next
        End With
        ' The summary tables are refreshed after each pipe redraw; this is how the add, change,
        ' copy and delete pipe buttons reach them.
        aggDistrA()
    End Sub
    Private Sub caricaDistrA()
        With distrA

            ' Both panels start hidden, and a TipoDistr outside 1 to 4 leaves them hidden.
            pnlCircA.Visible = False
            pnlDistrComA.Visible = False

            Select Case .TipoDistr
                Case 1
                    pnlCircA.Visible = True

                    With cboCircA
                        .Items.Clear()
                        Dim n As Integer
                        ' Only zones served by this plant are listed, but n counts every zone, so
                        ' indice is the position in the whole zoneH list. With zones A (plant 2),
                        ' B and C (plant 1) and indImp 1, the combo holds B with 2 and C with 3.
                        For Each circ As ClsZona In edif.zoneH
                            n += 1
                            If circ.IDimpRaffr = indImp Then
                                Dim itm As New ClsCboItem(circ.descr, n)
                                .Items.Add(itm)
                            End If
                        Next

                        ' Setting the selection raises SelectedIndexChanged, which sets IDcircA
                        ' and loads the circuit. With several items, the earlier choice is
                        ' restored by matching indice.
                        If .Items.Count = 1 Then
                            .SelectedIndex = 0
                        Else

                            If IDcircA > 0 Then
                                For Each itm As ClsCboItem In cboCircA.Items
                                    If itm.indice = IDcircA Then
                                        cboCircA.SelectedItem = itm
                                        Exit For
                                    End If
                                Next
                            End If

                            ' With no match or no items, the selection is dropped and the old pipe
                            ' list is cleared.
                            If cboCircA.SelectedIndex < 0 Then
                                IDcircA = 0
                                grdTubiA.Rows.Clear()
                            End If
                        End If
                    End With
                Case 2
                    pnlDistrComA.Visible = True
                    pnlCircA.Visible = True
                    caricaCboDistrComA()

                ' These types take the first circuit directly, without a choice in the combo.
                Case 3, 4
                    IDcircA = 1
                    caricaCircA()

            End Select
        End With
        aggDistrA()

    End Sub
    Private Sub caricaCboDistrComA()
        With cboCircA
            Dim n As Integer
            .Items.Clear()
            For Each circ As ClsCircuito In distrA.circAria
                n += 1
                ' An unnamed circuit gets a default name built from its 1-based position, and that
                ' name is written back into the circuit itself.
                If circ.descr = "" Then circ.descr = "Circuito ad aria " & n
                .Items.Add(circ.descr)
            Next

            ' The Items.Clear above already raised SelectedIndexChanged with -1, which the handler
            ' ignores; a single circuit is selected at once.
            If .Items.Count = 1 Then
                .SelectedIndex = 0
            Else
                grdTubiA.Rows.Clear()
            End If

            ' Restores the previous choice by position. After deleting circuit 2 of 3, IDcircA
            ' stays 2 and selects the former third circuit; after deleting circuit 3 of 3, Count
            ' is 2, so IDcircA drops to 0.
            If IDcircA > 0 Then
                If .Items.Count >= IDcircA Then
                    .SelectedIndex = IDcircA - 1
                Else
                    IDcircA = 0
                End If
            End If
        End With
    End Sub
    Private Sub aggAuxDistrA()
        With grdAuxA.Rows
            .Clear()
            Dim n As Integer
            ' Only the generation section's auxiliaries are listed, in list order, so row n-1
            ' matches the index n-1 used by the aux buttons.
            For Each aux As ClsAuxDistr In raffr.distrGener.auxA
                n += 1
                .Add()
                .Item(n - 1).HeaderCell.Value = n.ToString
                .Item(n - 1).Cells(0).Value = aux.descr
                ' A zero Phi or Eta is shown as a dash instead of a number.
                If aux.Phi = 0 Then
                    .Item(n - 1).Cells(1).Value = "-"
                Else
                    .Item(n - 1).Cells(1).Value = aux.Phi.ToString("0.0")
                End If
                If aux.Eta = 0 Then
                    .Item(n - 1).Cells(2).Value = "-"
                Else
                    .Item(n - 1).Cells(2).Value = aux.Eta.ToString("0.000")
                End If
                .Item(n - 1).Cells(3).Value = aux.Waux.ToString("0.0")
            Next
        End With
    End Sub
#End Region
#Region "Routine Evento"
    Private Sub frmImp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        carica()
    End Sub
    ''' <summary>
    ''' Recomputes every zone and then the plant before loading. It runs on each activation rather
    ''' than once, so the grids are rebuilt from the current edif data.
    ''' </summary>
    Private Sub carica()
        For i = 0 To edif.zoneH.Count - 1
            edif.CalcQzona(i)
        Next
        raffr = edif.impRaffr(indImp - 1)
        edif.CalcQimpC(indImp)
        ' A zero total only raises a warning; loading still goes on.
        If raffr.QoutTot = 0 Then
            MessageBox.Show("Impianto con fabbisogno nullo.")
        End If

        caricaDistrA()
        aggTubiA()
    End Sub
    Private Sub btnAggTuboA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAggTuboA.Click
        With FrmUtubiAria
            ' A Psi above zero after the dialog marks the pipe as accepted. The form is disposed
            ' afterwards, so the next use of the default instance gets a new one.
            .bServ = 3
            .tubo = New ClsTubo(1, 3)
            .ShowDialog()
            If .tubo.Psi > 0 Then
                Dim tub As ClsTubo = .tubo.Clone
                circA.tubazioni.Add(tub)
                aggTubiA()

            End If
            .Close()
            .Dispose()
        End With
    End Sub
    Private Sub btnModTuboA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModTuboA.Click
        If IDtubo = 0 Then
            MessageBox.Show("Selezionare la tubazione da modificare", "Modifica")
            Exit Sub
        End If
        With FrmUtubiAria
            .bServ = 3
            ' The dialog edits a copy, so a rejected edit leaves the stored pipe untouched.
            .tubo = circA.tubazioni(IDtubo - 1).Clone
            .ShowDialog()
            If .tubo.Psi > 0 Then
                circA.tubazioni(IDtubo - 1) = .tubo.Clone
                aggTubiA()

            End If
            .Close()
            .Dispose()
        End With
    End Sub
    Private Sub btnDuplTuboA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDuplTuboA.Click
        If IDtubo = 0 Then
            MessageBox.Show("Selezionare la tubazione da duplicare", "Duplica")
            Exit Sub
        End If
        ' The copy goes to the end of the list and takes the next number when the grid is rebuilt.
        Dim tub As ClsTubo = circA.tubazioni(IDtubo - 1).Clone
        circA.tubazioni.Add(tub)
        aggTubiA()
    End Sub
    Private Sub btnElimTuboA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElimTuboA.Click
        If IDtubo = 0 Then
            MsgBox("Selezionare la tubazione da eliminare", MsgBoxStyle.OkOnly, "Elimina")
            Exit Sub
        End If
        If MsgBox("Eliminare la tubazione " & IDtubo & " ?", MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.No Then Exit Sub
        circA.tubazioni.RemoveAt(IDtubo - 1)
        ' Numbers shift after a removal, so the selection is cleared: removing pipe 2 of 4 turns
        ' the old 3 and 4 into 2 and 3.
        IDtubo = 0
        aggTubiA()
    End Sub
    Private Sub btnAggCircA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAggCircA.Click
        ' This local hides the circA field, so the field is not changed here; the new circuit
        ' becomes current only through the selection made below.
        Dim circA As New ClsCircuito(1)
        With FrmAssocZone
            .tipoAss = 5
            .IDimp = indImp
            ' The next 1-based position, which is where the circuit lands if it is accepted.
            .IDcirc = distrA.circAria.Count + 1
            .MdiParent = Nothing
            .ShowDialog()
            ' A non-empty description after the dialog means the circuit is accepted.
            If .txtDescr.Text <> "" Then
                circA.descr = .txtDescr.Text.Trim
                distrA.circAria.Add(circA)
                caricaCboDistrComA()
                ' Selecting the last item raises SelectedIndexChanged, which points IDcircA and
                ' circA at the new circuit.
                cboCircA.SelectedIndex = distrA.circAria.Count - 1
            End If
            .Close()
            .Dispose()
        End With
        aggDistrA()
    End Sub
    Private Sub btnModCircA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModCircA.Click
        If circA Is Nothing Then
            MessageBox.Show("Selezionare il circuito da modificare")
            cboCircA.Focus()
            Exit Sub
        End If
        With FrmAssocZone
            .tipoAss = 5
            .IDimp = indImp
            .IDcirc = IDcircA

            .txtDescr.Text = circA.descr
            .MdiParent = Nothing
            .ShowDialog()
            If .txtDescr.Text <> "" Then
                circA.descr = .txtDescr.Text.Trim
                ' The combo item at IDcircA - 1 holds the name as a plain string, as in the list
                ' filled by caricaCboDistrComA.
                cboCircA.Items(IDcircA - 1) = circA.descr
            End If
            .Close()
            .Dispose()
        End With
        aggDistrA()
    End Sub
    Private Sub btnElimCircA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElimCircA.Click
        If IDcircA = 0 Then
            MessageBox.Show("Selezionare il circuito da eliminare")
            cboCircA.Focus()
            Exit Sub
        End If
        If MessageBox.Show("Eliminare il circuito '" & circA.descr & "'?", "Elimina circuito", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' AggZoneCirc is called after the removal with the deleted circuit's ID. IDcircA is
            ' left unchanged, and caricaCboDistrComA then reselects it or resets it.
            distrA.circAria.RemoveAt(IDcircA - 1)
            edif.AggZoneCirc(IDcircA, 1, indImp, 3)
            circA = Nothing
            grpTubiA.Visible = False
            caricaCboDistrComA()
        End If
    End Sub
    Private Sub btnAggAuxA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAggAuxA.Click
        With frmAuxDistr
            ' A non-empty description after the dialog means the auxiliary is accepted.
            .aux = New ClsAuxDistr(1)
            .ShowDialog()
            If .aux.descr <> "" Then
                Dim Aux As ClsAuxDistr = .aux.Clone
                raffr.distrGener.auxA.Add(Aux)
                aggDistrA()
            End If
            .Close()
            .Dispose()
        End With
    End Sub
    Private Sub btnModAuxA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModAuxA.Click
        If IDauxD = 0 Then
            MessageBox.Show("Selezionare l'ausiliare da modificare")
            Exit Sub
        End If
        With frmAuxDistr
            ' The dialog works on a copy, so a cancelled edit leaves the list unchanged.
            .aux = raffr.distrGener.auxA(IDauxD - 1).Clone
            .ShowDialog()
            If .aux.descr <> "" Then
                raffr.distrGener.auxA(IDauxD - 1) = .aux.Clone
                aggDistrA()
            End If
            .Close()
            .Dispose()
        End With
    End Sub
    Private Sub btnDuplAuxA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDuplAuxA.Click
        If IDauxD = 0 Then
            MessageBox.Show("Selezionare l'ausiliare da duplicare")
            Exit Sub
        End If
        Dim AuxD As ClsAuxDistr = raffr.distrGener.auxA(IDauxD - 1).Clone
        raffr.distrGener.auxA.Add(AuxD)
        aggDistrA()
    End Sub
    Private Sub btnElimAuxA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElimAuxA.Click
        If IDauxD = 0 Then
            MessageBox.Show("Selezionare l'ausiliare da eliminare")
            Exit Sub
        End If
        If MessageBox.Show("Eliminare " & raffr.distrGener.auxA(IDauxD - 1).descr & "?", "Elimina", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            raffr.distrGener.auxA.RemoveAt(IDauxD - 1)
            aggDistrA()
        End If
        ' The selection is cleared whether or not the deletion was confirmed.
        IDauxD = 0
    End Sub
    Private Sub cboCircA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCircA.SelectedIndexChanged
        ' Items.Clear raises this event with -1, which is ignored here.
        If cboCircA.SelectedIndex >= 0 Then
            grpTubiA.Visible = True
            If distrA.TipoDistr = 1 Then
                IDcircA = CType(cboCircA.SelectedItem, ClsCboItem).indice
            Else
                IDcircA = cboCircA.SelectedIndex + 1
            End If
            If distrA.TipoDistr = 1 Then
                caricaCircA()
            Else
                circA = distrA.circAria(IDcircA - 1)
            End If
            aggTubiA()
        End If
    End Sub
    Private Sub grdTubiA_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTubiA.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' The header holds the number that aggTubiA wrote as a string; it is converted to Integer
        ' here.
        IDtubo = Me.grdTubiA.Rows(e.RowIndex).HeaderCell.Value
        Me.btnElimTuboA.Enabled = True
        Me.btnModTuboA.Enabled = True
        Me.btnDuplTuboA.Enabled = True
    End Sub
    Private Sub grdAuxA_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAuxA.CellClick
        ' A click on the column header gives RowIndex -1, so IDauxD becomes 0 and the buttons are
        ' left as they were.
        IDauxD = e.RowIndex + 1
        If IDauxD > 0 Then
            Me.btnModAuxA.Enabled = True
            Me.btnElimAuxA.Enabled = True
            Me.btnDuplAuxA.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' All loading is done by carica from the Activated handler.
    ''' </summary>
    Private Sub frmImpRaffrDistrA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

#End Region

End Class
