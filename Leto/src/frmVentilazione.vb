' Shows two grids kept in step with the project's building data: ventilated zones (TipoVent > 0)
' and the fan list. A zone's IDimpVent is a 1-based index into the fan list, with 0 meaning no
' fan, and each grid row's header holds the 1-based index of its zone or fan. Both grids are
' rebuilt whenever the form is activated. Clicks on the fan grid's action columns assign ticked
' zones to a fan, open the fan editor, copy a fan or delete one, and the project tree's fan nodes
' are kept matched to the list by position.
Imports torvemex.base
Public Class frmVentilazione
    Private Sub frmVentilazione_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        CaricaZone()
        CaricaVent()
    End Sub
    ''' <summary>
    ''' Only ventilated zones get a row, so row index and zone index can differ and the header
    ''' carries the zone number; with zones 0 and 2 ventilated, rows 0 and 1 get headers "1" and
    ''' "3".
    ''' </summary>
    Private Sub CaricaZone()
        With GrdZone
            .Rows.Clear()
            If Prog.edif.zoneH.Any Then
                For i As Integer = 0 To Prog.edif.zoneH.Count - 1
                    If Prog.edif.zoneH(i).vent.TipoVent > 0 Then
                        .Rows.Add()
                        ScriviZona(.Rows.Count - 1, i)
                    End If
                Next
            End If
            .ClearSelection()
        End With
        ChkSel.Checked = False
    End Sub
    ''' <summary>
    ''' Flows are shown multiplied by 3600, and an effective-flow cell shows "0.0" instead of the
    ''' stored value when its base flow is zero.
    ''' </summary>
    Private Sub ScriviZona(indRiga As Integer, indZo As Integer)
        Dim z As ClsZona = Prog.edif.zoneH(indZo)

        With GrdZone.Rows(indRiga)
            .HeaderCell.Value = (indZo + 1).ToString
            .Cells(0).Value = z.Descr
            .Cells(1).Value = 3600 * z.vent.QveSup
            .Cells(2).Value = 3600 * z.vent.QveExt
            .Cells(3).Value = 3600 * z.vent.Qvex
            .Cells(4).Value = z.vent.FCve
            If z.vent.QveSup = 0 Then
                .Cells(5).Value = "0.0"
            Else
                .Cells(5).Value = z.vent.QveSupEff
            End If
            If z.vent.QveExt = 0 Then
                .Cells(6).Value = "0.0"
            Else
                .Cells(6).Value = z.vent.QveExtEff
            End If
            If z.IDimpVent = 0 Then
                .Cells(7).Value = "-"
            Else
                ' IDimpVent is 1-based, so fan 3 is read from list position 2.
                .Cells(7).Value = Prog.edif.ventilatori(z.IDimpVent - 1).descr
            End If
        End With
    End Sub

    ''' <summary>
    ''' All rows are added in one call and then filled by index, so grid row i always shows fan i.
    ''' </summary>
    Private Sub CaricaVent()
        With GrdVentilatori
            .Rows.Clear()
            If Prog.edif.ventilatori.Count > 0 Then
                .Rows.Add(Prog.edif.ventilatori.Count)
                For i As Integer = 0 To Prog.edif.ventilatori.Count - 1
                    ScriviVent(i, i)
                Next
            End If
            .ClearSelection()
        End With
    End Sub
    Private Sub ScriviVent(IndRiga As Integer, IndVent As Integer)
        Dim v As ClsVentilatore = Prog.edif.ventilatori(IndVent)
        ' QveN is recalculated before it is displayed, so the cell reflects the current zone
        ' assignments.
        Prog.edif.CalcQveN(IndVent)
        With GrdVentilatori
            .Rows(IndRiga).HeaderCell.Value = (IndVent + 1).ToString
            .Rows(IndRiga).Cells(0).Value = v.descr
            .Rows(IndRiga).Cells(1).Value = v.QveN.ToString("0.0")
            .Rows(IndRiga).Cells(2).Value = v.QelTot.ToString("0.0")
            .Rows(IndRiga).Cells(3).Value = v.QpNrenTot.ToString("0.0")
            .Rows(IndRiga).Cells(4).Value = v.QpRenTot.ToString("0.0")
            Dim ris As String = ""
            ' Builds the comma-separated numbers of ventilated zones served by this fan, for
            ' example "2, 5", or "-" if none.
            For Each s As ClsZona In Prog.edif.zoneH
                If s.vent.TipoVent > 0 AndAlso s.IDimpVent = (IndVent + 1) Then
                    If ris <> "" Then
                        ris &= ", "
                    End If
                    ris &= (Prog.edif.zoneH.IndexOf(s) + 1).ToString
                End If
            Next
            If ris = "" Then
                ris = "-"
            End If
            .Rows(IndRiga).Cells(5).Value = ris
        End With
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me)
    End Sub

    Private Sub btnAgg_Click(sender As Object, e As EventArgs) Handles btnAgg.Click
        ' The default name uses the new count, so adding to two fans gives "Ventilatore 3"; the
        ' tree is then rebuilt to include it.
        Dim v As New ClsVentilatore With {.descr = "Ventilatore " & (Prog.edif.ventilatori.Count + 1)}
        Prog.edif.ventilatori.Add(v)
        GrdVentilatori.Rows.Add()
        ScriviVent(Prog.edif.ventilatori.Count - 1, Prog.edif.ventilatori.Count - 1)
        FrmMainLeto.InitNodiVent()
    End Sub

    Private Sub GrdVentilatori_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdVentilatori.CellClick
        ' The header value is the 1-based fan number; column 5 has no action and only clears the
        ' selection.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 5 Then
            Dim IDvent As Integer = CInt(GrdVentilatori.Rows(e.RowIndex).HeaderCell.Value)
            Select Case e.ColumnIndex
                Case 6
                    ' Rows whose checkbox column 8 is ticked get this fan; the row header supplies
                    ' the zone number.
                    For i As Integer = 0 To GrdZone.Rows.Count - 1
                        If CBool(GrdZone.Rows(i).Cells(8).Value) Then
                            Prog.edif.zoneH(CInt(GrdZone.Rows(i).HeaderCell.Value) - 1).IDimpVent = IDvent
                        End If
                    Next
                    CaricaZone()
                    CaricaVent()
                Case 7
                    ' Show does not wait for the editor, so the row is rewritten straight away;
                    ' this form's Activated handler reloads both grids when it is shown again.
                    With FrmVentilatore
                        .indVent = IDvent
                        .WindowState = FormWindowState.Maximized
                        Me.Hide()
                        .Show()
                        ScriviVent(e.RowIndex, IDvent - 1)
                    End With
                Case 8
                    ' The copy goes to the end of the list, and its tree node is appended directly
                    ' so tree order keeps matching list order.
                    Dim newT As ClsVentilatore = Prog.edif.ventilatori(IDvent - 1).Clone
                    Prog.edif.ventilatori.Add(newT)
                    GrdVentilatori.Rows.Add()
                    ScriviVent(Prog.edif.ventilatori.Count - 1, Prog.edif.ventilatori.Count - 1)
                    Dim ndVent As New Windows.Forms.TreeNode With {.Name = "ndVentilatore", .Text = Prog.edif.ventilatori(Prog.edif.ventilatori.Count - 1).descr}
                    FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndVentilazione").Nodes.Add(ndVent)
                Case 9
                    If MessageBox.Show("Eliminare il ventilatore " & Prog.edif.ventilatori(IDvent - 1).descr & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Prog.edif.ventilatori.RemoveAt(IDvent - 1)
                        ' Zones of the deleted fan are left with none; those of later fans follow
                        ' their fan one place down.
                        For Each z As ClsZona In Prog.edif.zoneH
                            If z.IDimpVent = IDvent Then
                                z.IDimpVent = 0
                            ElseIf z.IDimpVent > IDvent Then
                                z.IDimpVent -= 1
                            End If
                        Next
                        GrdVentilatori.Rows.RemoveAt(e.RowIndex)
                        ' The tree node is removed by the same position as the grid row, which
                        ' relies on both following the fan list order.
                        FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndVentilazione").Nodes.RemoveAt(e.RowIndex)
                        ' Both grids are reloaded: the zones' fan names and the fans' numbers change.
                        CaricaZone()
                        CaricaVent()
                    End If
            End Select
            GrdVentilatori.ClearSelection()
        End If
    End Sub

    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged
        ' Sets the checkbox column of every zone row to the state of the select-all box.
        For Each r As DataGridViewRow In GrdZone.Rows
            r.Cells(8).Value = ChkSel.Checked
        Next
    End Sub

    Private Sub GrdZone_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles GrdZone.CellFormatting
        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdZone, 0)
    End Sub
End Class
