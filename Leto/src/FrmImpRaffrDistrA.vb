' Edits the distribution data of one plant from Prog.edif.impRaffr. The data includes the circuits
' in distrA.circAria, the pipes of the selected circuit and the auxiliaries in
' raffr.distrGener.auxA, and the form shows the monthly results. Each activation recalculates the
' zones and the plant, then loads the panels that match distrA.TipoDistr. Selecting a circuit sets
' IDcircA and circA, which the pipe grid and the buttons then use. Every edit to the model ends in
' AggTubiA or AggDistrA, which rebuild the grids from the current objects.
Imports System.Data.SQLite
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting
Imports ClosedXML.Excel
Imports System.Drawing
Imports torvemex.base

Public Class FrmImpRaffrDistrA
    ''' <summary>
    ''' 1-based position of the plant in Prog.edif.impRaffr. Zones are matched against this value
    ''' through IDimpRaffr.
    ''' </summary>
    Public indImp As Integer
    ''' <summary>
    ''' Replaced in Carica by the plant from Prog.edif.impRaffr, so this initial instance is only
    ''' used before the first activation.
    ''' </summary>
    Dim raffr As New ClsImpianto(3)
    Dim bAria As Byte
    Public distrA As ClsDistribuzione
    Dim circA As ClsCircuito
    ''' <summary>
    ''' 1-based position of the selected circuit, or 0 when none is selected. With TipoDistr 1 it
    ''' holds the zone's position in zoneH instead, and that value also indexes circAria.
    ''' </summary>
    Private IDcircA As Integer

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()


        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me)
        MesiGrd(GrdThetaAdistr)
        MesiGrd(GrdQdA, 1)

    End Sub


