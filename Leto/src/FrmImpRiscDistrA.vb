' Edits the air distribution of one heating system: the stage that distrA refers to, its air
' circuits with their ducts, and the generation stage's auxiliaries flagged for air. Each
' activation reloads risc from the building's system list by indImp, recalculates zone and system
' loads, then rebuilds the circuit combo, duct grid and result tables. Ducts and auxiliaries are
' edited in modal dialogs on clones and written back only when the dialog returns a positive Psi
' or a non-empty description. indImp and distrA must be set before the form is first activated.
#Region "Imports"

Imports torvemex.base

#End Region

Public Class FrmImpRiscDistrA

    ''' <summary>
    ''' 1-based position of the system in edif.impRisc; it is also passed to the dialogs as IDimp.
    ''' </summary>
    Public indImp As Integer
    ''' <summary>
    ''' Stage shown by the form: its TipoDistr picks the layout and its circAria list holds the
    ''' circuits edited here.
    ''' </summary>
    Public distrA As ClsDistribuzione

    ''' <summary>
    ''' Placeholder until Activated replaces it with impRisc(indImp - 1); the result tables and the
    ''' auxiliary list are read from it.
    ''' </summary>
    Dim risc As New ClsImpianto(0)
    ''' <summary>
    ''' Circuit whose ducts are in grdTubiAria; Nothing means no circuit is selected, and duct
    ''' additions are then dropped.
    ''' </summary>
    Dim circA As ClsCircuito
    ''' <summary>
    ''' 1-based position of circA in distrA.circAria and in cboCircAria; it is 0 after a deletion.
    ''' </summary>
    Dim IDcircA As Integer
    ' distrA.TipoDistr: the four ClsDistribuzione of ClsImpianto (distrUtenza 1 ... distrGener 4).
    Private Enum TipTerminale As Byte
        ''' <summary>
        ''' Matched against distrA.TipoDistr in CaricaDistrAria; GrdTubiAria_CellClick uses the same
        ''' values as plain numbers.
        ''' </summary>
        UTENZA = 1 : COMUNE = 2 : PRIMARIA = 3 : GENERAZIONE = 4
    End Enum

    Public Sub New()
        InitializeComponent()

        Me.MdiParent = FrmMainLeto
        modLeto.Prog.ColForm(Me)

        ' AggDistrAria writes rows 0 to 12 of this grid whenever it has any rows, so it needs at
        ' least 13 rows once filled.
        ZenvozoForm.MesiGrd(grdQdAria, 1)

    End Sub

