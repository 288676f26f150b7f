' A WinForms user control for editing the layer list of a wall, `parete.materiali`. Materials are
' browsed in grdMat, which is filled from the OleDb database `conn` or the SQLite user database
' `connUte` according to category, data source, company and filter. They reach the wall by
' dragging onto grdStrati or through the copy buffer `materiali` (paste, swap). In grdStrati, row
' r shows layer r-1; the first and last rows are not layers. Structural changes go through
' AggiornaDati, which recalculates, rebuilds the grid and restores the selection held in
' `indiciSel`. The selection is highlighted on picGraf, and picOverlay lets layers be reordered by
' dragging on the drawing.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Class UcParete
    ''' <summary>
    ''' Wall being edited. It must be assigned before the control loads, because UcParete_Load stops
    ''' early when it is Nothing.
    ''' </summary>
    Public parete As ClsPareteBase
    ''' <summary>
    ''' Category code: the first three characters of the chosen cboCat item, which UcParete_Load
    ''' builds as "cat - descr".
    ''' </summary>
    Dim cat As String
    ''' <summary>
    ''' Data source, taken from the Tag of the checked radio button. "ute" and "azienda" make
    ''' GetMateriale read the SQLite user database; any other value is used as the `norma` filter on
    ''' the OleDb table. It is cleared when its radio button becomes disabled.
    ''' </summary>
    Dim provDato As String
    Dim azienda As String = ""
    ''' <summary>
    ''' Copy buffer. CopyMateriale and CopyStrato fill it; Paste, Swap and the drop handler insert
    ''' it through AggiungiStrato. During a drop it briefly holds the dropped material.
    ''' </summary>
    Public materiali As List(Of ClsMateriale)

    ''' <summary>
    ''' Raised with the copied material to show, or Nothing when a layer copy holds no INA or PCM
    ''' layer.
    ''' </summary>
    Public Event Visualizza(mat As ClsMateriale)
    ''' <summary>
    ''' Raised after layers are added, replaced, duplicated or removed through the grid or menu
    ''' commands.
    ''' </summary>
    Public Event AggiornaNodo()
    ''' <summary>
    ''' Raised for each INA material before insertion. The host may change the material and set
    ''' cancel to stop the remaining insertion.
    ''' </summary>
    Public Event SetINA(ByRef mat As ClsMateriale, ByRef cancel As Boolean)
    ''' <summary>
    ''' Raised after parete.Calcola so the host can refresh its results.
    ''' </summary>
    Public Event AggiornaRisultati()

    ''' <summary>
    ''' True only between a left MouseDown on a layer in picOverlay and the following MouseUp.
    ''' </summary>
    Dim isDragging As Boolean = False
    Dim indSel As Integer = -1 'indice materiale/strato iniziale selezionato
    Dim indEnd As Integer = -1 'indice materiale/strato in cui indSel verrà inserito al mouse up
    ''' <summary>
    ''' Zero-based layer indices (grid row minus one), distinct and ascending, rebuilt by
    ''' GrdStrati_SelectionChanged on every selection change.
    ''' </summary>
    Dim indiciSel As New List(Of Integer)

    ''' <summary>
    ''' Snapshot of the drawing taken at drag start. Each MouseMove copies it so the marker and
    ''' silhouette are drawn over a clean background instead of piling up.
    ''' </summary>
    Dim bmpSfondoDrag As Bitmap
    ''' <summary>
    ''' The grid that last got focus; Copy uses it to decide between copying layers and copying a
    ''' material.
    ''' </summary>
    Dim lastGrid As DataGridView = Nothing

    Public Sub New()
        InitializeComponent()
        ' Parenting the overlay to picGraf at 0,0 places it exactly over the drawing, so its mouse
        ' events share picGraf's coordinates.
        picOverlay.Parent = picGraf
        picOverlay.Location = New Point(0, 0)
        picOverlay.BringToFront()
        ' Gives the overlay its own transparent-by-default bitmap, sized to the overlay, to draw
        ' drag feedback on.
        picOverlay.Image = New Bitmap(picOverlay.Width, picOverlay.Height)
    End Sub

    Private Sub UcParete_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Nothing is loaded in the designer, or when the program object, the wall or an open
        ' database connection is missing; the buffer then stays uninitialised.
        If LicenseManager.UsageMode = LicenseUsageMode.Designtime Then Return
        If Prog Is Nothing Then Return
        If parete Is Nothing Then Return
        If conn Is Nothing OrElse conn.State <> ConnectionState.Open Then Return

        ColControlli(Controls, Prog.ApplCol)

        With cboCat
            .Items.Clear()
            Using cmd = New OleDbCommand("SELECT * FROM catMat ORDER BY cat", conn)
                Using dataReader = cmd.ExecuteReader()
                    While dataReader.Read
                        ' Items are "code - description". CboCat_SelectedIndexChanged takes the
                        ' first three characters as the code, e.g. "INA - …" gives "INA".
                        .Items.Add(dataReader("cat").ToString & " - " & dataReader("descr").ToString)
                    End While
                End Using
            End Using
        End With

        EnableDoubleBuffered(grdMat)
        materiali = New List(Of ClsMateriale)
    End Sub

    ''' <summary>
    ''' Rebuilds everything after a change. It recalculates, notifies the host, reloads grdStrati,
    ''' reselects the previous layer rows that still exist, rebuilds `indiciSel` and redraws. If any
    ''' layer has zero thickness, that cell is opened for editing instead.
    ''' </summary>
    Public Sub AggiornaDati()
        parete.Calcola()
        RaiseEvent AggiornaRisultati()

        'Carica strati
        RemoveHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
        parete.CaricaStrati(grdStrati)

        Dim listaIndiciSel = indiciSel.ToList()
        grdStrati.ClearSelection()

        For Each idxMateriale In listaIndiciSel
            Dim idxRiga = idxMateriale + 1
            ' Skips the first and last rows and any index beyond the reloaded layers, e.g. after
            ' deletions.
            If idxRiga > 0 AndAlso idxRiga < grdStrati.Rows.Count - 1 Then
                grdStrati.Rows(idxRiga).Selected = True
            End If
        Next
        AddHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
        ' Called directly so `indiciSel`, `indSel` and the drawing match the restored rows.
        GrdStrati_SelectionChanged(Nothing, Nothing)

        ' The first layer with zero thickness (e.g. index 3) gets its thickness cell, row 4 column
        ' 2, put in edit mode. This overrides the restored selection so the user enters the
        ' missing value.
        Dim idx% = parete.materiali.FindIndex(Function(x) x.Spess = 0)
        If idx >= 0 Then
            grdStrati.ClearSelection()
            grdStrati.CurrentCell = grdStrati.Rows(idx + 1).Cells(2)
            grdStrati.Rows(idx + 1).Cells(2).Selected = True
            grdStrati.BeginEdit(True)
        End If
    End Sub

    ''' <summary>
    ''' Reconfigures the source options for the chosen category. Only radio buttons whose Tag
    ''' matches a `norma` present for the category stay enabled. User and company sources are
    ''' enabled from the SQLite data; a choice that became disabled is dropped; then the grid
    ''' reloads unless a company must first be chosen.
    ''' </summary>
    Private Sub CboCat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCat.SelectedIndexChanged
        If cboCat.SelectedIndex < 0 Then Return
        ' Every control in grpDati needs a Tag, since it is compared with `norma` below.
        For Each ctrl As Control In grpDati.Controls
            ctrl.Enabled = False
        Next
        cboAziende.Enabled = True
        cat = cboCat.SelectedItem.ToString.Substring(0, 3)
        Dim cmd As New OleDbCommand("SELECT DISTINCT norma FROM materiali WHERE cat=?", conn)
        cmd.Parameters.AddWithValue("@cat", cat)
        Dim dataReader = cmd.ExecuteReader()
        While dataReader.Read
            For Each ctrl As Control In grpDati.Controls
                If ctrl.Tag.ToString = dataReader("norma").ToString() Then
                    ctrl.Enabled = True
                    Exit For
                End If
            Next
        End While
        dataReader.Close()

        cboAziende.Visible = False
        cboAziende.Items.Clear()
        Dim cmdUte As New SQLiteCommand(connUte)
        Try
            ' A blank or "UTE" company enables the user-data option; any other company enables the
            ' company option and is listed in cboAziende.
            cmdUte.CommandText = "SELECT DISTINCT azienda FROM materiali WHERE cat=@cat AND nr<1 ORDER BY azienda"
            cmdUte.Parameters.AddWithValue("@cat", cat)
            Dim datareaderUte = cmdUte.ExecuteReader
            While datareaderUte.Read
                If datareaderUte("azienda").ToString() = "" Or datareaderUte("azienda").ToString() = "UTE" Then
                    rbtDatoUte.Enabled = True
                Else
                    rbtDatoAz.Enabled = True
                    cboAziende.Items.Add(datareaderUte("azienda"))
                End If
            End While
            datareaderUte.Close()
        Catch
            ' If the user database query fails, the user-data option is still enabled.
            rbtDatoUte.Enabled = True
        End Try

        ' Checking this radio runs RbtDato_CheckedChanged, which sets `provDato` from its Tag and
        ' loads the grid.
        If cat = "INA" Then rbtDato6946.Checked = True

        'Resetta le selezioni
        For Each rbt In grpDati.Controls.OfType(Of RadioButton).Where(Function(x) Not x.Enabled And x.Checked)
            rbt.Checked = False
            provDato = ""
        Next

        If provDato = "azienda" Then
            cboAziende.Visible = True
            ' A single company is selected automatically, which loads the grid through
            ' CboAziende_SelectedIndexChanged.
            If cboAziende.Items.Count = 1 Then
                cboAziende.SelectedIndex = 0
                Return
            End If
        Else
            CaricaMateriali(grdMat, cat, azienda, provDato, txtFiltro.Text, 0)
        End If
    End Sub

    ''' <summary>
    ''' Both the button being unchecked and the one being checked raise this, so only the checked
    ''' one is handled. `azienda` is reset on every source change.
    ''' </summary>
    Private Sub RbtDato_CheckedChanged(sender As Object, e As EventArgs) Handles rbtDato10351n.CheckedChanged, rbtDatoBiblio.CheckedChanged, rbtDato10351.CheckedChanged, rbtDato10456.CheckedChanged, rbtDato6946.CheckedChanged, rbtDato11552.CheckedChanged, rbtDato10355.CheckedChanged, rbtDatoUte.CheckedChanged, rbtDatoAz.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If Not rbt.Checked Then Return
        provDato = rbt.Tag.ToString()
        azienda = ""
        If provDato = "azienda" Then
            cboAziende.Visible = True
            ' For the company source, the grid is loaded only once a company is picked.
            cboAziende.SelectedIndex = -1
            If cboAziende.Items.Count = 1 Then
                cboAziende.SelectedIndex = 0
                Return
            End If
        Else
            cboAziende.Visible = False
            CaricaMateriali(grdMat, cat, azienda, provDato, txtFiltro.Text, 0)
        End If
    End Sub

    Private Sub CboAziende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAziende.SelectedIndexChanged
        If cboAziende.SelectedIndex < 0 Then Return
        azienda = cboAziende.SelectedItem.ToString()
        ' Reloads the material list for the chosen company with an empty filter instead of
        ' txtFiltro's text.
        CaricaMateriali(grdMat, cat, azienda, provDato, "", 0)
    End Sub

    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ' Reloads the list on every keystroke with the current category, company and source.
        CaricaMateriali(grdMat, cat, azienda, provDato, txtFiltro.Text, 0)
    End Sub

    Private Sub GrdMat_CellToolTipTextNeeded(sender As Object, e As DataGridViewCellToolTipTextNeededEventArgs) Handles grdMat.CellToolTipTextNeeded
        e.ToolTipText = "💡 Tieni premuto e trascina un materiale nella griglia sotto per inserirlo"
    End Sub

    ''' <summary>
    ''' Shows each bound row's database ID in its row header. GetMateriale reads the ID back from
    ''' the header, so a row's header must have been formatted before it is dragged or copied.
    ''' </summary>
    Private Sub GrdMat_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdMat.CellFormatting
        ' Impostare il testo dell'intestazione di riga con solo l'indice
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = grdMat.Rows(e.RowIndex)

            ' 1. Recupera l'oggetto "database row" associato alla riga della griglia
            Dim dbRow As DataRowView = TryCast(row.DataBoundItem, DataRowView)

            ' Controlla che il binding dalla griglia sia riuscito
            If dbRow IsNot Nothing Then
                ' 2. Accedi all'ID usando il nome della colonna del database
                Dim indice As String = dbRow.Row("ID").ToString()

                ' 3. Assegna l'ID all'header
                ' Questo evita potenziali errori se il valore è già stato impostato
                If row.HeaderCell.Value Is Nothing OrElse row.HeaderCell.Value.ToString() <> indice Then
                    row.HeaderCell.Value = indice
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Holding the left button over a data row starts a drag whose payload is that row index as an
    ''' Integer. The grdStrati drag handlers accept only Integer data.
    ''' </summary>
    Private Sub GrdMat_MouseMove(sender As Object, e As MouseEventArgs) Handles grdMat.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub

        Dim hitTest As DataGridView.HitTestInfo = grdMat.HitTest(e.X, e.Y)
        If hitTest.RowIndex < 0 Then Exit Sub

        ' Il dato trascinato è l'indice della riga selezionata in grdMat
        grdMat.DoDragDrop(hitTest.RowIndex, DragDropEffects.Copy)
    End Sub

    Private Sub MnuCopyMat_Click(sender As Object, e As EventArgs) Handles MnuCopyMat.Click
        CopyMateriale()
    End Sub

    Private Sub GrdMat_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdMat.CellMouseDown
        ' Gestisce il tasto destro del mouse per il menu contestuale
        If e.RowIndex < 0 Then Exit Sub

        ' A right click on an unselected row selects just that row. The column is clamped to at
        ' least 1, so clicks on the row header (-1) or column 0 put the current cell in column 1.
        If e.Button = MouseButtons.Right Then
            If grdMat.Rows(e.RowIndex).Selected = False Then
                grdMat.ClearSelection()
                Dim colIndex = Math.Max(1, e.ColumnIndex)
                grdMat.CurrentCell = grdMat.Rows(e.RowIndex).Cells(colIndex)
                grdMat.Rows(e.RowIndex).Selected = True
            End If
            cmsMateriale.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Builds the material(s) for a grdMat row, using the ID from its row header. User or company
    ''' data can give several SQLite rows with that ID, ordered by `nr`, each becoming one material
    ''' with `bUte` = 1; dynamic data is loaded only when `Bdina` &gt; 0. Other sources read a
    ''' single OleDb row matching category, norma and ID, with `bUte` = 0.
    ''' </summary>
    Private Function GetMateriale(rowIndex As Integer) As List(Of ClsMateriale)
        Dim m As New List(Of ClsMateriale)
        Dim codMaterial As Integer = CInt(grdMat.Rows(rowIndex).HeaderCell.Value)
        If provDato = "ute" Or provDato = "azienda" Then
            ' For the "OVER-ALL" company an information note is shown before the material is
            ' loaded.
            If azienda = "OVER-ALL" Then
                MessageBox.Show("- La soluzione di isolamento termico selezionata presuppone la presenza di intercapedini racchiuse tra superfici basso emissive." & vbNewLine &
                                    "Il valore di resistenza termica dell'intercapedine dipende dall'emissività delle superfici, dallo spessore dell'intercapedine e dalla direzione di flusso. Alterare queste informazioni comporta una variazione della resistenza termica." & vbNewLine &
                                    "- Il materiale isolante 'core' non deve subire modifiche allo spessore previsto in fase di progettazione." & vbNewLine &
                                    "Per la corretta posa in opera del sistema selezionato fare sempre riferimento alle schede tecniche/di posa in opera fornite dall'azienda.",
                                "Materiale riflettente", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Dim utentecmd As New SQLiteCommand("SELECT * FROM materiali WHERE ID=@id AND nr>=0 ORDER BY nr", connUte)
            utentecmd.Parameters.AddWithValue("@id", codMaterial)
            Dim datareader = utentecmd.ExecuteReader()
            While datareader.Read
                Dim mat As New ClsMateriale
                mat.Apri(datareader)
                If mat.CarDina.Bdina > 0 Then
                    mat.CarDina.Apri(connUte, codMaterial, 0, CInt(datareader("nr")))
                End If
                mat.bUte = 1
                m.Add(mat)
            End While
            datareader.Close()
        Else
            Dim cmd As New OleDbCommand("SELECT * FROM materiali WHERE cat=? AND norma=? AND ID=?", conn)
            ' `If(x, "")` sends an empty string when category or source has never been set.
            cmd.Parameters.AddWithValue("@cat", If(cat, ""))
            cmd.Parameters.AddWithValue("@norma", If(provDato, ""))
            cmd.Parameters.AddWithValue("@id", codMaterial)
            Dim reader = cmd.ExecuteReader()
            reader.Read()
            Dim mat As New ClsMateriale
            mat.Apri(reader)
            mat.bUte = 0
            m.Add(mat)
            reader.Close()
        End If
        Return m
    End Function

    ''' <summary>
    ''' Replaces the copy buffer with the current grdMat row's material(s) and shows the first one.
    ''' </summary>
    Private Sub CopyMateriale()
        If grdMat.CurrentRow Is Nothing Then
            MessageBox.Show("Seleziona il materiale da copiare.", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        materiali = GetMateriale(grdMat.CurrentRow.Index)
        If Not materiali.Any Then Exit Sub
        RaiseEvent Visualizza(materiali.First)
    End Sub

    Private Sub GrdStrati_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdStrati.CellMouseEnter
        ' The tooltip appears only on layer rows, not on the first or last row.
        If e.RowIndex <= 0 OrElse e.RowIndex >= grdStrati.Rows.Count - 1 OrElse e.ColumnIndex < 0 Then Exit Sub
        grdStrati.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = "💡 Fai click con il tasto destro su uno strato per aprire il menù delle opzioni"
    End Sub

    Private Sub GrdStrati_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdStrati.CellEndEdit
        ' Only the thickness column (2) of a layer row is handled; the row maps to layer row-1.
        If e.ColumnIndex <> 2 OrElse e.RowIndex < 1 OrElse e.RowIndex = grdStrati.RowCount - 1 Then Exit Sub
        Dim cell = grdStrati.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ' ValCella is applied with 0 and 1000 before the cell's text is parsed into the layer's
        ' thickness.
        ValCella(cell.Value, 0, 1000, 0)
        parete.materiali(e.RowIndex - 1).Spess = ZenvozoUtil.Val(grdStrati.Rows(e.RowIndex).Cells(2).Value.ToString)
        ' The grid is rebuilt once the edit has ended: Mono's DataGridView reads its current cell after this event.
        BeginInvoke(New MethodInvoker(AddressOf AggiornaDati))
    End Sub

    Private Sub GrdStrati_DragEnter(sender As Object, e As DragEventArgs) Handles grdStrati.DragEnter
        If e.Data.GetDataPresent(GetType(Integer)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Inserts the dragged material(s) before the layer in the current row, which
    ''' GrdStrati_DragOver keeps under the pointer. E.g. with 3 layers, dropping on row 4 (the last
    ''' row) gives pos 3 and appends. Row 0 gives -1 and the drop is ignored.
    ''' </summary>
    Private Sub GrdStrati_DragDrop(sender As Object, e As DragEventArgs) Handles grdStrati.DragDrop
        If Not e.Data.GetDataPresent(GetType(Integer)) Then Exit Sub
        Dim rigaMat = CInt(e.Data.GetData(GetType(Integer)))

        ' Determina la posizione nella tabella degli strati
        Dim pos = 0
        If grdStrati.CurrentRow IsNot Nothing Then
            pos = grdStrati.CurrentRow.Index - 1
        End If
        If pos < 0 Then Exit Sub

        Dim nuovi As List(Of ClsMateriale) = GetMateriale(rigaMat)
        ' The copy buffer is set aside because AggiungiStrato inserts from `materiali`. It is
        ' restored at the end so a drop does not change what Paste inserts.
        Dim oldmat As List(Of ClsMateriale) = materiali
        materiali = nuovi

        AggiungiStrato(pos)
        AggiornaDati()
        RaiseEvent AggiornaNodo()
        ' Uses the dropped list's count before the buffer is restored.
        SelezionaNuovi(pos, materiali.Count)

        ' Ripristino
        materiali = oldmat
    End Sub

    ''' <summary>
    ''' Accepts the drop only over rows 1 to Count+1, i.e. the layer rows plus the final row used
    ''' for appending. It moves the current cell to the hovered row so GrdStrati_DragDrop knows the
    ''' target.
    ''' </summary>
    Private Sub GrdStrati_DragOver(sender As Object, e As DragEventArgs) Handles grdStrati.DragOver
        If e.Data.GetDataPresent(GetType(Integer)) Then
            ' Converto le coordinate schermo in coordinate client della griglia
            Dim clientPoint = grdStrati.PointToClient(New Point(e.X, e.Y))

            ' Uso HitTest per trovare l'indice della riga sotto il mouse
            Dim hitTestInfo = grdStrati.HitTest(clientPoint.X, clientPoint.Y)
            Dim riga = hitTestInfo.RowIndex

            ' Permetto il drop solo se il puntatore è su una riga valida (dalla 1 fino all'ultima,
            ' ignorando la prima riga "dummy")
            If riga >= 1 AndAlso riga <= parete.materiali.Count + 1 Then
                e.Effect = DragDropEffects.Copy
                ' Evito il SelectionChanged per il CurrentCell
                RemoveHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
                grdStrati.CurrentCell = grdStrati.Rows(riga).Cells(2)
                AddHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            ' Se il formato dei dati non è corretto, non permettere il rilascio
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub GrdStrati_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdStrati.CellMouseDown
        ' Only layer rows, 1 to Count, open the layer menu.
        If e.RowIndex < 1 OrElse e.RowIndex > parete.materiali.Count Then Exit Sub
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim colIndex = Math.Max(0, e.ColumnIndex)
        Dim cella = grdStrati.Rows(e.RowIndex).Cells(colIndex)

        ' A right click inside an existing multi-selection keeps it, so menu commands act on all
        ' selected layers.
        If Not cella.Selected Then
            grdStrati.ClearSelection()
            grdStrati.Rows(e.RowIndex).Selected = True
            grdStrati.CurrentCell = cella
        End If

        cmsStrato.Show(Cursor.Position)
    End Sub

    ''' <summary>
    ''' Mirrors grid selection into `indiciSel` and `indSel`, then redraws the highlights.
    ''' </summary>
    Private Sub GrdStrati_SelectionChanged(sender As Object, e As EventArgs) Handles grdStrati.SelectionChanged
        If grdStrati.IsCurrentCellInEditMode Then
            ' A pending edit is closed with CellEndEdit detached, so the thickness is not written
            ' and AggiornaDati is not queued from inside a selection change.
            RemoveHandler grdStrati.CellEndEdit, AddressOf GrdStrati_CellEndEdit
            grdStrati.EndEdit()
            AddHandler grdStrati.CellEndEdit, AddressOf GrdStrati_CellEndEdit
        End If
        indiciSel.Clear()
        Dim righe As List(Of Integer)
        If grdStrati.SelectedCells.Count > 0 Then
            'Trovo le righe distinte delle celle selezionate, in ordine di riga
            righe = grdStrati.SelectedCells.Cast(Of DataGridViewCell)().
                Select(Function(c) c.RowIndex).Distinct().OrderBy(Function(idx) idx).ToList()
            For Each riga In righe
                If riga > 0 AndAlso riga < grdStrati.Rows.Count - 1 Then
                    indiciSel.Add(riga - 1)
                End If
            Next
        End If
        If indiciSel.Any Then
            ' `indSel` becomes the highest selected layer, or -1 when none is selected.
            indSel = indiciSel.Last
        Else
            indSel = -1
        End If
        AggiornaGrafico()
    End Sub

    Private Sub BtnSu_Click(sender As Object, e As EventArgs) Handles btnSu.Click
        Sposta(-1)
    End Sub

    Private Sub BtnGiu_Click(sender As Object, e As EventArgs) Handles btnGiu.Click
        Sposta(1)
    End Sub

    ''' <summary>
    ''' Swaps the current layer with its neighbour `delta` places away. E.g. current row 3 (layer 2)
    ''' with delta -1 swaps layers 2 and 1, then selects row 2. A move past either end is ignored.
    ''' Only the two rows are rewritten, followed by a recalculation, with no full rebuild.
    ''' </summary>
    Private Sub Sposta(delta As Integer)
        If Not parete.materiali.Any Then Exit Sub
        If grdStrati.CurrentCell Is Nothing Then Exit Sub
        Dim idx1 As Integer = grdStrati.CurrentCell.RowIndex - 1
        Dim idx2 As Integer = idx1 + delta
        If idx1 < 0 OrElse idx1 > parete.materiali.Count - 1 Then Exit Sub
        If idx2 < 0 OrElse idx2 > parete.materiali.Count - 1 Then Exit Sub

        Dim mat1 = parete.materiali(idx1)
        Dim mat2 = parete.materiali(idx2)
        Dim pos1 = parete.materiali.IndexOf(mat1)
        Dim pos2 = parete.materiali.IndexOf(mat2)
        parete.materiali(pos1) = mat2
        parete.materiali(pos2) = mat1

        parete.ScriviRigaStrato(grdStrati, idx1 + 1)
        parete.ScriviRigaStrato(grdStrati, idx2 + 1)
        grdStrati.ClearSelection()
        ' The selection follows the moved layer.
        grdStrati.Rows(idx2 + 1).Selected = True
        grdStrati.CurrentCell = grdStrati.Rows(idx2 + 1).Cells(1)

        parete.Calcola()
        RaiseEvent AggiornaRisultati()
    End Sub

    Private Sub MnuCopy_Click(sender As Object, e As EventArgs) Handles MnuCopy.Click
        CopyStrato()
    End Sub

    ''' <summary>
    ''' Fills the buffer with clones of the selected layers in ascending order, so later edits to
    ''' the wall do not change the buffer. It shows the last INA or PCM layer among them, or
    ''' Nothing.
    ''' </summary>
    Private Sub CopyStrato()
        If Not indiciSel.Any Then
            MessageBox.Show("Seleziona almeno uno strato da copiare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        materiali.Clear()
        Dim idx As Integer
        For Each riga In indiciSel
            materiali.Add(parete.materiali(riga).Clone)
        Next
        idx = materiali.FindLastIndex(Function(x) x.cat = "INA" OrElse x.cat = "PCM")
        If idx < 0 Then
            RaiseEvent Visualizza(Nothing)
        Else
            RaiseEvent Visualizza(materiali(idx))
        End If
    End Sub

    ''' <summary>
    ''' Inserts clones of the buffer starting at index `nr`, keeping their order, e.g. nr 2 with
    ''' three items gives positions 2, 3 and 4. INA materials first take the wall orientation and
    ''' pass through SetINA. A cancel stops the remaining items, but those already inserted stay.
    ''' </summary>
    Private Sub AggiungiStrato(nr As Integer)
        For Each mat In materiali
            If mat.cat = "INA" Then
                mat.Orient = parete.Orient
                Dim cancel As Boolean = False
                RaiseEvent SetINA(mat, cancel)
                If cancel Then Exit Sub
            End If
            parete.materiali.Insert(nr, mat.Clone)
            nr += 1
        Next
    End Sub

    ''' <summary>
    ''' Selects `count` new layers starting at layer `start` (row start+1). If one has zero
    ''' thickness, the first such thickness cell is opened for editing instead. The full selection
    ''' is then applied only when that edit ends.
    ''' </summary>
    Private Sub SelezionaNuovi(start As Integer, count As Integer)
        If grdStrati.Rows.Count = 0 Then Exit Sub

        RemoveHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
        grdStrati.ClearSelection()
        Dim nr = start + 1

        ' Cerco prima eventuali righe "vuote" di spessore per ins. sp.
        Dim cella As DataGridViewCell = Nothing
        For i = 0 To count - 1
            Dim riga = nr + i
            If riga > 0 AndAlso riga < grdStrati.Rows.Count - 1 AndAlso parete.materiali(start + i).Spess = 0 AndAlso cella Is Nothing Then
                cella = grdStrati.Rows(riga).Cells(2)
            End If
        Next
        If cella IsNot Nothing Then
            cella.Selected = True
            grdStrati.CurrentCell = cella
            grdStrati.Focus()
            Dim handler As DataGridViewCellEventHandler = Nothing
            ' One-shot handler: it removes itself on the first thickness edit end, then selects
            ' all new rows and rebuilds `indiciSel`. SelectionChanged stays detached until this
            ' runs.
            handler = Sub(sender, e)
                          If e.ColumnIndex = 2 Then
                              RemoveHandler grdStrati.CellEndEdit, handler
                              RemoveHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
                              grdStrati.ClearSelection()
                              For j = 0 To count - 1
                                  Dim rigaSel = nr + j
                                  If rigaSel > 0 AndAlso rigaSel < grdStrati.Rows.Count - 1 Then
                                      grdStrati.Rows(rigaSel).Selected = True
                                  End If
                              Next
                              AddHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
                              GrdStrati_SelectionChanged(Nothing, Nothing)
                          End If
                      End Sub

            AddHandler grdStrati.CellEndEdit, handler
            grdStrati.BeginEdit(True)
        Else
            For i = 0 To count - 1
                Dim riga = nr + i
                If riga > 0 AndAlso riga < grdStrati.Rows.Count - 1 Then
                    grdStrati.Rows(riga).Selected = True
                End If
            Next
            If nr > 0 AndAlso nr < grdStrati.Rows.Count - 1 Then
                grdStrati.CurrentCell = grdStrati.Rows(nr).Cells(2)
            End If
            AddHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
            GrdStrati_SelectionChanged(Nothing, Nothing)
        End If
    End Sub

    ' Gestione mouse sul PictureBox dello schema grafico
    Private Sub PicOverlay_MouseDown(sender As Object, e As MouseEventArgs) Handles picOverlay.MouseDown
        Dim index As Integer = parete.PointToIndex(e.Location)
        ' PointToIndex returns an index outside the layers when the click misses them, and the
        ' click is then ignored.
        If index < 0 OrElse index >= parete.materiali.Count Then Exit Sub

        ' Termino l'editing per evitare artefatti visivi
        If grdStrati.IsCurrentCellInEditMode Then
            grdStrati.EndEdit()
        End If

        Dim rowIndex As Integer = index + 1
        If e.Button = MouseButtons.Left Then
            ' Captured first because ClearSelection fires SelectionChanged, which would reset
            ' `indSel` to -1 before the range is built.
            Dim baseIndex As Integer = indSel
            If Control.ModifierKeys = Keys.Shift AndAlso baseIndex <> -1 Then
                grdStrati.ClearSelection()
                grdStrati.CurrentCell = grdStrati.Rows(rowIndex).Cells(0)
                Dim start = Math.Min(baseIndex, index)
                Dim finish = Math.Max(baseIndex, index)
                For i As Integer = start To finish
                    grdStrati.Rows(i + 1).Selected = True
                Next
            ElseIf Control.ModifierKeys = Keys.Control Then
                grdStrati.Rows(rowIndex).Selected = Not grdStrati.Rows(rowIndex).Selected
            Else
                grdStrati.ClearSelection()
                grdStrati.CurrentCell = grdStrati.Rows(rowIndex).Cells(0)
                grdStrati.Rows(rowIndex).Selected = True
            End If

            ' Forced to the clicked layer after the selection events, which may have set it to the
            ' highest selected layer.
            indSel = index
            indEnd = indSel

            isDragging = True
            ' The background is rendered once here and reused for every mouse move of the drag.
            bmpSfondoDrag = New Bitmap(picOverlay.Width, picOverlay.Height)
            Using g As Graphics = Graphics.FromImage(bmpSfondoDrag)
                parete.GraficoDiretto(g, picGraf.Width, picGraf.Height, indSel)
            End Using

        ElseIf e.Button = MouseButtons.Right Then
            ' Selezione per il menu contestuale: lo eseguo solo se non ho premuto anche sulla selezione
            If Not grdStrati.Rows(rowIndex).Selected Then
                grdStrati.ClearSelection()
                grdStrati.CurrentCell = grdStrati.Rows(rowIndex).Cells(0)
                grdStrati.Rows(rowIndex).Selected = True
            End If
            indSel = index
            cmsStrato.Show(picOverlay, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' While dragging, draws a red line at the insertion slot and a silhouette of the dragged layer
    ''' centred on the pointer.
    ''' </summary>
    Private Sub PicOverlay_MouseMove(sender As Object, e As MouseEventArgs) Handles picOverlay.MouseMove
        If Not isDragging Then
            picOverlay.Cursor = Cursors.Default
            Return
        End If
        ' Grafico drew the layers side by side when its orientation was above 0, so the insertion
        ' marker is a vertical line. Otherwise layers are stacked and the line is horizontal.
        picOverlay.Cursor = If(parete.mOrientGraf > 0, Cursors.VSplit, Cursors.HSplit)

        ' Slot 0 lies before the first layer, slot k at layer k's leading edge, and slot Count
        ' after the last layer. E.g. with 4 side-by-side layers, slot 2 draws at
        ' stratiBounds(2).Left.
        indEnd = parete.DropIndex(e.Location)

        Dim bmpTemp = New Bitmap(bmpSfondoDrag)
        Using bg As Graphics = Graphics.FromImage(bmpTemp)
            ' Disegno la linea rossa di inserimento
            Using p As New Pen(Color.Red, 3)
                Dim first = parete.stratiBounds.First
                Dim last = parete.stratiBounds.Last
                If parete.mOrientGraf > 0 Then
                    Dim xLine As Single
                    If indEnd = 0 Then
                        xLine = first.Left
                    ElseIf indEnd < parete.stratiBounds.Count Then
                        xLine = parete.stratiBounds(indEnd).Left
                    Else
                        xLine = last.Right
                    End If
                    bg.DrawLine(p, xLine, first.Top, xLine, first.Bottom)
                Else
                    Dim yLine As Single
                    ' -1 stacks the layers from the bottom up, so a slot lies below its layer.
                    If indEnd = 0 Then
                        yLine = If(parete.mOrientGraf = -1, first.Bottom, first.Top)
                    ElseIf indEnd < parete.stratiBounds.Count Then
                        yLine = If(parete.mOrientGraf = -1, parete.stratiBounds(indEnd).Bottom, parete.stratiBounds(indEnd).Top)
                    Else
                        yLine = If(parete.mOrientGraf = -1, last.Top, last.Bottom)
                    End If
                    bg.DrawLine(p, first.Left, yLine, first.Right, yLine)
                End If
            End Using

            ' Disegno la sagoma dell'elemento che sto trascinando
            Dim w = parete.stratiBounds(indSel).Width
            Dim c = e.X - w / 2
            Dim h = parete.stratiBounds(indSel).Height
            Dim r = e.Y - h / 2
            parete.DisegnaMateriale(bg, c, r, w, h, parete.materiali(indSel))
            bg.DrawRectangle(Pens.Blue, c, r, w, h)
        End Using

        Dim bmpOld = picOverlay.Image
        picOverlay.Image = bmpTemp
        ' The previous overlay bitmap is disposed after replacement so each move does not leave
        ' one behind.
        If bmpOld IsNot Nothing Then bmpOld.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the drag: slot `indEnd` becomes a list index, the layer is moved, the overlay is
    ''' cleared, and the grid is rebuilt with the moved layer selected, or only the drawing is
    ''' redrawn.
    ''' </summary>
    Private Sub PicOverlay_MouseUp(sender As Object, e As MouseEventArgs) Handles picOverlay.MouseUp
        If Not isDragging Then Exit Sub

        Dim updated As Boolean = False
        Dim yOnMat As Integer = indSel
        If indSel >= 0 AndAlso indEnd >= 0 Then
            Dim idx = indEnd
            ' Removing the layer first shifts later ones back by one. E.g. indSel 1, slot 3 gives
            ' idx 2, so the layer lands between the former layers 2 and 3. Slots 1 and 2 leave it
            ' in place.
            If indSel < idx Then
                idx -= 1
            End If
            If indSel <> idx Then
                Dim temp = parete.materiali(indSel)
                parete.materiali.RemoveAt(indSel)
                parete.materiali.Insert(idx, temp)
                yOnMat = idx
                updated = True
            End If
        End If
        isDragging = False
        If picOverlay.Image IsNot Nothing Then
            picOverlay.Image.Dispose()
            picOverlay.Image = Nothing
        End If
        If bmpSfondoDrag IsNot Nothing Then
            bmpSfondoDrag.Dispose()
            bmpSfondoDrag = Nothing
        End If

        If updated Then
            AggiornaDati()
            ' Selects the moved layer, overriding the old indices that AggiornaDati restored.
            If yOnMat + 1 < grdStrati.Rows.Count Then
                grdStrati.ClearSelection()
                grdStrati.CurrentCell = grdStrati.Rows(yOnMat + 1).Cells(0)
                grdStrati.Rows(yOnMat + 1).Selected = True
            End If
        Else
            AggiornaGrafico()
        End If
    End Sub

    ''' <summary>
    ''' Redraws the wall and outlines each selected layer. Indices outside `parete.stratiBounds` are
    ''' skipped.
    ''' </summary>
    Private Sub AggiornaGrafico()
        parete.Grafico(picGraf)
        If indiciSel.Any Then
            Using g As Graphics = Graphics.FromImage(picGraf.Image)
                For Each nr In indiciSel
                    If nr >= 0 AndAlso nr < parete.stratiBounds.Count Then parete.EvidenziaStrato(g, parete.stratiBounds(nr))
                Next
            End Using
        End If
        picGraf.Invalidate()
    End Sub

    Private Sub Paste_Click(sender As Object, e As EventArgs) Handles btnPaste.Click, MnuPaste.Click
        Paste()
    End Sub

    Private Sub Swap_Click(sender As Object, e As EventArgs) Handles btnSwap.Click, MnuSwap.Click
        Swap()
    End Sub

    Private Sub Two_Click(sender As Object, e As EventArgs) Handles btnTwo.Click, MnuTwo.Click
        Two()
    End Sub

    Private Sub Bin_Click(sender As Object, e As EventArgs) Handles btnBin.Click, MnuBin.Click
        Bin()
    End Sub

    ''' <summary>
    ''' Inserts the buffer before the highest selected layer, e.g. selection {1, 3} inserts at 3, or
    ''' appends when nothing is selected.
    ''' </summary>
    Private Sub Paste()
        If materiali Is Nothing OrElse Not materiali.Any Then
            MessageBox.Show("Nessun elemento copiato.", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim idx%
        If indiciSel.Any Then
            idx = indiciSel.Last
            AggiungiStrato(idx)
        Else
            idx = parete.materiali.Count
            AggiungiStrato(idx)
        End If
        AggiornaDati()
        RaiseEvent AggiornaNodo()
        SelezionaNuovi(idx, materiali.Count)
    End Sub

    Private Sub Swap()
        If materiali Is Nothing OrElse Not materiali.Any Then
            MessageBox.Show("Nessun elemento copiato", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not indiciSel.Any Then
            MessageBox.Show("Seleziona almeno uno strato da sostituire", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Removal goes from the highest index down so the remaining indices stay valid. E.g. {1,
        ' 3} removes 3 then 1, and the buffer is inserted at 1.
        For Each idx In indiciSel.OrderByDescending(Function(x) x)
            parete.materiali.RemoveAt(idx)
        Next

        Dim gid = indiciSel.Min
        AggiungiStrato(gid)
        AggiornaDati()
        RaiseEvent AggiornaNodo()
        SelezionaNuovi(gid, materiali.Count)
    End Sub

    ''' <summary>
    ''' Appends clones of the selected layers to the end, in ascending order, and selects the
    ''' appended block.
    ''' </summary>
    Private Sub Two()
        If Not indiciSel.Any Then
            MessageBox.Show("Seleziona almeno uno strato da duplicare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        For Each idx In indiciSel
            parete.materiali.Add(parete.materiali(idx).Clone)
        Next

        AggiornaDati()
        RaiseEvent AggiornaNodo()
        SelezionaNuovi(parete.materiali.Count - indiciSel.Count, indiciSel.Count)
    End Sub

    ''' <summary>
    ''' Deletes the selected layers after confirmation, highest index first so lower indices stay
    ''' valid. A single layer is named in the prompt.
    ''' </summary>
    Private Sub Bin()
        If Not indiciSel.Any Then
            MessageBox.Show("Seleziona almeno uno strato da eliminare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim s As String
        If indiciSel.Count = 1 Then
            s = $"Eliminare '{parete.materiali(indiciSel.First).Descr}'?"
        Else
            s = "Eliminare gli strati selezionati?"
        End If
        Dim res = MessageBox.Show(s, "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If res = DialogResult.No Then Exit Sub
        For Each idx In indiciSel.OrderByDescending(Function(x) x)
            parete.materiali.RemoveAt(idx)
        Next

        AggiornaDati()
        RaiseEvent AggiornaNodo()
    End Sub

    Private Sub BtnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Copy()
    End Sub

    ''' <summary>
    ''' Layers are copied when grdStrati last had focus and layers are selected. Otherwise a
    ''' selected material takes priority, then any layer selection.
    ''' </summary>
    Private Sub Copy()
        Dim matOk = grdMat.SelectedCells.Count > 0
        Dim parOk = indiciSel.Any
        If lastGrid Is grdStrati AndAlso parOk Then
            CopyStrato()
        ElseIf matOk Then
            CopyMateriale()
        ElseIf parOk Then
            CopyStrato()
        Else
            MessageBox.Show("Seleziona un materiale o almeno uno strato da copiare.", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub Grid_Enter(sender As Object, e As EventArgs) Handles grdStrati.Enter, grdMat.Enter
        lastGrid = CType(sender, DataGridView)
    End Sub

    ''' <summary>
    ''' While a thickness cell is being edited, keys go to the editor, so Ctrl+C and Ctrl+V work on
    ''' its text.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        ' Intercetto le scorciatoie da tastiera: le istruzioni standard non funzionano per ritardi nel posizionamento del focus
        If grdStrati.IsCurrentCellInEditMode Then Return MyBase.ProcessCmdKey(msg, keyData)

        Select Case keyData
            Case Keys.Control Or Keys.C
                Copy()
                Return True
            Case Keys.Control Or Keys.V
                Paste()
                Return True
            Case Keys.Control Or Keys.H
                Swap()
                Return True
            ' Ctrl+D and Delete are consumed only when layers are selected; otherwise they pass on
            ' to the base handling.
            Case Keys.Control Or Keys.D
                If indiciSel.Any Then
                    Two()
                    Return True
                End If
            Case Keys.Delete
                If indiciSel.Any Then
                    Bin()
                    Return True
                End If
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
