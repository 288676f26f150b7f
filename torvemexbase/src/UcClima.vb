' A user control that shows the monthly climate table held in Prog.Clima.Mesi in grid grdIrr and
' lets the user edit it. On load the grid's fixed columns are bound to the record properties, and
' once binding completes row 0 is hidden while rows 1 to 12 are labelled with Mese(m). Typed input
' is parsed as an absolute number or a relative operation, and the result is also copied to the
' other selected cells. Ctrl+V pastes one value over a selection or a tab-separated block anchored
' at its top-left cell. Any change in column 0 of a visible row raises CalcGG.
Imports System.ComponentModel, System.Globalization

Public Class UcClima
    ''' <summary>
    ''' Evento innescato se cambiata cella che determina Ngg
    ''' </summary>
    Public Event CalcGG As EventHandler
#Region "Form Events"
    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Caricamento controllo
    ''' </summary>
    Private Sub UcClima_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In the designer the data binding is skipped entirely.
        If LicenseManager.UsageMode = LicenseUsageMode.Designtime Then Exit Sub
        ' With no climate data the grid is left unbound.
        If Prog Is Nothing OrElse Prog.Clima Is Nothing Then Exit Sub
        ColControlli(Me.Controls)
        ' Columns are bound by position, so the designer grid needs at least 14 columns in exactly
        ' this order; reordering them would bind the wrong properties.
        With grdIrr
            .AutoGenerateColumns = False
            .DataSource = Prog.Clima.Mesi
            .Columns(0).DataPropertyName = "Te" '====> Temperatura.
            .Columns(1).DataPropertyName = "Press" '====> Pressione parziale vapore.
            .Columns(2).DataPropertyName = "Urel" '====> umidità relativa [%];
            ' Columns 3 to 11 map to Irr0 to Irr8; for example column 5 gets Irr2.
            For i = 3 To 11 '====> Irradiazione orizzontale; S; SE, E, NE, N, NO, O, SO [kWh/m2].
                .Columns(i).DataPropertyName = $"Irr{i - 3}"
            Next
            .Columns(12).DataPropertyName = "IrrDiff" '====> Irradiazione diffusa
            .Columns(13).DataPropertyName = "Tsky" '====> Temperatura fittizia della volta celeste.
        End With
    End Sub

