' Shows the building's zones and the systems in edif.impRaffr in two grids, and lets the user add,
' duplicate, delete or edit systems and assign zones to them. Changes go through the shared edif
' object. aggiorna then recomputes zone and system loads and rebuilds both grids and the main
' form's tree. IDimp carries the selected row from the grid click to the buttons as a 1-based
' system number, with 0 meaning none. Editing and zone assignment hide this form and show
' FrmAssocZone non-modally, while duplication shows it as a modal dialog.
Imports torvemex.base

Public Class frmImpRaffr

    ''' <summary>
    ''' 1-based number of the selected system, equal to the grid row index plus 1. It is reset to 0
    ''' after a deletion, and is used as index IDimp - 1 into edif.impRaffr.
    ''' </summary>
    Private IDimp As Integer

    Private Sub frmRaffr_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so the grids are rebuilt whenever the form regains focus.
        aggiorna()
    End Sub

    Private Sub aggiorna()
        Dim i As Integer
        ' Zone loads are computed by 0-based index, while CalcQimpC takes the 1-based system
        ' number, so the second loop runs from 1 to Count. Zones come first, then each system,
        ' then the total.
        For i = 0 To edif.zoneH.Count - 1
            edif.CalcQzona(i)
        Next
        For i = 1 To edif.impRaffr.Count
            edif.CalcQimpC(i)
        Next
        edif.CalcQimpTot(3)

        'Zone
        With grdZoneRaffr
            .Rows.Clear()

            If edif.zoneH.Count > 0 Then

                Dim z As ClsZona
                ' Adds all rows in one call on the just-cleared grid, so row i always matches
                ' edif.zoneH(i).
                .Rows.Add(edif.zoneH.Count)
                For i = 0 To edif.zoneH.Count - 1
                    z = edif.zoneH(i)
                    ' The reference ventilation value is recomputed before the zone load that is
                    ' displayed.
                    z.vent.CalcQveRif()
                    edif.CalcQzona(i)

                    .Rows(i).HeaderCell.Value = (i + 1).ToString
                    .Rows(i).Cells(0).Value = z.descr

                    .Rows(i).Cells(1).Value = z.QCndImpTot.ToString("0.0")

                    ' An IDimpRaffr of 0 means no system is assigned and shows as a dash.
                    ' Otherwise the 1-based number is shown, matching the row header in the system
                    ' grid.
                    If z.IDimpRaffr = 0 Then
                        .Rows(i).Cells(2).Value = "-"
                    Else
                        .Rows(i).Cells(2).Value = z.IDimpRaffr.ToString
                    End If
                Next
            End If
        End With

        'Impianti
        With grdImpRaffr
            .Rows.Clear()
            If edif.impRaffr.Count > 0 Then
                .Rows.Add(edif.impRaffr.Count)
                For i = 0 To edif.impRaffr.Count - 1
                    Dim imp As ClsImpianto = edif.impRaffr(i)

                    .Rows(i).HeaderCell.Value = (i + 1).ToString

                    .Rows(i).Cells(0).Value = imp.descr
                    .Rows(i).Cells(1).Value = imp.QoutTot.ToString("0.0")
                    .Rows(i).Cells(2).Value = imp.generazione.QinTot.ToString("0.0")
                    ' Eta is formatted to three decimals, the other values to one.
                    .Rows(i).Cells(3).Value = imp.Eta.ToString("0.000")
                    .Rows(i).Cells(4).Value = imp.QpNrenTot.ToString("0.0")
                    .Rows(i).Cells(5).Value = imp.QpRenTot.ToString("0.0")
                Next
            End If
        End With

        FrmMainLeto.InitNodiRaffr()

    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        Call ZenvozoForm.ColForm(Me, My.Resources.leto, applCol)
        Me.Size = FrmMainLeto.Size
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.MdiParent = FrmMainLeto
    End Sub


    Private Sub btnAgg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgg.Click
        edif.AggNuovoImp(3)
        aggiorna()

    End Sub

    Private Sub grdImpRaffr_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdImpRaffr.CellClick
        ' Clicking the column header gives RowIndex -1, so IDimp becomes 0 and the four buttons
        ' are disabled. Clicking row index 2 gives IDimp 3.
        IDimp = e.RowIndex + 1
        If IDimp > 0 And IDimp <= edif.impRaffr.Count Then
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

    Private Sub btnMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMod.Click
        ' Only the zero case is checked here, since the button is enabled only after a click on a
        ' valid row.
        If IDimp = 0 Then
            MessageBox.Show("Selezionare l'impianto da modificare")
            Exit Sub
        End If

        With FrmAssocZone
            .tipoAss = 3
            .IDimp = IDimp
            .WindowState = FormWindowState.Maximized
            Me.Hide()
            .Show()
        End With

    End Sub

    Private Sub btnDupl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDupl.Click
        If IDimp < 1 Or IDimp > edif.impRaffr.Count Then
            MsgBox("Selezionare l'impianto da duplicare")
            Exit Sub
        End If

        ' The clone is appended at the end, so its number becomes the new Count. NomeImp derives
        ' its description from the original's.
        Dim aux As ClsImpianto = edif.impRaffr(IDimp - 1).Clone
        aux.descr = NomeImp(aux.descr)
        edif.impRaffr.Add(aux)

        IDimp = edif.impRaffr.Count

        FrmMainLeto.InitNodiRaffr()

        With FrmAssocZone
            .tipoAss = 3
            .IDimp = IDimp
            .txtDescr.Text = aux.descr
            ' Detached from the MDI parent so ShowDialog can be used. An empty description on
            ' return discards the duplicate; otherwise its load is computed and the grids are
            ' rebuilt.
            .MdiParent = Nothing
            .ShowDialog()
            If .txtDescr.Text = "" Then
                edif.impRaffr.Remove(aux)
            Else
                edif.CalcQimpC(IDimp)
                aggiorna()
            End If
        End With

    End Sub

    Private Sub btnElim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElim.Click
        If IDimp < 1 Or IDimp > edif.impRaffr.Count Then
            MsgBox("Selezionare l'impianto da eliminare")
            Exit Sub
        End If

        If MessageBox.Show("Eliminare l'impianto " & edif.impRaffr(IDimp - 1).descr & "?", "Elimina", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            ' RemoveAt shifts the later systems down by one, and AggZoneRaffr receives the removed
            ' number. IDimp is reset so it no longer points at a shifted row.
            edif.impRaffr.RemoveAt(IDimp - 1)
            edif.AggZoneRaffr(IDimp)
            IDimp = 0
            aggiorna()

        End If

    End Sub

    Private Sub btnZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZone.Click

        If IDimp < 1 Or IDimp > edif.impRaffr.Count Then
            MsgBox("Selezionare l'impianto a cui associare le zone")
            Exit Sub
        End If

        With FrmAssocZone
            ' The same value 3 is passed to AggNuovoImp and CalcQimpTot elsewhere in this form.
            .tipoAss = 3
            .IDimp = IDimp
            Me.Hide()
            .Show()
        End With

    End Sub

    Private Sub frmRaffr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub


    Private Sub grdImpRaffr_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdImpRaffr.CellContentClick

    End Sub
End Class
