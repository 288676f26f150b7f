Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Class UcParete

    ''' <summary>
    ''' The wall being edited. Its materiali list is the layer stack. List index i is shown in
    ''' grdStrati row i+1; row 0 and the last row are outside the list. It must be assigned before
    ''' Load runs, or Load leaves the control unset.
    ''' </summary>
    Public parete As ClsPareteBase
    ''' <summary>
    ''' First three characters of the selected category item. Used as the cat filter in every
    ''' material query and in CaricaMateriali.
    ''' </summary>
    Private cat As String
    ''' <summary>
    ''' Tag of the checked data-source radio button, matched against the norma column. Empty when no
    ''' source is checked. The values "ute" and "azienda" send GetMateriale to the user SQLite
    ''' database instead of the general one.
    ''' </summary>
    Private provDato As String
    ''' <summary>
    ''' Company name picked in cboAziende. Every radio change resets it to empty, so a company
    ''' chosen earlier never filters a different source.
    ''' </summary>
    Private azienda As String = ""
    ''' <summary>
    ''' Clipboard of materials that Paste and Swap insert. CopyMateriale and CopyStrato fill it.
    ''' Double-click and drag-drop swap it out temporarily and restore it afterwards, so those
    ''' gestures leave the user's copied items untouched.
    ''' </summary>
    Public materiali As List(Of ClsMateriale)

    ' Variabili per la gestione del Drag
    Private isDragging As Boolean = False
    ' Indice dello strato che si sta trascinando
    Private indSel As Integer = -1
    ' Indice della posizione di rilascio
    Private indEnd As Integer = -1
    ''' <summary>
    ''' Zero-based list indices of the selected layers, in ascending order. Only
    ''' GrdStrati_SelectionChanged rebuilds it. Copy, Paste, Swap, Two, Bin and the highlight
    ''' drawing all read it.
    ''' </summary>
    Private indiciSel As New List(Of Integer)
    Private bmpSfondoDrag As Bitmap ' bitmap di sfondo salvata all’inizio del drag
    ''' <summary>
    ''' Grid that most recently received focus. Copy uses it to decide whether selected layers take
    ''' priority over a selected material.
    ''' </summary>
    Private lastGrid As DataGridView = Nothing

    ' EVENTO: Invia la riga selezionata al form padre
    Public Event Visualizza(mat As ClsMateriale)
    ''' <summary>
    ''' Raised after layers are inserted or removed. Sposta swaps layers without raising it.
    ''' </summary>
    Public Event AggiornaNodo()
    ''' <summary>
    ''' Raised once for each INA material just before insertion. The handler may change the
    ''' material, or set cancel to stop inserting it and every material after it.
    ''' </summary>
    Public Event SetINA(ByRef mat As ClsMateriale, ByRef cancel As Boolean)
    ''' <summary>
    ''' Raised right after parete.Calcola, so listeners read freshly computed values.
    ''' </summary>
    Public Event AggiornaRisultati()

    ''' <summary>
    ''' Stacks a transparent overlay on the wall drawing. Drag feedback is then painted on the
    ''' overlay while the drawing below stays unchanged.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Imposta picOverlay come figlio trasparente di picGraf
        picOverlay.Parent = picGraf
        ' Once picGraf is the parent, the location becomes relative to it. Both boxes are 250×250,
        ' so (0,0) covers the drawing exactly.
        picOverlay.Location = New Point(0, 0)
        picOverlay.BringToFront()
        ' Gives the overlay an initial bitmap of its own size. PicOverlay_MouseMove later replaces
        ' and disposes overlay images.
        picOverlay.Image = New Bitmap(picOverlay.Width, picOverlay.Height)
    End Sub

    ''' <summary>
    ''' Skips all database work in the designer. It also exits when a prerequisite is missing; the
    ''' category combo then stays empty and materiali stays Nothing.
    ''' </summary>
    Private Sub FrmParete_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If LicenseManager.UsageMode = LicenseUsageMode.Designtime Then Exit Sub

        ' Requires the shared Prog object, an assigned wall and an open OleDb connection. Every
        ' query below uses that connection.
        If ZenvozoIO.Prog Is Nothing OrElse parete Is Nothing OrElse ZenvozoIO.conn Is Nothing OrElse Not ZenvozoIO.conn.State = ConnectionState.Open Then Exit Sub

        ZenvozoForm.ColControlli(Controls)


        'carica categorie di materiali in combo
        With cboCat
            .Items.Clear()
            ' Each item is written as "cat - descr". CboCat_SelectedIndexChanged takes the first
            ' three characters back as the code. For example, an item starting "INA - " yields cat
            ' "INA".
            Using sqlCom As New OleDbCommand("SELECT * FROM catMat ORDER BY cat", ZenvozoIO.conn)
                Using sqlRead As OleDbDataReader = sqlCom.ExecuteReader
                    While sqlRead.Read
                        .Items.Add(sqlRead("cat").ToString & " - " & sqlRead("descr").ToString)
                    End While
                End Using
            End Using

        End With

        ZenvozoForm.EnableDoubleBuffered(grdMat)
        ' Starts the clipboard as an empty list. CopyStrato calls Clear on it and Paste tests Any,
        ' so neither needs a Nothing check afterwards.
        materiali = New List(Of ClsMateriale)
        ' No layer is current at start, so Sposta and the right-click logic see no current layer.
        grdStrati.CurrentCell = Nothing

    End Sub

    ''' <summary>
    ''' Recalculates the wall, reloads the layer grid, restores the previous selection and redraws.
    ''' If any layer has zero thickness, it then opens that thickness cell for editing.
    ''' </summary>
    Public Sub AggiornaDati()
        Dim listindici As List(Of Integer)
        Dim ind As Integer

        ' Recalculation runs first so the results event and the reloaded grid both work from the
        ' current layer list.
        parete.Calcola()

        RaiseEvent AggiornaRisultati()

        ' Rebuilding the rows fires SelectionChanged. Detaching the handler keeps indiciSel intact
        ' until it has been copied and reapplied.
        RemoveHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
        parete.CaricaStrati(grdStrati)

        'ripristina selezione strati
        listindici = indiciSel.ToList
        grdStrati.ClearSelection()
        Dim nRiga As Integer
        ' Converts list indices back to grid rows (+1) and skips rows outside the layer range. For
        ' example, indiciSel {0,3} with 3 layers gives rows 1 and 4. The grid has 5 rows, so row 4
        ' is the last row and is skipped.
        For Each riga As Integer In listindici
            nRiga = riga + 1
            If nRiga > 0 AndAlso nRiga < grdStrati.Rows.Count - 1 Then
                grdStrati.Rows(nRiga).Selected = True
            End If
        Next
        ' The handler is reattached before the manual call, which rebuilds indiciSel from the
        ' actual grid selection and redraws the wall.
        AddHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged

        'forza la raccolta degli indici di riga selezionati e lancia il ridisegno del grafico
        GrdStrati_SelectionChanged(Nothing, Nothing)

        ' Controlla se manca lo spessore di un INA
        ind = parete.materiali.FindIndex(Function(x) (x.Spess = 0))
        ' Finds the first layer with Spess = 0. Its grid row is ind + 1, and column 2 is the only
        ' editable column (thickness in metres).
        If ind >= 0 Then
            Dim idx As Integer = ind + 1 ' indice nella grid
            ' BeginInvoke runs the edit after the current message has finished. The cell focus and
            ' editor then survive the reload and selection restore done above.
            BeginInvoke(Sub()
                            Try
                                RemoveHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
                                grdStrati.ClearSelection()
                                If idx < grdStrati.Rows.Count Then
                                    If Not grdStrati.Rows(idx).Displayed Then
                                        ' When the row is off screen, the grid scrolls so the row
                                        ' sits two rows below the top. Math.Max keeps the scroll
                                        ' index at 0 or above.
                                        grdStrati.FirstDisplayedScrollingRowIndex = Math.Max(0, idx - 2)
                                    End If
                                    grdStrati.CurrentCell = grdStrati.Rows(idx).Cells(2)
                                    grdStrati.Rows(idx).Cells(2).Selected = True
                                    ' BeginEdit(True) selects the existing text, so typing
                                    ' replaces the zero value.
                                    grdStrati.BeginEdit(True)
                                    System.Media.SystemSounds.Exclamation.Play()

                                    ' Mostra il tooltip sopra lo spazio dello spessore
                                    If grdStrati.EditingControl IsNot Nothing Then
                                        Dim ctrl As Control = grdStrati.EditingControl
                                        ' The balloon is placed above the editing box, offset
                                        ' three box-heights upward and 15 px in from its right
                                        ' edge, and closes after 3000 ms.
                                        ttSpess.Show("Inserisci lo spessore",
                                             ctrl,
                                             ctrl.Width - 15,
                                             -ctrl.Height * 3,
                                             3000)
                                    End If

                                End If
                            Catch
                            Finally
                                ' The Finally block reattaches the selection handler even when the
                                ' edit setup throws, because the Catch swallows the error.
                                AddHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
                            End Try
                        End Sub)
        End If

    End Sub

    ''' <summary>
    ''' Disables every data source, then re-enables those that have rows for the new category. The
    ''' general database decides the standard sources; the user database decides the user and
    ''' company sources. It then reloads the material list.
    ''' </summary>
    Private Sub CboCat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCat.SelectedIndexChanged
        Dim sqlComando As OleDbCommand
        Dim sqlRead As OleDbDataReader
        Dim c As Control

        If cboCat.SelectedIndex >= 0 Then
            For Each c In grpDati.Controls
                ' This also disables cboAziende, which is enabled again right after. Its Visible
                ' property, not Enabled, governs it.
                c.Enabled = False
            Next
            cboAziende.Enabled = True

            ' Assumes every category item text is at least three characters long.
            cat = cboCat.SelectedItem.ToString.Substring(0, 3)

            'verifica in database i tipi di dati disponibile per la categoria selezionata
            sqlComando = New OleDbCommand("SELECT DISTINCT norma FROM materiali WHERE cat=?", ZenvozoIO.conn)
            ' OleDb binds parameters by position to the ? placeholders, so the parameter name is
            ' ignored and only the order matters.
            sqlComando.Parameters.AddWithValue("@cat", cat)
            sqlRead = sqlComando.ExecuteReader()
            While sqlRead.Read
                For Each c In grpDati.Controls
                    ' Every control in grpDati has a Tag (cboAziende carries "0"), so ToString
                    ' never meets a missing Tag. The GoTo stops scanning controls once one
                    ' matches.
                    If c.Tag.ToString = sqlRead("norma").ToString Then c.Enabled = True : GoTo nextRead
                Next