#End Region


    Private Sub GrdIrr_ReadOnlyChanged(sender As Object, e As EventArgs) Handles grdIrr.ReadOnlyChanged
        ' Editable grids turn light yellow and read-only ones white.
        Dim c = If(grdIrr.ReadOnly, Color.White, Color.LightYellow) ' sfondo in funzione della disponibilita' alla modifica
        grdIrr.DefaultCellStyle.BackColor = c
        ' Each cell's own style overrides DefaultCellStyle, so every existing cell has to be
        ' recoloured as well.
        For Each r As DataGridViewRow In grdIrr.Rows
            For Each cl As DataGridViewCell In r.Cells
                cl.Style.BackColor = c
            Next
        Next
    End Sub

    Private Sub GrdIrr_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) _
        Handles grdIrr.DataBindingComplete
        If grdIrr.Rows.Count = 0 OrElse grdIrr.Columns.Count = 0 Then Exit Sub
        ' The current cell is moved to row 1 before row 0 is hidden, because the grid refuses to
        ' hide the row that holds the current cell.
        grdIrr.CurrentCell = grdIrr.Rows(1).Cells(0)
        grdIrr.Rows(0).Visible = False
        ' The guard skips labels for months that have no row when the list has fewer than 13
        ' items.
        For m = 1 To 12
            If m < grdIrr.Rows.Count Then
                grdIrr.Rows(m).HeaderCell.Value = Mese(m)
            End If
        Next
        If grdIrr.Focused = False Then grdIrr.CurrentCell = Nothing ' serve a evitare che cella corrente venga
        ' evidenziata col colore di selezione se viene gestito
        ' un qualche evento del form in cui si trova il controllo
    End Sub


    Private Sub GrdIrr_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) _
        Handles grdIrr.CellParsing
        ' A negative row index is the header.
        If e.RowIndex < 0 Then Exit Sub ' intestazione
        Dim num As Double
        ' Only Double-typed columns are handled here; other columns use the grid's default
        ' parsing.
        If e.DesiredType.Name = "Double" Then
            ' The decimal comma becomes a dot so the invariant culture reads "3,5" as 3.5.
            Dim valoreString As String = e.Value.ToString().Trim().Replace(",", ".")
            Try
                ' caso 1: input relativo tipo "+5", "-3", "*2", "/4"
                Dim op = valoreString.FirstOrDefault()
                Dim delta As Double
                ' A leading sign counts as an operator, so "-3" on a cell holding 10 gives 7, not
                ' -3; the rest of the text must parse, so "+" alone falls through to absolute
                ' parsing.
                If "+-*/".Contains(op) AndAlso valoreString.Length > 1 AndAlso
                    Double.TryParse(valoreString.Substring(1), Globalization.NumberStyles.Any,
                        CultureInfo.InvariantCulture, delta) Then
                    ' A cell whose current value is not numeric is treated as 0.
                    Dim v0 = If(IsNumeric(grdIrr.Rows(e.RowIndex).Cells(e.ColumnIndex).Value),
                        Convert.ToDouble(grdIrr.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), 0)

                    Select Case op
                        Case "+"c : num = v0 + delta
                        Case "-"c : num = v0 - delta
                        Case "*"c : num = v0 * delta
                        ' Division by zero yields 0 instead of infinity.
                        Case "/"c : num = If(delta <> 0, v0 / delta, 0)
                    End Select
                    e.Value = num
                    ' The converted value is committed without the grid's own conversion.
                    e.ParsingApplied = True ' << evita il classico messaggio "testo non valido"
                    ' altre celle selezionate ;
                    If grdIrr.SelectedCells.Count > 1 Then
                        ' ====== 2) Batch update: applica stessa operazione relativa alle celle selezionate
                        Dim toUpdate As New List(Of DataGridViewCell)()
                        Dim updatedValues As New List(Of Double)()

                        ' The edited cell is skipped because it gets its value through e.Value;
                        ' each other cell applies the operation to its own value, so "*2" over
                        ' cells holding 10 and 20 gives 20 and 40.
                        For Each cell As DataGridViewCell In grdIrr.SelectedCells
                            If cell.ReadOnly OrElse (cell.RowIndex = e.RowIndex AndAlso cell.ColumnIndex = e.ColumnIndex) Then _
                                Continue For

                            Dim v = If(IsNumeric(cell.Value), Convert.ToDouble(cell.Value), 0)

                            Dim newV = v
                            Select Case op
                                Case "+"c : newV += delta
                                Case "-"c : newV -= delta
                                Case "*"c : newV *= delta
                                Case "/"c : newV = If(delta <> 0, v / delta, 0)
                            End Select

                            toUpdate.Add(cell)
                            updatedValues.Add(newV)
                        Next

                        ' The writes are queued to run after this handler returns, so the commit
                        ' of the cell being edited finishes first.
                        BeginInvoke(Sub()
                                        For i = 0 To toUpdate.Count - 1
                                            toUpdate(i).Value = updatedValues(i)
                                        Next
                                    End Sub)
                    End If
                    ' Leaving here keeps the text from being parsed again as an absolute number.
                    Exit Sub
                End If

                ' caso 2: input assoluto cioè numero (es. "5", "10.2", "3,5"
                If Double.TryParse(valoreString, Globalization.NumberStyles.Any,
                    CultureInfo.InvariantCulture, num) Then
                    ' Absolute case: "10.2" or "3,5" is stored as it stands.
                    e.Value = num
                    e.ParsingApplied = True ' << evita il classico messaggio "testo non valido"

                    ' altre celle selezionate ;
                    If grdIrr.SelectedCells.Count > 1 Then
                        ' ====== 2) Batch update: applica stesso valore alle celle selezionate
                        Dim toUpdate As New List(Of DataGridViewCell)

                        ' The same skip rules apply: the edited cell and read-only cells are left
                        ' out.
                        For Each cell As DataGridViewCell In grdIrr.SelectedCells
                            If cell.ReadOnly OrElse (cell.RowIndex = e.RowIndex AndAlso cell.ColumnIndex = e.ColumnIndex) _
                                Then Continue For

                            toUpdate.Add(cell)
                        Next

                        ' Every collected cell receives the same value, written after the current
                        ' edit is committed.
                        BeginInvoke(Sub()
                                        For Each cell As DataGridViewCell In toUpdate
                                            cell.Value = num
                                        Next
                                    End Sub)
                    End If
                Else
                    ' Unparsable text is left to default parsing, which can end in DataError.
                    e.ParsingApplied = False
                End If

            Catch ex As Exception
                ' On any exception during parsing, the text is also handed back to default
                ' parsing.
                e.ParsingApplied = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' After the warning the error is cancelled, the cell is forced to 0 and any pending edit is
    ''' discarded.
    ''' </summary>
    Private Sub GrdIrr_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdIrr.DataError
        MessageBox.Show("Inserisci un valore numerico")
        e.Cancel = True
        grdIrr.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
        If grdIrr.IsCurrentCellDirty Then grdIrr.CancelEdit()
    End Sub

    Private Sub GrdIrr_KeyDown(sender As Object, e As KeyEventArgs) Handles grdIrr.KeyDown
        ' Only Ctrl+V on an editable grid is handled; every other key keeps its normal behaviour.
        If grdIrr.ReadOnly OrElse Not e.Control OrElse Not e.KeyCode = Keys.V Then Exit Sub

        Try
            ' Values are collected first and keyed by cell, so each cell is written once, in one
            ' deferred pass.
            Dim pastedItems As New Dictionary(Of DataGridViewCell, Double)
            Dim txt As String = Clipboard.GetText()
            If String.IsNullOrEmpty(txt) Then Exit Sub

            ' evita paste durante editing diretto
            If grdIrr.IsCurrentCellInEditMode Then Exit Sub

            ' solo se selezione attiva
            If grdIrr.SelectedCells.Count = 0 Then Exit Sub

            ' Trailing line breaks are dropped, so a trailing newline from a spreadsheet copy adds no
            ' row. Blank lines in between are kept, so later values stay on their rows.
            Dim rows = txt.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(New String() {vbCrLf, vbCr, vbLf},
                                 StringSplitOptions.None)
            ' Clipboard text made only of line breaks gives a single empty row and is ignored.
            If rows.Length = 0 OrElse (rows.Length = 1 AndAlso rows(0).Length = 0) Then Exit Sub

            ' [CASO BULK: SINGOLO valore, selezione multipla]
            If rows.Length = 1 AndAlso rows(0).Split(vbTab).Length = 1 AndAlso grdIrr.SelectedCells.Count > 1 _
            Then
                Dim val As Double
                If Double.TryParse(rows(0).Replace(",", ".").Trim(), NumberStyles.Any,
                                   CultureInfo.InvariantCulture, val) Then
                    For Each cell As DataGridViewCell In grdIrr.SelectedCells
                        If cell.Visible AndAlso Not cell.ReadOnly Then pastedItems(cell) = val
                    Next
                End If

            Else
                ' [CASO TABULAR GRID: paste su griglia multipla, standard comportamento Excel style]
                Dim top = grdIrr.SelectedCells.Cast(Of DataGridViewCell).Min(Function(c) c.RowIndex)
                ' The block is anchored at the smallest row and column of the selection, which may
                ' come from different cells; the size of the selection is ignored.
                Dim left = grdIrr.SelectedCells.Cast(Of DataGridViewCell).Min(Function(c) c.ColumnIndex)

                ' With top 2 and left 3, the text "1\t2\n3\t4" fills (2,3)=1, (2,4)=2, (3,3)=3 and
                ' (3,4)=4.
                For i = 0 To rows.Length - 1
                    Dim targetRow = top + i
                    ' Rows past the end of the grid are dropped.
                    If targetRow >= grdIrr.Rows.Count Then Exit For

                    Dim cols = rows(i).Split(New String() {vbTab}, StringSplitOptions.None)
                    For j = 0 To cols.Length - 1
                        Dim targetCol = left + j
                        ' Columns past the right edge are dropped.
                        If targetCol >= grdIrr.Columns.Count Then Exit For

                        Dim cell = grdIrr.Rows(targetRow).Cells(targetCol)
                        ' Hidden or read-only targets are skipped but still use up their position,
                        ' so the following values keep their alignment.
                        If cell.Visible AndAlso Not cell.ReadOnly Then
                            Dim valStr As String = cols(j).Replace(",", ".").Trim()
                            ' cella vuota o non valida → metti 0
                            If String.IsNullOrWhiteSpace(valStr) Then
                                ' A blank field writes 0, while an unparsable one leaves the cell
                                ' unchanged.
                                pastedItems(cell) = 0
                            Else
                                Dim val2 As Double
                                If Double.TryParse(valStr, NumberStyles.Any, CultureInfo.InvariantCulture, val2) Then _
                                    pastedItems(cell) = val2
                            End If
                        End If
                    Next
                Next
            End If

            ' The key is marked handled whether or not anything was pasted.
            e.Handled = True
            If pastedItems.Any Then BeginInvoke(
                    Sub()
                        For Each Kvp In pastedItems
                            Kvp.Key.Value = Kvp.Value
                        Next
                        ' necessario a causare il restauro del valore di editing della cella visualizzata
                        grdIrr.RefreshEdit()
                    End Sub)
        Catch ex As Exception
            ' Any exception during the paste is reported as a warning and the grid keeps its
            ' earlier values.
            MessageBox.Show($"Errore durante l'operazione: {ex.Message}", "!",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub grdIrr_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdIrr.CellValueChanged
        ' Only column 0 (Te) of visible rows raises CalcGG. This includes changes made by batch
        ' updates and pastes, so a multi-cell paste can raise it several times.
        If e.RowIndex > 0 AndAlso e.ColumnIndex = 0 Then RaiseEvent CalcGG(Me, EventArgs.Empty)
    End Sub

End Class
