' Shows the building's systems for one service, picked by bServizio (hot water, cooling or
' heating), and the thermal zones they serve. It lets the user link zones to a system, copy or
' delete a system and, for heating, split a zone's load among several systems by percentage. Each
' activation recalculates the building and runs Carica, which picks the system list and headings
' and then calls Aggiorna to rebuild both grids from Prog.edif. Row headers hold 1-based numbers
' (zone index in zoneH, system position in the list) that the handlers read back to find the model
' object. Edits in the share columns go through GrdZone_CellValueChanged into the zone's
' maxImpRisc, and AggiornaRiga then redraws that row.
Imports torvemex.base.ZenvozoForm
Imports torvemex.base
Imports System.Drawing
Imports System.Drawing.Color

Public Class FrmImpianto

    ''' <summary>
    ''' Service selector: 1 is hot water, 3 is cooling and any other value is heating; the
    ''' multi-system share columns and their edits only run for 0 or 2. It must be set before the
    ''' form is activated.
    ''' </summary>
    Public bServizio As Byte

    ''' <summary>
    ''' System list for the current service, set by Carica from Prog.edif; the grid rows, DuplImp
    ''' and ElimImp index it with the 1-based row header minus one.
    ''' </summary>
    Private impianti As List(Of ClsImpianto)

    ''' <summary>
    ''' Recalculating before Carica makes the totals shown in both grids reflect any change made
    ''' elsewhere since the form was last active.
    ''' </summary>
    Private Sub FrmImpianto_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Prog.edif.Calcola()
        Carica()
    End Sub

    ''' <summary>
    ''' Only column headings and the system list differ per service; grid contents are filled
    ''' afterwards by Aggiorna.
    ''' </summary>
    Private Sub Carica()
        Select Case bServizio
            Case 1
                impianti = Prog.edif.impAcs
                Text = "Impianto per la produzione di acs"
                GrpImp.Text = "Impianti per la produzione di acqua calda"
                With GrdImpianti
                    .Columns(1).HeaderCell.Value = "Qh,w [kWh]"
                    .Columns(2).HeaderCell.Value = "Qgn,in,w [kWh]"
                    .Columns(3).HeaderCell.Value = "η_w [-]"
                    .Columns(4).HeaderCell.Value = "Qp,nren,w [kWh]"
                    .Columns(5).HeaderCell.Value = "Qp,ren,w [kWh]"
                End With
                With GrdZone
                    .Columns(1).HeaderCell.Value = "Qh,w [kWh]"
                    .Columns(2).HeaderCell.Value = "Impianto ACS"
                End With
            Case 3
                impianti = Prog.edif.impRaffr
                Text = "Impianto di raffrescamento"
                GrpImp.Text = "Impianti per la climatizzazione estiva"
                With GrdImpianti
                    .Columns(1).HeaderCell.Value = "QC,nd [kWh]"
                    .Columns(2).HeaderCell.Value = "Qgn,in,c [kWh]"
                    .Columns(3).HeaderCell.Value = "η_c [-]"
                    .Columns(4).HeaderCell.Value = "Qp,nren,c [kWh]"
                    .Columns(5).HeaderCell.Value = "Qp,ren,c [kWh]"
                End With
                With GrdZone
                    .Columns(1).HeaderCell.Value = "QC,nd [kWh]"
                    .Columns(2).HeaderCell.Value = "Impianto raffrescamento"
                End With
            Case Else
                impianti = Prog.edif.impRisc
                Text = "Impianto di riscaldamento"
                GrpImp.Text = "Impianti per la climatizzazione invernale"
                With GrdImpianti
                    .Columns(1).HeaderCell.Value = "Q'h [kWh]"
                    .Columns(2).HeaderCell.Value = "Qgn,in,h [kWh]"
                    .Columns(3).HeaderCell.Value = "η_h [-]"
                    .Columns(4).HeaderCell.Value = "Qp,nren,h [kWh]"
                    .Columns(5).HeaderCell.Value = "Qp,ren,h [kWh]"
                End With
                With GrdZone
                    .Columns(1).HeaderCell.Value = "Q'h [kWh]"
                    .Columns(2).HeaderCell.Value = "Impianto riscaldamento"
                End With
        End Select

        Aggiorna()
    End Sub

    Sub New()

        ' Chiamata richiesta da Progettazione
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent().
        modCom.Inizializza(Me)

        ChkRiscMult.BackColor = ZenvozoGraf.colLeto

    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached elsewhere; it rebuilds the heating nodes
    ''' of the main form.
    ''' </summary>
    Private Sub ChkBassente_CheckedChanged(sender As System.Object,
                                           e As System.EventArgs)

        FrmMainLeto.InitNodiRisc()

    End Sub
    Private Sub BtnAgg_Click(sender As System.Object,
                             e As System.EventArgs) Handles BtnAgg.Click

        ' The model adds the new system to the list for this service; Aggiorna then shows it as a
        ' new row.
        Prog.edif.AggNuovoImp(bServizio)

        Aggiorna()

    End Sub

    ''' <summary>
    ''' Rebuilds both grids from the model and then refreshes the main form's tree nodes for the
    ''' current service.
    ''' </summary>
    Private Sub Aggiorna()

        Dim i As Integer

        ChkRiscMult.Visible = False

        ' Columns 0 to 3 are the fixed ones (description, load, assigned systems, selection
        ' checkbox); every share column added by an earlier run is removed before being recreated.
        If GrdZone.Columns.Count > 4 Then
            For i = GrdZone.Columns.Count - 1 To 4 Step -1
                GrdZone.Columns.RemoveAt(i)
            Next
        End If

        ' Impianti multisorgente
        If (bServizio = 0 Or bServizio = 2) And Prog.edif.impRisc.Count > 1 Then

            ChkRiscMult.Visible = True

            ' One column per heating system, so column 4 + i matches maxImpRisc(i), the index
            ' GrdZone_CellValueChanged writes to.
            For i = 0 To Prog.edif.impRisc.Count - 1
                GrdZone.Columns.Add("colImp" & i + 1,
                                    "Copertura da impianto " & i + 1 & " [%]")
                GrdZone.Columns(4 + i).Width = 100
                GrdZone.Columns(4 + i).DefaultCellStyle.Alignment =
                    DataGridViewContentAlignment.MiddleCenter
                GrdZone.Columns(4 + i).DefaultCellStyle.BackColor = Color.LightYellow
            Next

        End If

        With GrdZone
            .Rows.Clear()

            For i = 0 To Prog.edif.zoneH.Count - 1

                Dim zona As ClsZona = Prog.edif.zoneH(i)

                ' Zones flagged as lacking hot water or heating are left out for those services;
                ' for cooling every zone is listed.
                If (bServizio = 1 And zona.BacsAssente = 0) _
                    OrElse ((bServizio = 0 Or bServizio = 2) And zona.BriscAssente = 0) _
                    OrElse bServizio = 3 Then

                    .Rows.Add()

                    ' Ventilation and zone loads are computed before the totals below are read
                    ' from the zone.
                    zona.vent.CalcQveRif()

                    Prog.edif.CalcQzona(i)

                    ' The header keeps the zone's 1-based position in zoneH, not the row position:
                    ' if zone 2 is skipped, the second row shows "3", and AggiornaRiga, AssociaImp
                    ' and GrdZone_CellValueChanged read it back to reach the right zone.
                    .Rows(.Rows.Count - 1).HeaderCell.Value = (i + 1).ToString

                    .Rows(.Rows.Count - 1).Cells(0).Value = zona.Descr
                    ' "-" stays when the zone has no system, which is an ID of 0.
                    .Rows(.Rows.Count - 1).Cells(2).Value = "-"

                    Select Case bServizio
                        Case 1
                            .Rows(.Rows.Count - 1).Cells(1).Value = zona.QhwTot
                            If zona.IDimpAcs > 0 Then
                                .Rows(.Rows.Count - 1).Cells(2).Value =
                                zona.IDimpAcs.ToString
                            End If
                        Case 3
                            .Rows(.Rows.Count - 1).Cells(1).Value = zona.QCndImpTot
                            If zona.IDimpRaffr > 0 Then
                                .Rows(.Rows.Count - 1).Cells(2).Value =
                                    zona.IDimpRaffr.ToString
                            End If
                        Case Else
                            .Rows(.Rows.Count - 1).Cells(1).Value = zona.QHnd1tot
                            ' For heating the assigned-systems cell and share cells come from
                            ' maxImpRisc rather than from a single ID.
                            AggiornaRiga(.Rows.Count - 1)
                    End Select


                End If

            Next
            .ClearSelection()
        End With

        With GrdImpianti
            .Rows.Clear()
            If impianti.Count > 0 Then

                .Rows.Add(impianti.Count)

                For i = 0 To impianti.Count - 1

                    Dim imp As ClsImpianto = impianti(i)

                    ' System headers are 1-based positions in impianti, which
                    ' GrdImpianti_CellClick reads back as the system ID.
                    .Rows(i).HeaderCell.Value = (i + 1).ToString

                    .Rows(i).Cells(0).Value = imp.descr
                    .Rows(i).Cells(1).Value = imp.QoutTot.ToString("0.0")
                    .Rows(i).Cells(2).Value = imp.generazione.QinTot.ToString("0.0")
                    .Rows(i).Cells(3).Value = imp.Eta.ToString("0.000")
                    .Rows(i).Cells(4).Value = imp.QpNrenTot.ToString("0.0")
                    .Rows(i).Cells(5).Value = imp.QpRenTot.ToString("0.0")

                Next

            End If

            .ClearSelection()
        End With

        Select Case bServizio
            Case 1
                FrmMainLeto.InitNodiAcs()
            Case 3
                FrmMainLeto.InitNodiRaffr()
            Case Else
                FrmMainLeto.InitNodiRisc()
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds one heating row from its zone's maxImpRisc: a comma list of systems with a nonzero
    ''' share, red unless the zone's coverage is 1, and one percentage cell per system.
    ''' </summary>
    Private Sub AggiornaRiga(ByVal Index As Integer)

        Dim s As String = ""
        Dim n As Integer = 0
        Dim z As ClsZona

        z = Prog.edif.zoneH(CInt(GrdZone.Rows(Index).HeaderCell.Value) - 1)

        ' Example: shares {0.6, 0, 0.4} give n = 2 and s = "1, 3, ", trimmed below to "1, 3".
        For i = 1 To z.maxImpRisc.Count
            If z.maxImpRisc(i - 1) > 0 Then
                n += 1
                s = s & i.ToString & ", "
            End If
        Next

        ' A zone served by a single system gets all of its load from it: {0, 0.4, 0} becomes {0,
        ' 1, 0}.
        If n = 1 Then
            For i = 1 To z.maxImpRisc.Count
                If z.maxImpRisc(i - 1) > 0 Then
                    z.maxImpRisc(i - 1) = 1
                    Exit For
                End If
            Next
        End If

        If s.Length > 0 Then
            s = s.Substring(0, (s.Length - 2))
            If z.CopertRisc = 1 Then
                GrdZone.Rows(Index).Cells(2).Style.ForeColor = Color.Black
            Else
                GrdZone.Rows(Index).Cells(2).Style.ForeColor = Color.Red
            End If
            GrdZone.Rows(Index).Cells(2).Value = s
        End If

        If Prog.edif.impRisc.Count > 1 Then

            For i = 0 To Prog.edif.impRisc.Count - 1

                If z.maxImpRisc(i) = 0 Then
                    s = ""
                Else
                    ' A share of 0.25 shows as "25"; a zero share shows as an empty cell.
                    s = (z.maxImpRisc(i) * 100).ToString
                End If
                ' Writing a cell raises GrdZone_CellValueChanged, which parses the text back into
                ' maxImpRisc and calls AggiornaRiga again: a cell is written only when its text
                ' changes, or the two would call each other without end.
                If Not s.Equals(GrdZone.Rows(Index).Cells(4 + i).Value) Then
                    GrdZone.Rows(Index).Cells(4 + i).Value = s
                End If

            Next

            ' With BmultRisc set the share columns stay visible and the user cannot hide them;
            ' otherwise the handler call syncs column visibility with the box's current state.
            If Prog.edif.BmultRisc Then
                ChkRiscMult.Checked = True
                ChkRiscMult.Enabled = False
            Else
                ChkRiscMult.Enabled = True
                ChkRiscMult_CheckedChanged(Nothing, Nothing)
            End If

        End If

    End Sub

    ''' <summary>
    ''' For each ticked zone, toggles its link to the given system: hot water and cooling switch the
    ''' zone's single ID between IDimp and 0, heating switches that system's share between 0 and 1.
    ''' Unticked zones keep their links.
    ''' </summary>
    Private Sub AssociaImp(ByVal IDimp As Integer)

        Dim i As Integer
        Dim j As Integer

        For i = 0 To GrdZone.RowCount - 1

            j = CInt(GrdZone.Rows(i).HeaderCell.Value) - 1

            ' Column 3 is the per-zone selection checkbox, filled by the user or by ChkSel.
            Dim chk As DataGridViewCheckBoxCell = GrdZone.Rows(i).Cells(3)

            Select Case bServizio
                Case 1
                    With Prog.edif.zoneH(j)
                        If chk.Value Then
                            If .IDimpAcs = IDimp Then
                                .IDimpAcs = 0
                            Else
                                .IDimpAcs = IDimp
                            End If
                        End If
                    End With
                Case 3
                    With Prog.edif.zoneH(j)
                        If chk.Value Then
                            If .IDimpRaffr = IDimp Then
                                .IDimpRaffr = 0
                            Else
                                .IDimpRaffr = IDimp
                            End If
                        End If
                    End With
                Case Else
                    With Prog.edif.zoneH(j)

                        If chk.Value Then
                            If .maxImpRisc(IDimp - 1) = 1 Then
                                .maxImpRisc(IDimp - 1) = 0
                            Else
                                .maxImpRisc(IDimp - 1) = 1
                            End If
                        End If

                    End With
            End Select
        Next

    End Sub

    Private Sub GrdImpianti_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdImpianti.CellClick

        ' Only clicks on data rows in the button columns, from index 6 on, are acted upon.
        If e.RowIndex < 0 Or e.ColumnIndex < 6 Then Exit Sub

        Dim IDimp As Integer = GrdImpianti.Rows(e.RowIndex).HeaderCell.Value

        Select Case GrdImpianti.Columns(e.ColumnIndex).Name

            Case "ColMod"
                AssociaImp(IDimp)
                ' Links change which loads each system carries, so the building is recalculated
                ' before the grids are redrawn.
                Prog.edif.Calcola()

            Case "ColDupl"
                DuplImp(IDimp)

            Case "ColElim"
                ElimImp(IDimp)

        End Select

        ' Runs after every action so the grids show any added, removed or relinked system.
        Aggiorna()

    End Sub

    ''' <summary>
    ''' Copies system IDimp (1-based), appends the copy and opens FrmAssocZone to name it and choose
    ''' its zones; a blank name on return undoes the addition.
    ''' </summary>
    Private Sub DuplImp(ByVal IDimp As Integer)

        If IDimp < 0 Then
            MsgBox("Selezionare l'impianto da duplicare")
            Exit Sub
        End If


        Dim impNew As ClsImpianto = impianti(IDimp - 1).Clone

        impNew.descr = NomeImp(impNew.descr)

        ' For heating, each zone gets a zero share for the new system so maxImpRisc keeps one entry
        ' per system.
        If bServizio <> 1 And bServizio <> 3 Then
            For Each z As ClsZona In Prog.edif.zoneH
                z.maxImpRisc.Add(0)
            Next
        End If

        'Scelta delle zone da servire
        impianti.Add(impNew)

        ' The copy is last in the list, so its 1-based ID equals the new count.
        IDimp = impianti.Count
        With FrmAssocZone
            Select Case bServizio
                Case 1
                    .tipoAss = 0
                Case 3
                    .tipoAss = 3
                Case Else
                    .tipoAss = 6
            End Select
            .IDimp = IDimp
            .txtDescr.Text = impNew.descr
            .MdiParent = Nothing
            .ShowDialog()
            ' A cleared description means the dialog was abandoned; the copy and the share entry
            ' appended for each zone are both removed, which relies on both being last.
            If .txtDescr.Text = "" Then
                impianti.Remove(impNew)
                If bServizio <> 1 And bServizio <> 3 Then
                    For Each z As ClsZona In Prog.edif.zoneH
                        z.maxImpRisc.RemoveAt(z.maxImpRisc.Count - 1)
                    Next
                End If
            End If
        End With

    End Sub

    Private Sub ElimImp(ByVal IDimp As Integer)

        If IDimp < 0 Then
            MsgBox("Selezionare l'impianto da eliminare")
            Exit Sub
        End If

        ' The name is read at IDimp - 1 because IDimp is the 1-based row header.
        If MessageBox.Show(String.Format("Eliminare l'impianto '{0}'?", impianti(IDimp - 1).descr),
                           "Elimina",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) =
            DialogResult.Yes Then

            ' Removal from the list and any fix-up of the zones is done by the model for the
            ' current service.
            Prog.edif.ElimImp(bServizio, IDimp)

        End If

    End Sub

    Private Sub grdImpianti_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrdImpianti.Resize

        ' Keeps the description columns of the two grids the same width so the grids line up.
        GrdZone.Columns(0).Width = GrdImpianti.Columns(0).Width

    End Sub

    Private Sub ChkSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged

        For i As Integer = 0 To GrdZone.Rows.Count - 1
            ' Writing column 3 of every row makes ChkSel a select-all for the zones listed.
            GrdZone.Rows(i).Cells(3).Value = ChkSel.Checked
        Next

    End Sub
    Private Sub GrdZone_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
    Handles GrdZone.CellFormatting

        ' Runs on every cell format, so both header checkboxes follow the header of column 0 when
        ' the grid scrolls or resizes.
        DisegnaChkSelInGrd(ChkSel, GrdZone, 0)
        Dim R As Rectangle = GrdZone.GetCellDisplayRectangle(0, -1, True)
        ' Centres ChkRiscMult in the header cell: a header 30 high and a box 17 high give (30 - 17
        ' + 5) / 2 = 9.
        Dim offset As Integer = (R.Height - ChkRiscMult.Height + 5) / 2
        ChkRiscMult.Location = New Point(ChkRiscMult.Location.X, GrdZone.Location.Y + R.Location.Y + offset)

    End Sub
    Private Sub grdZone_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles GrdZone.CurrentCellDirtyStateChanged

        ' Committing at once makes a checkbox tick or a typed value raise CellValueChanged
        ' immediately instead of when the cell loses focus.
        If Me.GrdZone.IsCurrentCellDirty Then
            Me.GrdZone.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

    End Sub

    Private Sub GrdZone_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdZone.CellValueChanged

        ' Only the share columns, from index 4 on, feed back into the model; the selection
        ' checkbox in column 3 is ignored here.
        If e.RowIndex < 0 Or e.ColumnIndex < 4 Then Exit Sub

        If bServizio = 0 Or bServizio = 2 Then

            Dim Index As Integer = GrdZone.Rows(e.RowIndex).HeaderCell.Value
            Dim cel As DataGridViewTextBoxCell = GrdZone.Rows(e.RowIndex).Cells(e.ColumnIndex)

            ValCella(cel.Value, 0, -1, 0)

            ' Text is passed through ZenvozoUtil.VirgPunto and ZenvozoUtil.Val, then divided by
            ' 100: "50" gives a share of 0.5 for the system at column index minus 4.
            Prog.edif.zoneH(Index - 1).maxImpRisc(e.ColumnIndex - 4) =
                ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(cel.Value.ToString)) / 100

            AggiornaRiga(e.RowIndex)
        End If

    End Sub

    Private Sub ChkRiscMult_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRiscMult.CheckedChanged

        Dim i As Integer

        ' Share columns start at index 4, so this shows or hides all of them together.
        For i = 4 To GrdZone.Columns.Count - 1
            GrdZone.Columns(i).Visible = ChkRiscMult.Checked
        Next

    End Sub
End Class