#Region "Sub"

    ''' <summary>
    ''' Runs CalcQgnOut, refreshes the auxiliary grid, then fills each month: user-stage Qout, the
    ''' losses Qla of all four stages, their sum and the summed auxiliary QauxA. Row 12 holds the
    ''' yearly totals. Does nothing while distrA is Nothing.
    ''' </summary>
    Private Sub AggDistrAria()

        Dim s As Double, t As Double
        Dim i As Integer
        Dim r As DataGridViewRowCollection
        Dim c As DataGridViewCellCollection

        If distrA Is Nothing = False Then

            ' Must run before the reads below so that losses and auxiliary values reflect the
            ' latest circuit and auxiliary edits.
            risc.CalcQgnOut()

            AggAuxDistrAria()

            'Carica le tabelle dei risultati
            With grdQdAria

                r = .Rows

                If r.Count > 0 Then

                    For i = 1 To 12

                        c = r.Item(i - 1).Cells
                        c.Item(0).Value = risc.distrUtenza.Qout(i).ToString("0.0")
                        c.Item(1).Value = risc.distrUtenza.Qla(i).ToString("0.0")
                        c.Item(2).Value = risc.distrComune.Qla(i).ToString("0.0")
                        c.Item(3).Value = risc.distrPrim.Qla(i).ToString("0.0")
                        c.Item(4).Value = risc.distrGener.Qla(i).ToString("0.0")

                        ' Monthly loss of all stages, e.g. 10.0 + 2.0 + 1.5 + 0.5 = 14.0.
                        s = risc.distrUtenza.Qla(i)
                        s += risc.distrComune.Qla(i)
                        s += risc.distrPrim.Qla(i)
                        s += risc.distrGener.Qla(i)

                        c.Item(5).Value = s.ToString("0.0")

                        c.Item(6).Value = (risc.distrUtenza.QauxA(i) + risc.distrComune.QauxA(i) +
                                           risc.distrPrim.QauxA(i) + risc.distrGener.QauxA(i)).ToString("0.0")

                        ' t is local, so it starts at 0 on each call; the yearly total in column 5
                        ' is the sum of these monthly values.
                        t += s

                    Next

                    'Aggiorna i totali
                    r.Item(12).Cells.Item(0).Value = risc.distrUtenza.QoutTot.ToString("0.0")
                    r.Item(12).Cells.Item(1).Value = risc.distrUtenza.QlaTot.ToString("0.0")
                    r.Item(12).Cells.Item(2).Value = risc.distrComune.QlaTot.ToString("0.0")
                    r.Item(12).Cells.Item(3).Value = risc.distrPrim.QlaTot.ToString("0.0")
                    r.Item(12).Cells.Item(4).Value = risc.distrGener.QlaTot.ToString("0.0")
                    r.Item(12).Cells.Item(5).Value = t.ToString("0.0")

                    r.Item(12).Cells.Item(6).Value = (risc.distrUtenza.QauxAtot + risc.distrComune.QauxAtot +
                                                      risc.distrPrim.QauxAtot + risc.distrGener.QauxAtot).ToString("0.0")

                End If

            End With

            lblEtaDaria.Text = distrA.EtaA.ToString("0.000")

            ' Overall efficiency is the product of the four stage efficiencies, e.g. 0.95 × 0.98 ×
            ' 0.99 × 1.0 = 0.922 after rounding.
            lblEtaDariaTot.Text =
                (risc.distrUtenza.EtaA * risc.distrComune.EtaA * risc.distrPrim.EtaA * risc.distrGener.EtaA).ToString("0.000")

        End If

    End Sub

    ''' <summary>
    ''' Hides both panels, clears circA, then sets up by stage type. The user stage lists one combo
    ''' entry per heated zone. The common stage lists distrA's circuits and shows the add/modify
    ''' panel. Primary and generation always use the first circuit. It ends by refreshing the
    ''' results.
    ''' </summary>
    Private Sub CaricaDistrAria()

        Dim d As ClsDistribuzione = distrA

        pnlCircAria.Visible = False
        pnlDistrComAria.Visible = False

        ' Keeps a circuit from an earlier activation from being edited before a new selection.
        circA = Nothing

        Select Case d.TipoDistr

            Case TipTerminale.UTENZA

                lblDistrAria.Text = "Rendimento distribuzione utenza"

                pnlCircAria.Visible = True

                With cboCircAria
                    .Items.Clear()
                    For Each zn As ClsZona In modLeto.Prog.edif.zoneH
                        .Items.Add("Circuito " & zn.Descr)
                    Next

                    ' Items.Clear leaves SelectedIndex at -1, so selecting 0 raises
                    ' SelectedIndexChanged and loads the only circuit; with several entries the
                    ' grid stays empty until the user picks one.
                    If .Items.Count = 1 Then
                        .SelectedIndex = 0
                    Else
                        grdTubiAria.Rows.Clear()
                    End If
                End With

            Case TipTerminale.COMUNE

                lblDistrAria.Text = "Rendimento distribuzione comune"

                pnlDistrComAria.Visible = True
                pnlCircAria.Visible = True

                CaricaCboDistrComAria()

            Case TipTerminale.PRIMARIA, TipTerminale.GENERAZIONE

                If d.TipoDistr = TipTerminale.GENERAZIONE Then
                    lblDistrAria.Text = "Rendimento distribuzione generazione"
                Else
                    lblDistrAria.Text = "Rendimento distribuzione primaria"
                End If

                IDcircA = 1
                ' These stages need at least one circuit in circAria.
                circA = distrA.circAria(0)
                AggTubiAria()

        End Select

        AggDistrAria()

    End Sub

    Private Sub CboCircAria_SelectedIndexChanged(sender As Object, e As EventArgs) _
    Handles cboCircAria.SelectedIndexChanged

        ' Index -1, raised while the combo is being cleared, is ignored.
        If cboCircAria.SelectedIndex >= 0 Then
            IDcircA = cboCircAria.SelectedIndex + 1
            circA = distrA.circAria(IDcircA - 1)
            AggTubiAria()
        End If

    End Sub

    ''' <summary>
    ''' Uses the default FrmUtubiAria instance with a new ClsTubo(1, 0). A Psi above 0 on return
    ''' counts as confirmation, and a clone is appended to the selected circuit.
    ''' </summary>
    Private Sub BtnAggTuboAria_Click(sender As Object, e As EventArgs) Handles btnAggTuboAria.Click

        With FrmUtubiAria

            .tubo = New ClsTubo(1, 0)
            .IDimp = indImp

            .ShowDialog()

            If .tubo.Psi > 0 AndAlso circA IsNot Nothing Then

                Dim tubo As ClsTubo = .tubo.Clone
                circA.tubazioni.Add(tubo)

                AggTubiAria()

            End If

            ' Disposing the default instance makes the next access to FrmUtubiAria create a new
            ' form.
            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Columns 5 to 7 act as buttons. The row header holds the 1-based duct number n, so the duct
    ''' is tubazioni(n - 1).
    ''' </summary>
    Private Sub GrdTubiAria_CellClick(sender As Object, e As DataGridViewCellEventArgs) _
    Handles grdTubiAria.CellClick

        Dim t As ClsTubo
        Dim n As Integer

        If e.RowIndex >= 0 Then

            If e.ColumnIndex >= 5 Then

                n = CInt(grdTubiAria.Rows(e.RowIndex).HeaderCell.Value)

                Select Case e.ColumnIndex

                    Case 5 'Modifica

                        With FrmUtubiAria

                            .IDtubo = n
                            .IDimp = indImp

                            ' Circuits are numbered across stages: user circuits by zone, then
                            ' common circuits, then primary and generation. With 3 zones and 2
                            ' common circuits, common circuit 2 is 5, primary is 6 and generation
                            ' is 7.
                            Select Case distrA.TipoDistr
                                Case 1
                                    .IDcirc = IDcircA
                                Case 2
                                    .IDcirc = IDcircA + modLeto.Prog.edif.zoneH.Count
                                Case 3 'Circuiti terminali + 1
                                    .IDcirc = risc.distrComune.circAria.Count +
                                              modLeto.Prog.edif.zoneH.Count + 1
                                Case 4 'Circuiti terminali + 2
                                    .IDcirc = risc.distrComune.circAria.Count +
                                              modLeto.Prog.edif.zoneH.Count + 2
                            End Select

                            .tubo = circA.tubazioni(n - 1).Clone
                            .ShowDialog()

                            ' Any other Psi keeps the stored duct unchanged.
                            If .tubo.Psi > 0 Then
                                circA.tubazioni(n - 1) = .tubo.Clone
                            End If

                            .Close()
                            .Dispose()

                        End With

                    Case 6 'Duplica

                        t = circA.tubazioni(n - 1).Clone
                        circA.tubazioni.Add(t)

                    Case 7 'Elimina

                        If MsgBox("Eliminare la tubazione " & n & " ?", MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.Yes Then
                            circA.tubazioni.RemoveAt(n - 1)
                        Else
                            ' Declining the deletion also skips the grid refresh.
                            Exit Sub
                        End If

                End Select

                ' Rebuilding the grid also recalculates the results through AggDistrAria.
                AggTubiAria()

            End If

        End If

    End Sub

    Private Sub grdTubiAria_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) _
    Handles grdTubiAria.CellContentClick


    End Sub

    Private Sub BtnAggCircAria_Click(sender As Object, e As EventArgs) Handles btnAggCircAria.Click

        ' The new circuit is created before the dialog opens. It is stored only if a
        ' description comes back.
        Dim circN As New ClsCircuito(1)

        With New FrmAssocZone

            .tipoAss = 2
            .IDimp = indImp
            .IDcirc = distrA.circAria.Count + 1

            .MdiParent = Nothing

            .ShowDialog()

            If .txtDescr.Text <> "" Then

                circN.descr = .txtDescr.Text.Trim

                distrA.circAria.Add(circN)

                CaricaCboDistrComAria()
                cboCircAria.SelectedIndex = cboCircAria.Items.Count - 1

            End If

            .Close()
            .Dispose()

        End With

        ' Runs even when the dialog returns no description.
        AggDistrAria()

    End Sub

    ''' <summary>
    ''' Renames the selected circuit and replaces its combo entry in place, so IDcircA still points
    ''' at it.
    ''' </summary>
    Private Sub BtnModCircAria_Click(sender As Object, e As EventArgs) Handles btnModCircAria.Click

        If circA Is Nothing Then

            MessageBox.Show("Selezionare il circuito da modificare")
            cboCircAria.Focus()

        Else

            With New FrmAssocZone

                .tipoAss = 2
                .IDimp = indImp
                .IDcirc = IDcircA
                .txtDescr.Text = circA.descr

                .MdiParent = Nothing

                .ShowDialog()

                If .txtDescr.Text <> "" Then

                    circA.descr = .txtDescr.Text.Trim
                    cboCircAria.Items(IDcircA - 1) = circA.descr

                End If

                .Close()
                .Dispose()

            End With

            AggDistrAria()

        End If

    End Sub

    Private Sub BtnElimCircAria_Click(sender As Object, e As EventArgs) Handles btnElimCircAria.Click

        ' For an Integer, comparing with Nothing is a test for 0, the value left after a deletion.
        If IDcircA = Nothing OrElse circA Is Nothing Then

            MessageBox.Show("Selezionare il circuito da eliminare")

            cboCircAria.Focus()

        Else

            If MessageBox.Show("Eliminare il circuito '" & circA.descr & "'?",
                               "Elimina circuito",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' Circuits after the removed one move down one position, and the combo removal
                ' below keeps the indexes aligned.
                distrA.circAria.RemoveAt(IDcircA - 1)
                ' Called with the removed circuit's 1-based number after it is taken out of the
                ' list.
                modLeto.Prog.edif.AggZoneCirc(IDcircA, 1, 0, 0)

                cboCircAria.Items.RemoveAt(IDcircA - 1)

                ' Clears the selection so duct actions are dropped until another circuit is
                ' picked.
                IDcircA = 0
                circA = Nothing
                grdTubiAria.Rows.Clear()

            End If

        End If

    End Sub

    Private Sub BtnAggAuxAria_Click(sender As Object, e As EventArgs) Handles btnAggAuxAria.Click

        With FrmAuxDistr

            ' New auxiliaries always go to the generation stage of risc, whatever stage distrA is.
            ' They appear in grdAuxAria only if their Baria is 1.
            .aux = New ClsAuxDistr(1)

            .ShowDialog()

            If .aux.descr <> "" Then

                Dim aux As ClsAuxDistr = .aux.Clone

                risc.distrGener.auxA.Add(aux)

                AggDistrAria()

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    Private Sub GrdAuxAria_CellClick(sender As Object, e As DataGridViewCellEventArgs) _
    Handles grdAuxAria.CellClick

        Dim ind As Integer

        If e.RowIndex >= 0 Then

            If e.ColumnIndex >= 4 Then

                ' Row numbers count only entries with Baria = 1, so they are mapped to positions
                ' in the full auxA list.
                ind = IndAuxAria(CInt(grdAuxAria.Rows(e.RowIndex).HeaderCell.Value))

                Select Case e.ColumnIndex

                    Case 4 'Modifica

                        With FrmAuxDistr

                            .aux = risc.distrGener.auxA(ind - 1).Clone

                            .ShowDialog()

                            If .aux.descr <> "" Then

                                risc.distrGener.auxA(ind - 1) = .aux.Clone

                            End If

                            .Close()
                            .Dispose()

                        End With

                    Case 5 'Duplica

                        Dim aux As ClsAuxDistr = risc.distrGener.auxA(ind - 1).Clone
                        risc.distrGener.auxA.Add(aux)

                    Case 6 'Elimina

                        If MessageBox.Show("Eliminare " & risc.distrGener.auxA(ind - 1).descr & "?",
                                           "Elimina",
                                           MessageBoxButtons.YesNo,
                                           MessageBoxIcon.Question) = DialogResult.Yes Then

                            risc.distrGener.auxA.RemoveAt(ind - 1)

                        End If

                End Select

                ' Runs after every action, including a declined deletion.
                AggDistrAria()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the duct grid from circA, numbering the header cells 1 to n so that header value
    ''' minus 1 is the tubazioni index, then refreshes the results. Does nothing while circA is
    ''' Nothing.
    ''' </summary>
    Private Sub AggTubiAria()

        If circA Is Nothing = False Then
            Dim t As ClsTubo
            Dim i As Integer

            Dim g As DataGridView = grdTubiAria
            g.Rows.Clear()

            Dim imax As Integer = circA.tubazioni.Count
            For i = 1 To imax

                t = circA.tubazioni(i - 1)


                g.Rows.Add()

                g.Rows(i - 1).HeaderCell.Value = i.ToString
                g.Rows(i - 1).Cells(0).Value = t.descr
                g.Rows(i - 1).Cells(1).Value = t.Psi
                g.Rows(i - 1).Cells(2).Value = t.L
                g.Rows(i - 1).Cells(3).Value = t.Leq
                g.Rows(i - 1).Cells(4).Value = t.Qve

            Next

            g = Nothing

            AggDistrAria()

        End If

    End Sub

    ''' <summary>
    ''' Lists distrA's circuits by description. An empty description is replaced in the circuit
    ''' object by "Circuito ad aria" plus its 1-based position, e.g. the third circuit becomes
    ''' "Circuito ad aria 3".
    ''' </summary>
    Private Sub CaricaCboDistrComAria()


        With cboCircAria
            Dim i As Integer

            .Items.Clear()

            For Each circ As ClsCircuito In distrA.circAria
                i += 1

                If circ.descr = "" Then
                    circ.descr = "Circuito ad aria " & i
                End If

                .Items.Add(circ.descr)
            Next

            If .Items.Count = 1 Then
                .SelectedIndex = 0
            Else
                grdTubiAria.Rows.Clear()
            End If

        End With

    End Sub

    ''' <summary>
    ''' Returns the 1-based auxA position of the n-th entry with Baria = 1. With Baria values 0, 1,
    ''' 0, 1 and n = 2, j reaches 3 and 4 is returned. If fewer than n entries match, n itself is
    ''' returned.
    ''' </summary>
    Private Function IndAuxAria(n As Integer) As Integer

        Dim k As Integer

        For j As Integer = 0 To risc.distrGener.auxA.Count - 1
            If risc.distrGener.auxA(j).Baria = 1 Then
                k += 1
                If k = n Then Return j + 1
            End If
        Next

        Return n

    End Function

    ''' <summary>
    ''' Lists only auxiliaries with Baria = 1, numbering rows in that order to match IndAuxAria, and
    ''' shows a zero Phi or Eta as "-".
    ''' </summary>
    Private Sub AggAuxDistrAria()

        Dim i As Integer
        Dim r As DataGridViewRowCollection

        r = grdAuxAria.Rows
        r.Clear()

        For Each aux As ClsAuxDistr In risc.distrGener.auxA
            If aux.Baria = 1 Then

                i += 1
                r.Add()

                r(i - 1).HeaderCell.Value = i.ToString
                r(i - 1).Cells(0).Value = aux.descr
                If aux.Phi = 0 Then
                    r(i - 1).Cells(1).Value = "-"
                Else
                    r(i - 1).Cells(1).Value = aux.Phi
                End If
                If aux.Eta = 0 Then
                    r(i - 1).Cells(2).Value = "-"
                Else
                    r(i - 1).Cells(2).Value = aux.Eta
                End If
                r(i - 1).Cells(3).Value = aux.Waux

            End If
        Next

        r = Nothing


    End Sub

#End Region

    ''' <summary>
    ''' Runs whenever the form regains focus, so edits made in other forms are picked up. Zone loads
    ''' and then CalcQimpHacs run before CaricaDistrAria, whose final AggDistrAria reads the
    ''' results.
    ''' </summary>
    Private Sub FrmImpRiscDistrA_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        risc = modLeto.Prog.edif.impRisc(indImp - 1)

        For i As Integer = 0 To modLeto.Prog.edif.zoneH.Count - 1
            modLeto.Prog.edif.CalcQzona(i)
        Next

        modLeto.Prog.edif.CalcQimpHacs()

        CaricaDistrAria()

        ' For primary and generation this rebuilds the grid again; for user and common stages with
        ' several circuits circA is still Nothing here, so nothing happens.
        AggTubiAria()

    End Sub


    Private Sub grdAuxAria_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) _
    Handles grdAuxAria.CellContentClick

    End Sub
End Class