nextRead:
            End While
            sqlRead.Close()

            cboAziende.Visible = False
            cboAziende.Items.Clear()
            ' The company and user-defined materials live in the separate SQLite database, not the
            ' OleDb one.
            Dim sqlComUte As New SQLiteCommand(ZenvozoIO.connUte)

            'verifica se esiste almeno una azienda utente
            Try
                ' Only rows with nr below 1 are considered when listing companies for the
                ' category.
                sqlComUte.CommandText = "SELECT DISTINCT azienda FROM materiali WHERE cat=@cat AND nr<1 ORDER BY azienda"
                sqlComUte.Parameters.AddWithValue("@cat", cat)

                Dim sqlReadUte As SQLiteDataReader = sqlComUte.ExecuteReader()
                While sqlReadUte.Read
                    Dim nomeAzienda As String = sqlReadUte("azienda").ToString

                    ' Considera vuota o UTE come dato utente, senza mostrarla
                    If nomeAzienda = "" Or nomeAzienda = "UTE" Then
                        ' A blank or "UTE" company counts as the user's own data. It enables the
                        ' user source but is not added to the company combo.
                        rbtDatoUte.Enabled = True
                        Continue While
                    End If

                    rbtDatoAz.Enabled = True
                    cboAziende.Items.Add(sqlReadUte("azienda"))
                End While
                sqlReadUte.Close()
            Catch
                ' If the user database query fails for any reason, the user source is still
                ' enabled.
                rbtDatoUte.Enabled = True
            End Try

            ' For INA, the 6946 source is checked, which fires RbtDato_CheckedChanged and loads
            ' materials. If that button is disabled, the loop below unchecks it again.
            If cat = "INA" Then rbtDato6946.Checked = True

            ' A checked source that is unavailable for the new category is unchecked and provDato
            ' is cleared. A stale source therefore never filters the new category.
            For Each rbtDeselezionato As RadioButton In grpDati.Controls.OfType(Of RadioButton)().Where(Function(x) (Not x.Enabled) And x.Checked)
                rbtDeselezionato.Checked = False
                provDato = ""
            Next
            ' For companies, the list is loaded by cboAziende's own SelectedIndexChanged, which
            ' fires when the single entry is auto-selected.
            If provDato = "azienda" Then
                cboAziende.Visible = True
                If cboAziende.Items.Count = 1 Then cboAziende.SelectedIndex = 0
            Else
                ZenvozoForm.CaricaMateriali(grdMat, cat, azienda, provDato, txtFiltro.Text, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all source buttons. It fires for the button being unchecked as well, and
    ''' only the newly checked one acts.
    ''' </summary>
    Private Sub RbtDato_CheckedChanged(sender As Object, e As EventArgs) Handles rbtDato10351n.CheckedChanged, rbtDato11552.CheckedChanged, rbtDatoAz.CheckedChanged, rbtDatoUte.CheckedChanged, rbtDato6946.CheckedChanged, rbtDato10355.CheckedChanged, rbtDato10456.CheckedChanged, rbtDato10351.CheckedChanged, rbtDatoBiblio.CheckedChanged
        Dim rbt As RadioButton = sender
        If rbt.Checked Then
            provDato = rbt.Tag.ToString
            azienda = ""
            If provDato = "azienda" Then
                cboAziende.Visible = True
                ' Setting -1 and then 0 forces SelectedIndexChanged even when the single company
                ' was already selected, so the list reloads for the new source.
                cboAziende.SelectedIndex = -1
                If cboAziende.Items.Count = 1 Then cboAziende.SelectedIndex = 0
            Else
                cboAziende.Visible = False
                ZenvozoForm.CaricaMateriali(grdMat, cat, azienda, provDato, txtFiltro.Text, 0)
            End If
        End If
    End Sub

    Private Sub CboAziende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAziende.SelectedIndexChanged
        If cboAziende.SelectedIndex >= 0 Then
            azienda = cboAziende.SelectedItem.ToString
            ' Unlike the other reloads, this call passes an empty filter rather than
            ' txtFiltro.Text.
            ZenvozoForm.CaricaMateriali(grdMat, cat, azienda, provDato, "", 0)
        End If
    End Sub

    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ' Reloads the material list on every keystroke with the current category, source and
        ' company.
        ZenvozoForm.CaricaMateriali(grdMat, cat, azienda, provDato, txtFiltro.Text, 0)
    End Sub

    ''' <summary>
    ''' Writes the bound row's ID into the row header. GetMateriale reads that header back as the
    ''' record ID, so the header links a grid row to its database record.
    ''' </summary>
    Private Sub GrdMat_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdMat.CellFormatting
        If e.RowIndex >= 0 Then
            ' Recupera la riga
            Dim row As DataGridViewRow = grdMat.Rows(e.RowIndex)

            ' Recupera la DataRowView per accedere al DataRow
            Dim drv As DataRowView = TryCast(row.DataBoundItem, DataRowView)
            If drv Is Nothing Then Return

            ' Recupera il valore della colonna "ID" direttamente dal DataRow
            Dim idValue As String = drv.Row("ID").ToString()

            ' Imposta l'header solo se serve modificarlo
            If row.HeaderCell.Value Is Nothing OrElse row.HeaderCell.Value.ToString() <> idValue Then
                row.HeaderCell.Value = idValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any left-button movement over a row starts a drag whose payload is the row index as an
    ''' Integer. DoDragDrop does not return until the drop ends.
    ''' </summary>
    Private Sub GrdMat_MouseMove(sender As Object, e As MouseEventArgs) Handles grdMat.MouseMove
        'gestisce il Drag & Drop: trasferisce l'indice della riga
        If e.Button = MouseButtons.Left Then
            Dim hitTest As DataGridView.HitTestInfo = grdMat.HitTest(e.X, e.Y)
            If hitTest.RowIndex >= 0 Then
                ' The Copy effect matches what GrdStrati_DragEnter accepts for Integer payloads.
                grdMat.DoDragDrop(hitTest.RowIndex, DragDropEffects.Copy)
            End If
        End If
    End Sub

    Private Sub MnuCopyMat_Click(sender As Object, e As EventArgs) Handles MnuCopyMat.Click
        CopyMateriale()
    End Sub

    ''' <summary>
    ''' Inserts the double-clicked material directly: it copies the material to the clipboard,
    ''' pastes it, then restores the previous clipboard.
    ''' </summary>
    Private Sub GrdMat_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdMat.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' CopyMateriale assigns a new list rather than changing the old one, so appo keeps the
            ' user's earlier clipboard.
            Dim appo As List(Of ClsMateriale) = materiali
            If Not grdMat.Rows(e.RowIndex).Selected Then
                grdMat.ClearSelection()
                grdMat.Rows(e.RowIndex).Selected = True
                grdMat.CurrentCell = grdMat.Rows(e.RowIndex).Cells(Math.Max(0, e.ColumnIndex))
            End If
            Me.CopyMateriale()
            If materiali IsNot Nothing AndAlso materiali.Any Then Me.Paste()
            materiali = appo
        End If
    End Sub

    Private Sub GrdMat_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdMat.CellMouseDown
        If e.RowIndex >= 0 AndAlso e.Button = MouseButtons.Right Then
            If Not grdMat.Rows(e.RowIndex).Selected Then
                grdMat.ClearSelection()
                ' Column 0 (colCat) is hidden, and a hidden cell cannot become the current cell.
                ' The right-click therefore targets column 1 or later.
                Dim col As Integer = Math.Max(1, e.ColumnIndex)
                grdMat.CurrentCell = grdMat.Rows(e.RowIndex).Cells(col)
                grdMat.Rows(e.RowIndex).Selected = True
            End If
            cmsMateriale.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Builds the material list for one grdMat row from the ID in its header. User and company
    ''' sources read every SQLite row with that ID, with nr of 0 or more, in nr order, so one entry
    ''' can give several materials. Other sources read a single row from the general database, also
    ''' filtered by cat and norma.
    ''' </summary>
    Private Function GetMateriale(ByVal rowIndex As Integer) As List(Of ClsMateriale)
        Dim mat As List(Of ClsMateriale) = New List(Of ClsMateriale)

        ' Relies on GrdMat_CellFormatting having already written the ID into this row's header.
        Dim nId As Integer = CType(grdMat.Rows(rowIndex).HeaderCell.Value, Integer)

        If provDato = "ute" Or provDato = "azienda" Then
            'SE È UN MATERIALE 'UTE' LEGGI DA DATABASE UTENTE
            If azienda = "OVER-ALL" Then
                ' For this one company, an information dialog about reflective insulation systems
                ' is shown before the material is loaded.
                MessageBox.Show("- La soluzione di isolamento termico selezionata presuppone la presenza di intercapedini racchiuse tra superfici basso emissive." & vbCrLf &
                        "Il valore di resistenza termica dell'intercapedine dipende dall'emissività delle superfici, dallo spessore dell'intercapedine e dalla direzione di flusso. Alterare queste informazioni comporta una variazione della resistenza termica." &
                         vbCrLf & "- Il materiale isolante 'core' non deve subire modifiche allo spessore previsto in fase di progettazione." &
                         vbCrLf & "Per la corretta posa in opera del sistema selezionato fare sempre riferimento alle schede tecniche/di posa in opera fornite dall'azienda.", "Materiale riflettente", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Dim f As SQLiteDataReader = New SQLiteCommand(String.Format("SELECT * FROM materiali WHERE ID={0} AND nr>=0 ORDER BY nr", nId), ZenvozoIO.connUte).ExecuteReader
            While f.Read
                Dim m As ClsMateriale = New ClsMateriale() 'prepara materiale da associare a riga griglia solo se set di dati utente
                m.Apri(f)
                ' Dynamic characteristics are read from the user database only when Bdina is
                ' positive, keyed by the ID and the row's nr.
                If m.CarDina.Bdina > 0 Then m.CarDina.Apri(ZenvozoIO.connUte, nId, 0, CType(f("nr"), Integer))
                ' bUte is 1 for materials read from the user database and 0 for those read from
                ' the general database.
                m.bUte = 1
                mat.Add(m)
            End While
            f.Close()
        Else
            'SE NON È UNA TABELLA UTENTE LEGGI DA DATABASE GENERALE
            Dim sqlComando As OleDbCommand = New OleDbCommand(String.Format("SELECT * FROM materiali WHERE cat=? AND norma=? AND ID={0}", nId), ZenvozoIO.conn)
            sqlComando.Parameters.AddWithValue("@cat", If(cat, ""))
            sqlComando.Parameters.AddWithValue("@norma", If(provDato, ""))
            Dim sqlread As OleDbDataReader = sqlComando.ExecuteReader
            sqlread.Read()
            Dim m As ClsMateriale = New ClsMateriale() 'prepara materiale da associare a riga griglia
            m.Apri(sqlread)
            m.bUte = 0
            mat.Add(m)
            sqlread.Close()
        End If

        Return mat
    End Function

    ''' <summary>
    ''' Fills the clipboard from the current material row and raises Visualizza with the first
    ''' material, so the parent can show its data.
    ''' </summary>
    Private Sub CopyMateriale()
        If grdMat.CurrentRow Is Nothing Then
            MessageBox.Show("Seleziona il materiale da copiare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Replaces the list object instead of clearing it, so any other reference to the previous
        ' clipboard keeps its contents.
        materiali = GetMateriale(grdMat.CurrentRow.Index)


        ' Visualizza i dati e trasferisci il contenuto degli elementi che costituiscono il materiale
        If materiali IsNot Nothing AndAlso materiali.Any Then RaiseEvent Visualizza(materiali.First())
    End Sub

    ''' <summary>
    ''' While the wall has no layers, draws a grey hint below the rows that are already shown.
    ''' </summary>
    Private Sub GrdStrati_Paint(sender As Object, e As PaintEventArgs) Handles grdStrati.Paint

        ' Nothing is drawn once any layer exists or when no wall is assigned.
        If parete Is Nothing OrElse parete.materiali.Any Then Exit Sub

        Dim g As Graphics = e.Graphics
        Dim txt As String
        txt = String.Format("Trascina qui un materiale dall'elenco {0}oppure fai doppio clic per inserirlo", vbCrLf)

        ' Calcola l'area disponibile per le righe
        Using fnt As New Font("Microsoft Sans Serif", 10, FontStyle.Italic)
            Dim rectRighe As Rectangle
            Dim offsetY As Integer = grdStrati.ColumnHeadersHeight ' parte dopo l'header
            For Each riga As DataGridViewRow In grdStrati.Rows
                If riga.Visible Then offsetY += riga.Height
            Next
            ' Text starts 20 px below the header plus all visible rows. For example, a 60 px
            ' header and two 22 px rows put it at y = 124.
            offsetY += 20
            rectRighe = New Rectangle(0, offsetY, grdStrati.Width, grdStrati.Height - offsetY)

            Using sf As New StringFormat()
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Near
                g.DrawString(txt, fnt, Brushes.Gray, rectRighe, sf)
            End Using
        End Using
    End Sub

    Private Sub GrdStrati_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdStrati.CellMouseEnter
        ' Row 0 and the last row are not layers, so only layer rows get the right-click hint.
        If e.RowIndex > 0 AndAlso e.RowIndex < grdStrati.Rows.Count - 1 AndAlso e.ColumnIndex >= 0 Then
            grdStrati.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = "💡 Fai clic con il tasto destro su uno strato per aprire il menù delle opzioni"
        End If
    End Sub

    Private Sub GrdStrati_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdStrati.CellEndEdit
        ' Handles only the thickness column (2) on layer rows. Row r maps to list index r − 1.
        If e.ColumnIndex = 2 AndAlso e.RowIndex >= 1 AndAlso e.RowIndex <> grdStrati.RowCount - 1 Then
            Dim cella As DataGridViewCell = grdStrati.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim valore As String
            ' The cell value goes through ValCella with bounds 0 and 1000 before it is read back
            ' and parsed.
            ZenvozoForm.ValCella(cella.Value, 0, 1000, 0)
            valore = grdStrati.Rows(e.RowIndex).Cells(2).Value?.ToString
            parete.materiali(e.RowIndex - 1).Spess = ZenvozoUtil.Val(valore)
            ' A full refresh follows, so the new thickness updates the calculation, the grid and
            ' the drawing.
            AggiornaDati()
        End If
    End Sub


    Private Sub GrdStrati_DragEnter(sender As Object, e As DragEventArgs) Handles grdStrati.DragEnter
        ' accetta il trascinamento
        If e.Data.GetDataPresent(GetType(Integer)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Inserts the dragged material at the list position under the drop point. The insertion reuses
    ''' the paste path by swapping the clipboard temporarily.
    ''' </summary>
    Private Sub GrdStrati_DragDrop(sender As Object, e As DragEventArgs) Handles grdStrati.DragDrop
        'elabora il rilascio in griglia strati
        Dim indiceMateriale As Integer
        Dim clientPoint As Point
        Dim hitTestInfo As DataGridView.HitTestInfo
        Dim indice As Integer
        Dim mateAppo As List(Of ClsMateriale)

        If e.Data.GetDataPresent(GetType(Integer)) Then

            indiceMateriale = CType(e.Data.GetData(GetType(Integer)), Integer)

            ' Individua la posizione del rilascio in coordinate della griglia
            clientPoint = grdStrati.PointToClient(New Point(e.X, e.Y))
            hitTestInfo = grdStrati.HitTest(clientPoint.X, clientPoint.Y)
            indice = hitTestInfo.RowIndex

            ' Calcola l'indice dell'array dei materiali:
            ' Le righe della grid partono dallo 0 (intestazione + strato interno sup.) contro lo 1 dell'array
            If indice = -1 OrElse indice > parete.materiali.Count OrElse Not parete.materiali.Any Then
                indice = parete.materiali.Count
            ElseIf indice >= 1 AndAlso indice <= parete.materiali.Count Then
                indice -= 1
            Else
                Exit Sub
            End If

            ' Carica nella variabile la riga relativa al materiale selezionato:
            ' sarà la variabile appunto ad essere inserita in quella posizione
            mateAppo = GetMateriale(indiceMateriale)

            ' Salva il contenuto della variabile di supporto in 'appo', sostituiscilo con il
            ' contenuto della riga selezionata e inseriscila in corrispondenza dell'evento 'drop'
            Dim appo As List(Of ClsMateriale) = materiali
            ' AggiungiStrato and SelezionaNuovi both read materiali, so it holds the dropped
            ' material only while they run.
            materiali = mateAppo
            AggiungiStrato(indice)
            AggiornaDati()
            RaiseEvent AggiornaNodo()
            SelezionaNuovi(indice, materiali.Count)
            materiali = appo
        End If
    End Sub

    Private Sub GrdStrati_DragOver(sender As Object, e As DragEventArgs) Handles grdStrati.DragOver
        If e.Data.GetDataPresent(GetType(Integer)) Then
            ' Converte la posizione del mouse in coordinate griglia
            Dim clientPoint As Point = grdStrati.PointToClient(New Point(e.X, e.Y))
            Dim hitTestInfo As DataGridView.HitTestInfo = grdStrati.HitTest(clientPoint.X, clientPoint.Y)
            Dim indRow As Integer = hitTestInfo.RowIndex

            ' Se non è la prima riga ->
            If Not parete.materiali.Any OrElse indRow >= 1 OrElse indRow = -1 Then
                e.Effect = DragDropEffects.Copy

                ' Evidenzia dinamicamente lo "snap point"
                If indRow >= 1 AndAlso indRow <= parete.materiali.Count Then
                    ' Moving the current cell onto the hovered layer marks the insertion point.
                    ' The handler is detached so hovering does not change indiciSel or redraw.
                    RemoveHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
                    grdStrati.CurrentCell = grdStrati.Rows(indRow).Cells(2)
                    AddHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub GrdStrati_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdStrati.CellMouseDown
        ' Right-clicks on layer rows only. A cell that is already selected keeps the existing
        ' multi-row selection, so the menu acts on all of it.
        If e.RowIndex >= 1 AndAlso e.RowIndex <= parete.materiali.Count AndAlso e.Button = MouseButtons.Right Then
            Dim col As Integer = Math.Max(0, e.ColumnIndex)
            Dim cell As DataGridViewCell = grdStrati.Rows(e.RowIndex).Cells(col)

            If Not cell.Selected Then
                grdStrati.ClearSelection()
                grdStrati.Rows(e.RowIndex).Selected = True
                grdStrati.CurrentCell = cell
            End If
            cmsStrato.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Commits any pending edit, then rebuilds indiciSel from the selected cells and redraws the
    ''' highlights.
    ''' </summary>
    Private Sub GrdStrati_SelectionChanged(sender As Object, e As EventArgs) Handles grdStrati.SelectionChanged
        'SALVA GLI INDICI di riga selezionati

        ' chiudi eventualmente la modifica da cella in corso
        If grdStrati.IsCurrentCellInEditMode Then
            ' CellEndEdit is detached so committing here does not start the thickness update and
            ' grid reload from inside a selection change.
            RemoveHandler grdStrati.CellEndEdit, AddressOf GrdStrati_CellEndEdit
            grdStrati.EndEdit()
            AddHandler grdStrati.CellEndEdit, AddressOf GrdStrati_CellEndEdit
        End If

        'raccoglie gli indici di riga selezionati ordinati
        indiciSel.Clear()
        Dim selRows As List(Of Integer)
        If grdStrati.SelectedCells.Count > 0 Then
            ' Uses selected cells rather than selected rows, so a partly selected row still
            ' counts. Row numbers are de-duplicated and sorted.
            selRows = grdStrati.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.RowIndex).Distinct().OrderBy(Function(idx) idx).ToList()
            For Each idxR As Integer In selRows
                ' Keeps only layer rows and converts each to a list index. For example, selected
                ' rows {0,2,3} in a 5-row grid give indiciSel {1,2}.
                If idxR > 0 AndAlso idxR < grdStrati.Rows.Count - 1 Then indiciSel.Add(idxR - 1)
            Next
        End If

        ' indSel becomes the last selected layer. The drawing uses it as the Shift-click anchor
        ' and as the layer to drag.
        If indiciSel.Any Then indSel = indiciSel.Last Else indSel = -1

        ' Aggiorna il grafico
        AggiornaGrafico()

    End Sub

    Private Sub BtnSu_Click(sender As Object, e As EventArgs) Handles btnSu.Click
        Sposta(-1)
    End Sub

    Private Sub BtnGiu_Click(sender As Object, e As EventArgs) Handles btnGiu.Click
        Sposta(1)
    End Sub

    ''' <summary>
    ''' Swaps the current layer with its neighbour (delta −1 is up, +1 is down). Only the two
    ''' affected rows are rewritten instead of reloading the grid, then the wall is recalculated.
    ''' </summary>
    Private Sub Sposta(delta As Integer)

        If Not parete.materiali.Any OrElse grdStrati.CurrentCell Is Nothing Then Exit Sub

        Dim indexOrigine As Integer = grdStrati.CurrentCell.RowIndex - 1 'indice sorgente nell'array
        Dim indexDestinazione As Integer = indexOrigine + delta 'indice destinazione nell'array

        ' Moving the first layer up or the last layer down does nothing.
        If indexOrigine < 0 OrElse indexOrigine > parete.materiali.Count - 1 OrElse indexDestinazione < 0 OrElse indexDestinazione > parete.materiali.Count - 1 Then Exit Sub

        Dim mat1 As ClsMateriale = parete.materiali.Item(indexOrigine)
        Dim mat2 As ClsMateriale = parete.materiali(indexDestinazione)
        Dim nr As Integer = parete.materiali.IndexOf(mat1)
        Dim nrDest As Integer = parete.materiali.IndexOf(mat2)

        parete.materiali(nr) = mat2
        parete.materiali(nrDest) = mat1

        ' Grid rows are list index + 1. Selecting the destination row fires SelectionChanged,
        ' which updates indiciSel and the drawing.
        parete.ScriviRigaStrato(grdStrati, indexOrigine + 1)
        parete.ScriviRigaStrato(grdStrati, indexDestinazione + 1)

        grdStrati.ClearSelection()
        grdStrati.Rows(indexDestinazione + 1).Selected = True
        grdStrati.CurrentCell = grdStrati.Rows(indexDestinazione + 1).Cells(1)

        parete.Calcola()

        RaiseEvent AggiornaRisultati()
    End Sub

    Private Sub MnuCopy_Click(sender As Object, e As EventArgs) Handles MnuCopy.Click
        CopyStrato()
    End Sub

    ''' <summary>
    ''' Clones the selected layers into the clipboard in list order. It shows the last INA or PCM
    ''' layer among them, or clears the display with Nothing when there is none.
    ''' </summary>
    Private Sub CopyStrato()
        Dim nr As Integer

        ' Verifica che ci sia un indice valido
        If Not indiciSel.Any Then
            MessageBox.Show("Seleziona almeno uno strato della struttura da copiare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Copia tutti gli strati selezionati
        materiali.Clear()
        For Each idx As Integer In indiciSel
            ' Cloned, so later edits to the wall's layers do not change what was copied.
            materiali.Add(parete.materiali(idx).Clone())
        Next
        ' Trova l'ultimo materiale "INA" o "PCM", oppure un materiale normale
        nr = materiali.FindLastIndex(Function(x) (x.cat = "INA" OrElse x.cat = "PCM"))

        If nr < 0 Then
            RaiseEvent Visualizza(Nothing)
            Exit Sub
        End If

        RaiseEvent Visualizza(materiali(nr))
    End Sub

    ''' <summary>
    ''' Inserts clones of all clipboard materials one after another, starting at list index nr,
    ''' keeping their order. For example, nr = 2 with clipboard [A,B] puts A at 2 and B at 3. A
    ''' cancel from SetINA stops the loop and leaves earlier insertions in place.
    ''' </summary>
    Private Sub AggiungiStrato(nr As Integer)
        'Permette l'inserimento in posizione diversa dall'ultima dell'array
        For Each m As ClsMateriale In materiali
            If m.cat = "INA" Then
                ' The orientation is set on the clipboard object before cloning, so both the clone
                ' and the clipboard carry the wall's orientation.
                m.Orient = parete.Orient

                Dim cancel As Boolean = False
                RaiseEvent SetINA(m, cancel)
                If cancel Then Exit Sub

            End If
            ' Cloning lets the same clipboard be pasted again without two layers sharing one
            ' instance.
            parete.materiali.Insert(nr, m.Clone)
            nr += 1
        Next
    End Sub

    ''' <summary>
    ''' Selects the count layers inserted at list index start. If one of them has zero thickness, it
    ''' first opens the first such thickness cell and selects the new rows only after that edit
    ''' ends.
    ''' </summary>
    Private Sub SelezionaNuovi(start As Integer, count As Integer)

        If grdStrati.Rows.Count = 0 Then Exit Sub

        RemoveHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
        grdStrati.ClearSelection()

        Dim firstDataRow As Integer = start + 1 ' +1 per intestazione

        ' Cerca il primo spessore 0 tra gli appena inseriti
        Dim targetCell As DataGridViewCell = Nothing
        For i As Integer = 0 To count - 1
            Dim rowIdx As Integer = firstDataRow + i
            If rowIdx > 0 AndAlso rowIdx < grdStrati.Rows.Count - 1 Then
                ' Considera la riga come "target" se appena inserita ha spessore 0
                If parete.materiali(start + i).Spess = 0 AndAlso targetCell Is Nothing Then
                    targetCell = grdStrati.Rows(rowIdx).Cells(2)
                End If
            End If
        Next

        ' Avvia edit immediata se trovato
        If targetCell IsNot Nothing Then
            targetCell.Selected = True
            grdStrati.CurrentCell = targetCell
            ' Focus makes the editing control started below receive the user's typing.
            grdStrati.Focus()  ' assicura che la griglia riceva input

            ' Aggiungi handler una sola volta
            Dim handler As DataGridViewCellEventHandler = Nothing
            ' A one-shot handler that removes itself on the first thickness edit end.
            ' GrdStrati_CellEndEdit was wired first through Handles, so it runs before this one
            ' and has already stored the value and reloaded the grid.
            handler = Sub(sender, e)
                          If e.ColumnIndex = 2 Then
                              RemoveHandler grdStrati.CellEndEdit, handler
                              ' Selecting several rows would fire SelectionChanged once per row.
                              ' Detaching it lets the explicit call rebuild indiciSel once.
                              RemoveHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
                              grdStrati.ClearSelection()

                              ' Seleziona solo le righe appena inserite
                              For j As Integer = 0 To count - 1
                                  Dim rowIdx As Integer = firstDataRow + j
                                  If rowIdx > 0 AndAlso rowIdx < grdStrati.Rows.Count - 1 Then
                                      grdStrati.Rows(rowIdx).Selected = True
                                  End If
                              Next
                              AddHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
                              GrdStrati_SelectionChanged(Nothing, Nothing)
                          End If
                      End Sub
            ' SelectionChanged stays detached from the start of this method until this handler
            ' runs, so selection changes in between do not update indiciSel.
            AddHandler grdStrati.CellEndEdit, handler

            grdStrati.BeginEdit(True)

        Else

            ' Nessuno spessore 0 trovato: comportamento standard
            For k As Integer = 0 To count - 1
                ' With no zero thickness, all new rows are selected and the first one's thickness
                ' cell becomes current.
                Dim idx As Integer = firstDataRow + k
                If idx > 0 AndAlso idx < grdStrati.Rows.Count - 1 Then
                    grdStrati.Rows(idx).Selected = True
                End If
            Next
            If firstDataRow > 0 AndAlso firstDataRow < grdStrati.Rows.Count - 1 Then grdStrati.CurrentCell = grdStrati.Rows(firstDataRow).Cells(2)
            AddHandler grdStrati.SelectionChanged, AddressOf GrdStrati_SelectionChanged
            GrdStrati_SelectionChanged(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Maps the clicked point to a layer with PointToIndex and applies list-style selection: plain
    ''' click, Shift range from the anchor, or Ctrl toggle. A left click then starts a drag; a right
    ''' click opens the layer menu.
    ''' </summary>
    Private Sub PicOverlay_MouseDown(sender As Object, e As MouseEventArgs) Handles picOverlay.MouseDown
        Dim ind As Integer = parete.PointToIndex(e.Location)
        If ind < 0 OrElse ind >= parete.materiali.Count Then Exit Sub

        ' Here CellEndEdit stays attached, so a typed thickness is stored and the grid reloaded
        ' before the selection changes.
        If grdStrati.IsCurrentCellInEditMode Then grdStrati.EndEdit()

        Dim grdRow As Integer = ind + 1
        If e.Button = MouseButtons.Left Then
            ' The anchor is the previous indSel, captured before this click replaces it.
            Dim anchor As Integer = indSel

            ' SHIFT: range rispetto all'anchor
            If Control.ModifierKeys = Keys.Shift AndAlso anchor <> -1 Then
                grdStrati.ClearSelection()
                grdStrati.CurrentCell = grdStrati.Rows(grdRow).Cells(0)
                ' For example, an anchor of 1 and a click on layer 4 selects list indices 1 to 4,
                ' which are grid rows 2 to 5.
                Dim a = Math.Min(anchor, ind)
                Dim b = Math.Max(anchor, ind)
                For r As Integer = a To b
                    grdStrati.Rows(r + 1).Selected = True
                Next

                ' CTRL: toggle
            ElseIf Control.ModifierKeys = Keys.Control Then
                ' Ctrl flips only this row and leaves the current cell where it was.
                grdStrati.Rows(grdRow).Selected = Not grdStrati.Rows(grdRow).Selected

                ' CLICK semplice: nuovo anchor (reset selezione)
            Else
                grdStrati.ClearSelection()
                grdStrati.CurrentCell = grdStrati.Rows(grdRow).Cells(0)
                grdStrati.Rows(grdRow).Selected = True
            End If

            ' SEMPRE aggiorna l'anchor, anche su shift/ctrl
            indSel = ind
            ' The drop slot starts at the clicked layer. A click without movement therefore ends
            ' with no reordering.
            indEnd = indSel


            ' Avvia il drag
            isDragging = True
            ' Salva lo sfondo del grafico normale
            bmpSfondoDrag = New Bitmap(picOverlay.Width, picOverlay.Height)
            ' The background is drawn once at drag start, passing indSel. MouseMove copies it
            ' instead of redrawing the whole wall on every move.
            Using g As Graphics = Graphics.FromImage(bmpSfondoDrag)
                parete.GraficoDiretto(g, picGraf.Width, picGraf.Height, indSel)
            End Using
        ElseIf e.Button = MouseButtons.Right Then
            If Not grdStrati.Rows(grdRow).Selected Then
                grdStrati.ClearSelection()
                grdStrati.CurrentCell = grdStrati.Rows(grdRow).Cells(0)
                grdStrati.Rows(grdRow).Selected = True
            End If
            indSel = ind
            ' The menu is positioned in overlay coordinates at the click point.
            cmsStrato.Show(picOverlay, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' While dragging, rebuilds the overlay from a copy of the background. It adds a red line at
    ''' the insertion slot and the dragged layer centred on the cursor.
    ''' </summary>
    Private Sub PicOverlay_MouseMove(sender As Object, e As MouseEventArgs) Handles picOverlay.MouseMove
        If Not isDragging Then
            picOverlay.Cursor = Cursors.Default
            Exit Sub
        End If

        ' determina il cursore in base all'orientamento del grafico
        If parete.Orient > 0 Then picOverlay.Cursor = Cursors.VSplit Else picOverlay.Cursor = Cursors.HSplit

        ' Aggiorna la posizione di rilascio
        indEnd = parete.DropIndex(e.Location)

        ' Copia lo sfondo originario
        Dim bmpTemp As Bitmap
        ' A fresh copy each time keeps the saved background free of earlier lines and ghosts.
        bmpTemp = New Bitmap(bmpSfondoDrag)

        ' Disegna sul bitmap temporaneo la linea di rilascio e lo strato trascinato
        Using g As Graphics = Graphics.FromImage(bmpTemp)

            Using pen As New Pen(Color.Red, 3)
                ' stratiBounds holds the layer rectangles from the last drawing. The first
                ' rectangle supplies the line's extent across the wall.
                Dim boundsPrimo As RectangleF = parete.stratiBounds.First()
                Dim boundsUltimo As RectangleF = parete.stratiBounds.Last()
                If parete.Orient > 0 Then
                    ' asse verticale (orientamento sinistra/destra)
                    Dim xLine As Single
                    ' DropIndex gives a slot from 0 to Count. Slot k draws at the leading edge of
                    ' layer k, and slot Count draws at the trailing edge of the last layer. For
                    ' example, with 3 layers, slot 2 draws at the left edge of the third layer.
                    If indEnd = 0 Then
                        xLine = boundsPrimo.Left
                    ElseIf indEnd < parete.stratiBounds.Count Then
                        xLine = parete.stratiBounds(indEnd).Left
                    Else
                        xLine = boundsUltimo.Right
                    End If
                    g.DrawLine(pen, xLine, boundsPrimo.Top, xLine, boundsPrimo.Bottom)
                Else
                    ' asse orizzontale (orientamento alto/basso)
                    Dim yLine As Single
                    If indEnd = 0 Then
                        yLine = boundsPrimo.Top
                    ElseIf indEnd < parete.stratiBounds.Count Then
                        yLine = parete.stratiBounds(indEnd).Top
                    Else
                        yLine = boundsUltimo.Bottom
                    End If
                    g.DrawLine(pen, boundsPrimo.Left, yLine, boundsPrimo.Right, yLine)
                End If
            End Using


            ' Dimensioni dello strato trascinato
            Dim w As Single = parete.stratiBounds(indSel).Width
            ' The ghost has the dragged layer's size, with its top-left corner at (X − w/2, Y −
            ' h/2), so the cursor sits at its centre.
            Dim h As Single = parete.stratiBounds(indSel).Height

            ' Disegna il materiale
            parete.DisegnaMateriale(g, e.X - w / 2, e.Y - h / 2, w, h, parete.materiali(indSel))
            ' Evidenzia il contorno dello strato trascinato
            g.DrawRectangle(Pens.Blue, e.X - w / 2, e.Y - h / 2, w, h)
        End Using

        ' Aggiorna la PictureBox overlay
        Dim oldImg As Image = picOverlay.Image
        ' The image is swapped before the old one is disposed, so only one temporary bitmap is
        ' alive at a time.
        picOverlay.Image = bmpTemp
        oldImg?.Dispose()
    End Sub

    ''' <summary>
    ''' Converts the drop slot into a list index and moves the layer. Removing it first shifts later
    ''' positions down by one, hence the −1 for downward moves. For example, [A,B,C,D] dragging A to
    ''' slot 3 gives newIndex 2 and [B,C,A,D]. Slot 1 gives newIndex 0, so nothing moves.
    ''' </summary>
    Private Sub PicOverlay_MouseUp(sender As Object, e As MouseEventArgs) Handles picOverlay.MouseUp
        If Not isDragging Then Exit Sub
        Dim leggero As Boolean = False
        Dim ind As Integer = indSel

        ' Calcola nuovo indice in base a indSel e indEnd
        If indSel >= 0 AndAlso indEnd >= 0 Then
            Dim newIndex = indEnd
            If indSel < newIndex Then newIndex -= 1
            If indSel <> newIndex Then
                Dim m As ClsMateriale = parete.materiali(indSel)
                parete.materiali.RemoveAt(indSel)
                parete.materiali.Insert(newIndex, m)
                ind = newIndex
                leggero = True
            End If
        End If

        ' Reset stato
        isDragging = False
        ' Clearing the overlay makes the plain drawing underneath visible again.
        picOverlay.Image?.Dispose()
        picOverlay.Image = Nothing
        bmpSfondoDrag?.Dispose()
        bmpSfondoDrag = Nothing
        ' After a move, AggiornaDati first reselects the old indices, then the moved layer's row
        ' is selected in their place. Without a move, only the highlights are redrawn.
        If leggero Then
            AggiornaDati()
            If ind + 1 < grdStrati.Rows.Count Then
                grdStrati.ClearSelection()
                grdStrati.CurrentCell = grdStrati.Rows(ind + 1).Cells(0)
                grdStrati.Rows(ind + 1).Selected = True
            End If
        Else
            AggiornaGrafico()
        End If

    End Sub

    ''' <summary>
    ''' Redraws the wall into picGraf and outlines each selected layer. The outlines use
    ''' stratiBounds produced by that drawing.
    ''' </summary>
    Private Sub AggiornaGrafico()
        ' Disegna il grafico standard
        parete.Grafico(picGraf)

        ' Disegna tutte le evidenziazioni
        If indiciSel.Any Then
            ' Draws directly onto the image that Grafico just produced. Indices outside
            ' stratiBounds are skipped.
            Using g As Graphics = Graphics.FromImage(picGraf.Image)
                For Each nr As Integer In indiciSel
                    If nr >= 0 AndAlso nr < parete.stratiBounds.Count Then
                        parete.EvidenziaStrato(g, parete.stratiBounds(nr))
                    End If
                Next
            End Using
        End If

        ' Forza il ridisegno del grafico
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
    ''' Inserts the clipboard at the last selected index, which puts it before that layer; with no
    ''' selection it appends. For example, selection {1,3} inserts at 3. The new rows are then
    ''' selected, or the first zero thickness among them is edited.
    ''' </summary>
    Private Sub Paste()
        Dim nInsert As Integer
        If materiali Is Nothing OrElse Not materiali.Any Then
            MessageBox.Show("Nessun elemento copiato", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' 1) determina la posizione di inserimento
        If indiciSel.Any Then
            nInsert = indiciSel.Last
            AggiungiStrato(nInsert)
        Else
            nInsert = parete.materiali.Count
            AggiungiStrato(nInsert)
        End If

        ' 2) aggiorna dati e selezione
        AggiornaDati()
        RaiseEvent AggiornaNodo()

        ' 3) seleziona e avvia edit sul primo spessore INA appena inserito
        SelezionaNuovi(nInsert, materiali.Count)
    End Sub

    ''' <summary>
    ''' Replaces the selected layers with the clipboard, inserted where the first selected layer
    ''' was.
    ''' </summary>
    Private Sub Swap()
        Dim nInsert As Integer
        If materiali Is Nothing OrElse Not materiali.Any Then
            MessageBox.Show("Nessun elemento copiato", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not indiciSel.Any Then
            MessageBox.Show("Seleziona almeno uno strato della struttura da sostituire", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Removing from the highest index down keeps the lower indices valid. For example,
        ' [A,B,C,D,E] with {1,3} becomes [A,C,E], and the clipboard X is inserted at 1, giving
        ' [A,X,C,E].
        For Each mat As Integer In indiciSel.OrderByDescending(Function(x) x)
            parete.materiali.RemoveAt(mat)
        Next

        ' 1) Determina posizione d’inserimento
        nInsert = indiciSel.Min
        AggiungiStrato(nInsert)
        ' 2) Aggiorna dati e selezione
        AggiornaDati()
        RaiseEvent AggiornaNodo()

        ' 3) seleziona e avvia edit sul primo spessore appena inserito
        SelezionaNuovi(nInsert, materiali.Count)
    End Sub

    ''' <summary>
    ''' Appends clones of the selected layers at the end in selection order, then selects the
    ''' clones. For example, 5 layers with selection {0,2} gives 7 layers and SelezionaNuovi(5, 2).
    ''' </summary>
    Private Sub Two()
        If Not indiciSel.Any Then
            MessageBox.Show("Seleziona almeno uno strato della struttura da duplicare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Duplica inserendo tutti i cloni in coda
        For Each i As Integer In indiciSel
            parete.materiali.Add(parete.materiali(i).Clone)
        Next

        AggiornaDati()
        RaiseEvent AggiornaNodo()
        SelezionaNuovi(parete.materiali.Count - indiciSel.Count, indiciSel.Count)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, naming the layer when only one is selected. It then deletes from the
    ''' highest index down so lower indices stay valid.
    ''' </summary>
    Private Sub Bin()

        If Not indiciSel.Any Then
            MessageBox.Show("Seleziona almeno uno strato della struttura da eliminare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim msgResult As DialogResult
        If indiciSel.Count = 1 Then
            msgResult = MessageBox.Show($"Eliminare '{parete.materiali(indiciSel.First).Descr}'?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            msgResult = MessageBox.Show("Eliminare gli strati della struttura selezionati?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If

        If msgResult = DialogResult.No Then Exit Sub
        For Each mat As Integer In indiciSel.OrderByDescending(Function(x) x)
            parete.materiali.RemoveAt(mat)
        Next

        ' AggiornaDati reselects whichever old indices still fall inside the shorter list.
        AggiornaDati()
        RaiseEvent AggiornaNodo()

    End Sub

    Private Sub BtnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Copy()
    End Sub

    ''' <summary>
    ''' Decides what Ctrl+C and the copy button copy. Selected layers win when the layer grid was
    ''' focused last; otherwise a selected material wins; then layers; otherwise a warning is shown.
    ''' </summary>
    Private Sub Copy()
        Dim hasMat As Boolean = grdMat.SelectedCells.Count > 0
        Dim hasStrato As Boolean = indiciSel.Any

        ' Se l’ultimo grid è grdStrati, tratta prima gli strati
        If lastGrid Is grdStrati Then
            If hasStrato Then
                CopyStrato()
                Exit Sub
            End If
        End If

        ' Altrimenti, se c’è un materiale selezionato, copia quello
        If hasMat Then
            CopyMateriale()
            Exit Sub
        End If

        ' Se non c’è materiale ma ci sono strati, copia strati
        If hasStrato Then
            CopyStrato()
            Exit Sub
        End If

        ' Nessuna selezione valida: avvisa l’utente
        MessageBox.Show("Seleziona un materiale o almeno uno strato della struttura da copiare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub Grid_Enter(sender As Object, e As EventArgs) Handles grdMat.Enter, grdStrati.Enter
        ' Records which grid took focus last, for Copy's priority.
        lastGrid = DirectCast(sender, DataGridView)
    End Sub

    ''' <summary>
    ''' Routes the editing shortcuts to this control's operations. While a thickness cell is being
    ''' edited, every key goes to the default handling so the text box gets Ctrl+C, Ctrl+V and
    ''' Delete.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If grdStrati.IsCurrentCellInEditMode Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

        ' Gestione dei tasti:
        '   - ctrl + C  → Copy
        '   - ctrl + V  → Paste
        '   - ctrl + H  → Swap
        '   - ctrl + D  → Two
        '   - Canc (Delete) → Bin
        Select Case keyData
            ' Ctrl+C, Ctrl+V and Ctrl+H are always consumed, even without a selection, in which
            ' case the operation shows its own warning.
            Case Keys.Control Or Keys.C
                Copy()
                Return True
            Case Keys.Control Or Keys.V
                Paste()
                Return True
            Case Keys.Control Or Keys.H
                Swap()
                Return True
            Case Keys.Control Or Keys.D
                ' Ctrl+D and Delete are consumed only when layers are selected. Otherwise they
                ' fall through to the default key handling.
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