#Region "Aria"

    ''' <summary>
    ''' Recomputes the plant outputs and refreshes the theta grid, the auxiliaries grid, the monthly
    ''' heat grid and the efficiency labels.
    ''' </summary>
    Private Sub AggDistrA()
        If distrA Is Nothing Then Exit Sub
        raffr.CalcQgnOut()
        Dim Qmese, Qtot As Double
        ' The per-month circuit temperatures are shown only when a circuit is selected and
        ' BcalcSempl is 0; otherwise the grid keeps its previous values.
        If Not circA Is Nothing AndAlso distrA.BcalcSempl = 0 Then
            With GrdThetaAdistr
                If .Rows.Count > 0 Then
                    For i As Integer = 1 To 12
                        .Rows(i - 1).Cells(0).Value = circA.ThetaAvg(i).ToString("0.00")
                    Next
                End If
                .ClearSelection()
            End With
        End If
        AggAuxDistrA()
        ' Rows 0 to 11 hold months 1 to 12 and row 12 holds the totals, so a non-empty grid needs
        ' at least 13 rows.
        With GrdQdA
            If .Rows.Count > 0 Then
                For i As Integer = 1 To 12
                    .Rows(i - 1).Cells(0).Value = raffr.distrUtenza.Qout(i).ToString("0.0")
                    .Rows(i - 1).Cells(1).Value = raffr.distrUtenza.Qla(i).ToString("0.0")
                    .Rows(i - 1).Cells(2).Value = raffr.distrComune.Qla(i).ToString("0.0")
                    .Rows(i - 1).Cells(3).Value = raffr.distrPrim.Qla(i).ToString("0.0")
                    .Rows(i - 1).Cells(4).Value = raffr.distrGener.Qla(i).ToString("0.0")
                    ' Column 5 sums the four distributions' Qla for the month, and Qtot
                    ' accumulates those sums for the totals row.
                    Qmese = raffr.distrUtenza.Qla(i) + raffr.distrComune.Qla(i) + raffr.distrPrim.Qla(i) + raffr.distrGener.Qla(i)
                    .Rows(i - 1).Cells(5).Value = Qmese.ToString("0.0")
                    .Rows(i - 1).Cells(6).Value = (raffr.distrUtenza.QauxA(i) + raffr.distrComune.QauxA(i) + raffr.distrPrim.QauxA(i) + raffr.distrGener.QauxA(i)).ToString("0.0")
                    Qtot += Qmese
                Next
                .Rows(12).Cells(0).Value = raffr.distrUtenza.QoutTot.ToString("0.0")
                .Rows(12).Cells(1).Value = raffr.distrUtenza.QlaTot.ToString("0.0")
                .Rows(12).Cells(2).Value = raffr.distrComune.QlaTot.ToString("0.0")
                .Rows(12).Cells(3).Value = raffr.distrPrim.QlaTot.ToString("0.0")
                .Rows(12).Cells(4).Value = raffr.distrGener.QlaTot.ToString("0.0")
                .Rows(12).Cells(5).Value = Qtot.ToString("0.0")
                .Rows(12).Cells(6).Value = (raffr.distrUtenza.QauxAtot + raffr.distrComune.QauxAtot + raffr.distrPrim.QauxAtot + raffr.distrGener.QauxAtot).ToString("0.0")
            End If
            .ClearSelection()
        End With

        LblEtaDA.Text = distrA.EtaA.ToString("0.000")

        ' The overall efficiency is the product of the four EtaA values. For example, 0.98 × 0.97
        ' × 0.95 × 0.99 = 0.894039, which is shown as "0.894".
        LblEtaDtotA.Text = (raffr.distrUtenza.EtaA * raffr.distrComune.EtaA * raffr.distrPrim.EtaA * raffr.distrGener.EtaA).ToString("0.000")
    End Sub

    ''' <summary>
    ''' With an empty circAria, circA keeps its previous value and only the pipe grid is refreshed.
    ''' </summary>
    Private Sub CaricaCircA()
        If distrA.circAria.Count > 0 Then
            circA = distrA.circAria(IDcircA - 1)
            GrpTubiA.Visible = True
        End If
        AggTubiA()
    End Sub

    ''' <summary>
    ''' The header cell stores each pipe's 1-based position, and GrdTubiA_CellClick reads it back to
    ''' find the pipe in tubazioni.
    ''' </summary>
    Private Sub AggTubiA()
        If circA Is Nothing Then Exit Sub
        Dim tubo As ClsTubo
        With GrdTubiA
            .Rows.Clear()
            For i As Integer = 1 To circA.tubazioni.Count
                tubo = circA.tubazioni(i - 1)
                .Rows.Add()
                .Rows(i - 1).HeaderCell.Value = i.ToString
                .Rows(i - 1).Cells(0).Value = tubo.descr
                .Rows(i - 1).Cells(1).Value = tubo.Psi.ToString("0.000")
                .Rows(i - 1).Cells(2).Value = tubo.L
                .Rows(i - 1).Cells(3).Value = tubo.Leq
                .Rows(i - 1).Cells(4).Value = tubo.Qve
            Next
            .ClearSelection()
        End With

        AggDistrA()
    End Sub

    ''' <summary>
    ''' Hides both panels, then shows only the ones that the distribution type needs.
    ''' </summary>
    Private Sub CaricaDistrA()
        With distrA
            PnlCircA.Visible = False
            PnlDistrComA.Visible = False
            Select Case .TipoDistr
                Case 1
                    PnlCircA.Visible = True
                    With CboCircA
                        .Items.Clear()
                        Dim i As Integer = 0
                        ' i counts every zone, not only the matching ones, so each item's indice
                        ' is the zone's 1-based position in zoneH.
                        For Each zona As ClsZona In Prog.edif.zoneH
                            i += 1
                            If zona.IDimpRaffr = indImp Then
                                Dim ClsCbo As New ClsCboItem(zona.Descr, i)
                                .Items.Add(ClsCbo)
                            End If
                        Next
                        ' Selecting the single item raises CboCircA_SelectedIndexChanged, which
                        ' loads that circuit. With several items, the previous IDcircA is restored
                        ' if it is still listed; otherwise the selection is cleared.
                        If .Items.Count = 1 Then
                            .SelectedIndex = 0
                        Else
                            If IDcircA > 0 Then
                                For Each itm In CboCircA.Items
                                    Dim tmp As ClsCboItem = itm
                                    If tmp.indice = IDcircA Then
                                        CboCircA.SelectedItem = tmp
                                        Exit For
                                    End If
                                Next
                            End If
                            If CboCircA.SelectedIndex < 0 Then
                                IDcircA = 0
                                GrdTubiA.Rows.Clear()
                            End If
                        End If
                    End With
                Case 2
                    PnlDistrComA.Visible = True
                    PnlCircA.Visible = True
                    CaricaCboDistrComA()
                ' These types use only the first circuit, so no combo selection is needed.
                Case 3, 4
                    IDcircA = 1
                    CaricaCircA()
            End Select
        End With
        AggDistrA()
    End Sub

    ''' <summary>
    ''' Lists the circuits by description, so combo positions match circAria positions.
    ''' </summary>
    Private Sub CaricaCboDistrComA()
        With CboCircA
            .Items.Clear()
            Dim i As Integer
            For Each circ As ClsCircuito In distrA.circAria
                i += 1
                ' Writes a default name into the model itself, so the name is kept after the combo
                ' is closed.
                If circ.descr = "" Then circ.descr = "Circuito ad aria " & i
                .Items.Add(circ.descr)
            Next
            If .Items.Count = 1 Then
                .SelectedIndex = 0
            Else
                GrdTubiA.Rows.Clear()
            End If
            ' Restores the previous selection by position. After a deletion this selects the
            ' circuit that moved into the freed slot, or resets IDcircA to 0 when that slot no
            ' longer exists.
            If IDcircA > 0 Then
                If .Items.Count >= IDcircA Then
                    .SelectedIndex = IDcircA - 1
                Else
                    IDcircA = 0
                End If
            End If
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds the auxiliaries grid. A Phi or Eta of zero is shown as "-" rather than as a number.
    ''' </summary>
    Private Sub AggAuxDistrA()
        With GrdAuxA.Rows
            .Clear()

            Dim i As Integer
            For Each auxd As ClsAuxDistr In raffr.distrGener.auxA
                i += 1
                .Add()
                .Item(i - 1).HeaderCell.Value = i.ToString
                .Item(i - 1).Cells(0).Value = auxd.descr
                If auxd.Phi = 0 Then
                    .Item(i - 1).Cells(1).Value = "-"
                Else
                    .Item(i - 1).Cells(1).Value = auxd.Phi.ToString("0.0")
                End If
                If auxd.Eta = 0 Then
                    .Item(i - 1).Cells(2).Value = "-"
                Else
                    .Item(i - 1).Cells(2).Value = auxd.Eta.ToString("0.000")
                End If
                .Item(i - 1).Cells(3).Value = auxd.Waux.ToString("0.0")
            Next
        End With

        GrdAuxA.ClearSelection()
    End Sub


    Private Sub FrmImpRaffrDistrA_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Carica()
    End Sub
    ''' <summary>
    ''' Zone loads are recalculated before the plant, because CalcQimpC follows them.
    ''' </summary>
    Private Sub Carica()
        For i As Integer = 0 To Prog.edif.zoneH.Count - 1
            Prog.edif.CalcQzona(i)
        Next
        raffr = Prog.edif.impRaffr(indImp - 1)
        Prog.edif.CalcQimpC(indImp)
        If raffr.QoutTot = 0 Then
            MessageBox.Show("Impianto con fabbisogno nullo.")
        End If
        CaricaDistrA()
        AggTubiA()

    End Sub

    Private Sub BtnAggTuboA_Click(sender As Object, e As EventArgs) Handles BtnAggTuboA.Click
        With FrmUtubiAria
            .bServizio = ClsGeneratore.enumServ.raffr
            .tubo = New ClsTubo(1, 3)
            .ShowDialog()
            ' The dialog works on its own tubo object, and a Psi above zero is taken as
            ' confirmation; a clone of the tube is then added to the current circuit.
            If .tubo.Psi > 0 Then
                Dim tubo As ClsTubo = .tubo.Clone
                circA.tubazioni.Add(tubo)
                AggTubiA()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub BtnAggCircA_Click(sender As Object, e As EventArgs) Handles BtnAggCircA.Click
        Dim circ As ClsCircuito = New ClsCircuito(1)
        With New FrmAssocZone
            .tipoAss = 5
            .IDimp = indImp
            ' The new circuit will take the next position in circAria.
            .IDcirc = distrA.circAria.Count + 1
            .MdiParent = Nothing
            .ShowDialog()
            ' An empty description counts as a cancel. Setting SelectedIndex raises the change
            ' handler, which makes the new circuit current.
            If Not .txtDescr.Text = "" Then
                circ.descr = .txtDescr.Text.Trim
                distrA.circAria.Add(circ)
                CaricaCboDistrComA()
                CboCircA.SelectedIndex = distrA.circAria.Count - 1
            End If
            .Close()
            .Dispose()
        End With
        AggDistrA()
    End Sub

    Private Sub BtnModCircA_Click(sender As Object, e As EventArgs) Handles BtnModCircA.Click
        If circA Is Nothing Then
            MessageBox.Show("Selezionare il circuito da modificare")
            CboCircA.Focus()
            Exit Sub
        End If
        With New FrmAssocZone
            .tipoAss = 5
            .IDimp = indImp
            .IDcirc = IDcircA
            .txtDescr.Text = circA.descr
            .MdiParent = Nothing
            .ShowDialog()

            If Not .txtDescr.Text = "" Then
                circA.descr = .txtDescr.Text.Trim
                ' Assumes the combo item at IDcircA - 1 is this circuit, which holds for the
                ' circuit list built by CaricaCboDistrComA.
                CboCircA.Items(IDcircA - 1) = circA.descr
            End If
            .Close()
            .Dispose()
        End With
        AggDistrA()
    End Sub

    Private Sub BtnElimCircA_Click(sender As Object, e As EventArgs) Handles BtnElimCircA.Click
        If IDcircA = 0 Then
            MessageBox.Show("Selezionare il circuito da eliminare")
            CboCircA.Focus()
        Else
            If MessageBox.Show("Eliminare il circuito '" & circA.descr & "'?", "Elimina circuito", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Positions after the removed one shift down by one. The removed position is
                ' passed to AggZoneCirc before the combo is rebuilt from the shortened list.
                distrA.circAria.RemoveAt(IDcircA - 1)
                circA = Nothing
                GrpTubiA.Visible = False
                Prog.edif.AggZoneCirc(IDcircA, 1, indImp, 3)
                CaricaCboDistrComA()
                AggDistrA()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A non-empty descr after the dialog counts as confirmation; a clone of the dialog's object is
    ''' added to the generator-side auxiliaries.
    ''' </summary>
    Private Sub BtnAggAuxA_Click(sender As Object, e As EventArgs) Handles BtnAggAuxA.Click
        With FrmAuxDistr
            .aux = New ClsAuxDistr(1)
            .ShowDialog()
            If Not .aux.descr = "" Then
                Dim aux As ClsAuxDistr = .aux.Clone
                raffr.distrGener.auxA.Add(aux)
                AggDistrA()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Clearing the combo sets the index to -1, and that case is ignored here. For TipoDistr 1 the
    ''' item's zone position becomes IDcircA; otherwise the 1-based combo position does.
    ''' </summary>
    Private Sub CboCircA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCircA.SelectedIndexChanged
        If CboCircA.SelectedIndex < 0 Then Exit Sub
        GrpTubiA.Visible = True
        If distrA.TipoDistr = 1 Then
            IDcircA = CType(CboCircA.SelectedItem, ClsCboItem).indice
        Else
            IDcircA = CboCircA.SelectedIndex + 1
        End If
        If distrA.TipoDistr = 1 Then
            CaricaCircA()
        Else
            circA = distrA.circAria(IDcircA - 1)
        End If
        AggTubiA()
    End Sub

    Private Sub GrdTubiA_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdTubiA.CellContentClick

    End Sub

    Private Sub GrdTubiA_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdTubiA.CellClick
        ' Columns 0 to 4 show data, while 5 edits, 6 duplicates and 7 deletes the pipe in that
        ' row.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 5 Then Exit Sub
        Dim id As Integer = CInt(GrdTubiA.Rows(e.RowIndex).HeaderCell.Value)
        Select Case e.ColumnIndex
            Case 5
                With FrmUtubiAria
                    .bServizio = ClsGeneratore.enumServ.raffr
                    ' The dialog edits a clone, so cancelling leaves the stored pipe unchanged; a
                    ' Psi above zero writes a clone back.
                    .tubo = circA.tubazioni(id - 1).Clone
                    .ShowDialog()
                    If .tubo.Psi > 0 Then
                        circA.tubazioni(id - 1) = .tubo.Clone
                    End If
                    .Close()
                    .Dispose()
                End With
            Case 6
                Dim tubo As ClsTubo = circA.tubazioni(id - 1).Clone
                ' The copy is appended at the end of the list, not placed next to the original.
                circA.tubazioni.Add(tubo)
            Case 7
                If MsgBox("Eliminare la tubazione " & id & " ?", MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.No Then
                    Exit Sub
                End If
                circA.tubazioni.RemoveAt(id - 1)
        End Select
        AggTubiA()
    End Sub

    Private Sub GrdAuxA_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdAuxA.CellContentClick

    End Sub

    Private Sub GrdAuxA_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdAuxA.CellClick
        ' Columns 4, 5 and 6 edit, duplicate and delete the auxiliary; lower columns only show
        ' data.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 4 Then Exit Sub
        Dim id As Integer = CInt(GrdAuxA.Rows(e.RowIndex).HeaderCell.Value)
        Select Case e.ColumnIndex
            Case 4
                With FrmAuxDistr
                    .aux = raffr.distrGener.auxA(id - 1).Clone
                    .ShowDialog()
                    ' An empty descr counts as a cancel, and the edited clone replaces the entry
                    ' only when descr is non-empty.
                    If Not .aux.descr = "" Then
                        raffr.distrGener.auxA(id - 1) = .aux.Clone
                        AggDistrA()
                    End If
                    .Close()
                    .Dispose()
                End With
            Case 5
                Dim aux As ClsAuxDistr = raffr.distrGener.auxA(id - 1).Clone
                raffr.distrGener.auxA.Add(aux)
            Case 6
                If MessageBox.Show("Eliminare " & raffr.distrGener.auxA(id - 1).descr & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    raffr.distrGener.auxA.RemoveAt(id - 1)
                End If
        End Select
        AggDistrA()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

End Class
