''' <summary>
''' Lists the photovoltaic systems of the building in Prog.edif and, for each heating, cooling, hot
''' water and other plant, the PV system it is linked to through IDimpFV. Every activation, addition
''' and deletion goes through Aggiorna: it runs Prog.edif.Calcola, refills all five grids, then asks
''' FrmMainLeto to rebuild its PV nodes. A PV system's ID is its 1-based position in Fotovolt,
''' written into the row header and read back on click. An IDimpFV of 0 means the plant has no link.
''' Deleting a system renumbers the links of every plant so they still point at the same systems.
''' </summary>
Public Class FrmImpFV
    Private Sub FrmImpFV_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs each time the form gains focus, including when it is shown again after FrmFotovolt,
        ' so edits made while it was hidden appear.
        Aggiorna()
    End Sub

    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me)

    End Sub

    Private Sub BtnAgg_Click(sender As Object, e As EventArgs) Handles btnAgg.Click
        Dim f As New ClsFotovolt()

        ' The number is the count plus one: with two systems the new one is named "Impianto
        ' fotovoltaico 3". After a deletion, an existing name can come up again.
        f.descr = "Impianto fotovoltaico " & (Prog.edif.Fotovolt.Count + 1)
        Prog.edif.Fotovolt.Add(f)

        ' Calls the full Aggiorna rather than AggiornaFV, so the new system is included in Calcola
        ' and in the main form's tree.
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Refills only the PV grid from values computed by the last Calcola. The duplicate action uses
    ''' it directly.
    ''' </summary>
    Private Sub AggiornaFV()
        With GrdImpFV
            .Rows.Clear()
            If Prog.edif.Fotovolt.Count > 0 Then
                ' Adds all rows at once so row i matches list index i. Its header i+1 is the ID
                ' that GrdImpFV_CellClick reads back.
                .Rows.Add(Prog.edif.Fotovolt.Count)
                For i = 0 To Prog.edif.Fotovolt.Count - 1
                    With Prog.edif.Fotovolt(i)
                        GrdImpFV.Rows(i).HeaderCell.Value = (i + 1).ToString
                        GrdImpFV.Rows(i).Cells(0).Value = .descr
                        GrdImpFV.Rows(i).Cells(1).Value = .Area.ToString("0.0")
                        GrdImpFV.Rows(i).Cells(2).Value = .Wpv.ToString("0.0")
                        ' Energy is shown with three decimals, while area and power use one.
                        GrdImpFV.Rows(i).Cells(3).Value = .EelPvTot.ToString("0.000")
                    End With
                Next
            End If
            ' Leaves no row highlighted after the refill.
            .ClearSelection()

        End With
    End Sub

    Private Sub Aggiorna()
        ' Recalculates first so QelTot, QinTot and EelPvTot are current before they are displayed.
        Prog.edif.Calcola()
        AggiornaFV()

        With GrdRisc
            .Rows.Clear()
            If Prog.edif.impRisc.Any Then
                .Rows.Add(Prog.edif.impRisc.Count)
                For i = 0 To Prog.edif.impRisc.Count - 1
                    With Prog.edif.impRisc(i)
                        GrdRisc.Rows(i).HeaderCell.Value = (i + 1).ToString
                        GrdRisc.Rows(i).Cells(0).Value = .descr
                        GrdRisc.Rows(i).Cells(1).Value = .QelTot.ToString("0.0")
                        ' 0 means no PV system is linked and shows as "-". Any other value is the
                        ' 1-based position of the linked system in Fotovolt.
                        If .IDimpFV = 0 Then
                            GrdRisc.Rows(i).Cells(2).Value = "-"
                        Else
                            GrdRisc.Rows(i).Cells(2).Value = .IDimpFV
                        End If
                    End With
                Next
            End If
            .ClearSelection()

        End With

        With GrdRaffr
            .Rows.Clear()
            If Prog.edif.impRaffr.Any Then
                .Rows.Add(Prog.edif.impRaffr.Count)
                For i = 0 To Prog.edif.impRaffr.Count - 1
                    With Prog.edif.impRaffr(i)
                        GrdRaffr.Rows(i).HeaderCell.Value = (i + 1).ToString
                        GrdRaffr.Rows(i).Cells(0).Value = .descr
                        GrdRaffr.Rows(i).Cells(1).Value = .QelTot.ToString("0.0")
                        If .IDimpFV = 0 Then
                            GrdRaffr.Rows(i).Cells(2).Value = "-"
                        Else
                            GrdRaffr.Rows(i).Cells(2).Value = .IDimpFV
                        End If
                    End With
                Next
            End If
            .ClearSelection()

        End With

        With GrdAcs
            .Rows.Clear()
            If Prog.edif.impAcs.Any Then
                .Rows.Add(Prog.edif.impAcs.Count)
                For i = 0 To Prog.edif.impAcs.Count - 1
                    With Prog.edif.impAcs(i)
                        GrdAcs.Rows(i).HeaderCell.Value = (i + 1).ToString
                        GrdAcs.Rows(i).Cells(0).Value = .descr
                        GrdAcs.Rows(i).Cells(1).Value = .QelTot.ToString("0.0")
                        If .IDimpFV = 0 Then
                            GrdAcs.Rows(i).Cells(2).Value = "-"
                        Else
                            GrdAcs.Rows(i).Cells(2).Value = .IDimpFV
                        End If
                    End With
                Next
            End If
            .ClearSelection()

        End With

        With GrdAltri
            .Rows.Clear()
            ' A single plant gets a row only when its QinTot is above zero, so row positions vary.
            ' For example, with no ventilation load, lighting lands in row 0.
            If Prog.edif.impVent.QinTot > 0.0# Then
                ' The grid was just cleared, so ventilation, when present, is always row 0.
                .Rows.Add()
                .Rows(0).Cells(0).Value = "Ventilazione"
                .Rows(0).Cells(1).Value = Prog.edif.impVent.QinTot.ToString("0.0")
                If Prog.edif.impVent.IDimpFV = 0 Then
                    .Rows(0).Cells(2).Value = "-"
                Else
                    .Rows(0).Cells(2).Value = Prog.edif.impVent.IDimpFV
                End If
            End If
            If Prog.edif.impIll.QinTot > 0.0# Then
                .Rows.Add()
                ' Rows.Count - 1 addresses the row just appended, whichever plants came before it.
                .Rows(.Rows.Count - 1).Cells(0).Value = "Illuminazione"
                .Rows(.Rows.Count - 1).Cells(1).Value = Prog.edif.impIll.QinTot.ToString("0.0")
                If Prog.edif.impIll.IDimpFV = 0 Then
                    .Rows(.Rows.Count - 1).Cells(2).Value = "-"
                Else
                    .Rows(.Rows.Count - 1).Cells(2).Value = Prog.edif.impIll.IDimpFV
                End If
            End If
            If Prog.edif.impTrasp.QinTot > 0.0# Then
                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = "Trasporto"
                .Rows(.Rows.Count - 1).Cells(1).Value = Prog.edif.impTrasp.QinTot.ToString("0.0")
                If Prog.edif.impTrasp.IDimpFV = 0 Then
                    .Rows(.Rows.Count - 1).Cells(2).Value = "-"
                Else
                    .Rows(.Rows.Count - 1).Cells(2).Value = Prog.edif.impTrasp.IDimpFV
                End If
            End If
            .ClearSelection()

        End With
        ' Keeps the main form's PV nodes in step with the list shown here.
        FrmMainLeto.InitNodiFv()
    End Sub

    Private Sub GrdImpFV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdImpFV.CellClick
        ' Columns 4 and above are action columns. RowIndex -1 is a click on the column header row
        ' and is ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 4 Then
            ' The header text is the 1-based ID, so ID - 1 indexes Fotovolt.
            Dim ID As Integer = CInt(GrdImpFV.Rows(e.RowIndex).HeaderCell.Value)

            Select Case e.ColumnIndex
                Case 4 ' Modifica

                    With FrmFotovolt
                        .IDfv = ID
                        .WindowState = FormWindowState.Maximized
                        ' This form hides itself. It is refreshed through Activated when it is
                        ' shown again.
                        Me.Hide()
                        .Show()
                    End With

                Case 5 ' Duplica
                    ' The copy is appended at the end, so its ID is the new count, and it keeps
                    ' the original's description.
                    Dim f As ClsFotovolt = Prog.edif.Fotovolt(ID - 1).Clone

                    Prog.edif.Fotovolt.Add(f)
                    ' Refreshes only the PV grid and the tree, without calling Calcola.
                    AggiornaFV()
                    FrmMainLeto.InitNodiFv()

                Case 6 ' Elimina
                    If MessageBox.Show(String.Format("Eliminare l'impianto '{0}'?", Prog.edif.Fotovolt(ID - 1).descr), "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Removal shifts every later system down one position. Links equal to
                        ' the removed ID are reset to 0 below, and higher links are shifted down.
                        Prog.edif.Fotovolt.RemoveAt(ID - 1)
                        ' Example with four systems, deleting ID 2: links to 2 become 0, 3 becomes
                        ' 2, 4 becomes 3, and 1 is unchanged.
                        For Each imp In Prog.edif.impRisc
                            If imp.IDimpFV = ID Then
                                imp.IDimpFV = 0
                            ElseIf imp.IDimpFV > ID Then
                                imp.IDimpFV -= 1
                            End If
                        Next
                        For Each imp In Prog.edif.impRaffr
                            If imp.IDimpFV = ID Then
                                imp.IDimpFV = 0
                            ElseIf imp.IDimpFV > ID Then
                                imp.IDimpFV -= 1
                            End If
                        Next
                        For Each imp In Prog.edif.impAcs
                            If imp.IDimpFV = ID Then
                                imp.IDimpFV = 0
                            ElseIf imp.IDimpFV > ID Then
                                imp.IDimpFV -= 1
                            End If
                        Next
                        ' The single ventilation, lighting and transport plants follow the same
                        ' renumbering rule as the lists.
                        If Prog.edif.impVent.IDimpFV = ID Then
                            Prog.edif.impVent.IDimpFV = 0
                        ElseIf Prog.edif.impVent.IDimpFV > ID Then
                            Prog.edif.impVent.IDimpFV -= 1
                        End If
                        If Prog.edif.impIll.IDimpFV = ID Then
                            Prog.edif.impIll.IDimpFV = 0
                        ElseIf Prog.edif.impIll.IDimpFV > ID Then
                            Prog.edif.impIll.IDimpFV -= 1
                        End If
                        If Prog.edif.impTrasp.IDimpFV = ID Then
                            Prog.edif.impTrasp.IDimpFV = 0
                        ElseIf Prog.edif.impTrasp.IDimpFV > ID Then
                            Prog.edif.impTrasp.IDimpFV -= 1
                        End If
                        ' Full refresh, since links and totals may have changed.
                        Aggiorna()
                    End If

            End Select
        End If
    End Sub

    Private Sub Grd_Resize(sender As Object, e As EventArgs) Handles GrdRisc.Resize, GrdRaffr.Resize, GrdImpFV.Resize, GrdAcs.Resize, GrdAltri.Resize
        With DirectCast(sender, DataGridView)
            ' Column 0 gets whatever width the grid has left after the row headers, a further 20,
            ' and all other columns.
            Dim tot As Integer = .Width - .RowHeadersWidth - 20

            ' GetColumnCount with None counts every column. Index 0 is skipped because it is the
            ' column being sized.
            For ind = 1 To .Columns.GetColumnCount(DataGridViewElementStates.None) - 1
                tot -= .Columns(ind).Width
            Next

            ' Example: width 600, header 40, and columns 1 to 3 at 120 each give 600 - 40 - 20 -
            ' 360 = 180. If those columns were 200 each, the result would be -60, raised to 60.
            If tot < 60 Then tot = 60

            .Columns(0).Width = tot

        End With
    End Sub
End Class
