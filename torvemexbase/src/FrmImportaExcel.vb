Imports ClosedXML.Excel

''' <summary>
''' Import of climate data from a workbook (path in Tag, climate in Clima, both set by
''' ClsClima.Importa/ClsClimaOra.Importa): the first sheet is shown with Excel's row numbers and column
''' letters, the user ticks each quantity and writes its column, then Clima.Importa reads 12 rows (monthly)
''' or 8760 (hourly) from the chosen first row.
''' </summary>
Public Class FrmImportaExcel
    ''' <summary>
    ''' Set by the caller before the form is shown. Its runtime type (ClsClimaOra or not) chooses
    ''' both the list of quantities offered and how many data rows the import needs.
    ''' </summary>
    Public Clima As ClsClima
    ''' <summary>
    ''' Holds one text value per sheet cell, with columns named by letter. It is the grid's data
    ''' source and is also passed whole to Clima.Importa, so what the user sees is exactly what gets
    ''' imported.
    ''' </summary>
    Private ReadOnly dt As New DataTable

    Private Sub FrmImportaExcel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ZenvozoIO.Prog?.ColForm(Me)
        LblFile.Text = CStr(Tag)
        Try
            ' The Using block disposes the workbook even on error. Any failure while opening or
            ' reading ends in the Catch block below.
            Using wb As New XLWorkbook(CStr(Tag))
                Dim ws = wb.Worksheet(1)
                Dim rng = ws.RangeUsed
                ' RangeUsed is Nothing for an empty sheet. Then dt gets no columns, and BtnImporta
                ' rejects every column because Columns.Count is 0.
                If rng IsNot Nothing Then
                    ' Columns start at 1 rather than at the used range's first column, so the
                    ' letters match Excel's. For example, a used range of C2:E10 still gives
                    ' columns A to E.
                    Dim nCol As Integer = rng.LastColumn.ColumnNumber
                    For c = 1 To nCol
                        dt.Columns.Add(ZenvozoForm.ColonnaLettera(c))
                    Next
                    ' Numbers are written with the decimal comma, which both Importa versions read.
                    Dim it As New Globalization.CultureInfo("it-IT")
                    ' Rows also start at 1, so grid row index + 1 equals the Excel row number that
                    ' NudRiga refers to.
                    For r = 1 To rng.LastRow.RowNumber
                        ' Cells(1, nCol) includes blank cells, so every row has nCol values.
                        ' Numbers are rewritten in Italian format (12.5 becomes "12,5"), and other
                        ' cells keep their displayed text.
                        dt.Rows.Add(ws.Row(r).Cells(1, nCol).Select(Function(x) If(x.DataType = XLDataType.Number,
                            x.GetDouble.ToString(it), x.GetFormattedString)).ToArray)
                    Next
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Impossibile leggere il file: " & ex.Message, "Importa", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
            ' Return skips binding the grid and filling GrdDati, since the form is already
            ' closing.
            Return
        End Try
        GrdFoglio.DataSource = dt

        ' Slot order of Clima.Importa (see its comments).
        Dim grandezze As IEnumerable(Of String)
        ' The hourly list has 5 + 8 + 5 = 18 quantities and the monthly list has 3 + 9 + 3 = 15.
        ' Their order is the slot order Importa relies on.
        If TypeOf Clima Is ClsClimaOra Then
            grandezze = {"Temperatura [°C]", "Radiazione diretta normale", "Radiazione diretta orizzontale", "Radiazione diffusa orizzontale", "Radiazione globale orizzontale"}.
                Concat(Enumerable.Range(1, 8).Select(Function(o) "Radiazione " & ZenvozoStringhe.Sorient(o, 0))).
                Concat({"Pressione di vapore [Pa]", "Umidità relativa [%]", "Velocità del vento [m/s]", "Direzione del vento [°]", "Pioggia [mm]"})
        Else
            grandezze = {"Temperatura [°C]", "Irradiazione diretta", "Irradiazione diffusa"}.
                Concat(Enumerable.Range(0, 9).Select(Function(o) "Irradiazione " & ZenvozoStringhe.Sorient(o, 0))).
                Concat({"Pressione di vapore [Pa]", "Umidità relativa [%]", "Velocità del vento [m/s]"})
        End If
        For Each gr As String In grandezze
            ' The cells are tick box, quantity name and column letter. The rows keep the order of
            ' grandezze.
            GrdDati.Rows.Add(False, gr, "")
        Next
    End Sub

    Private Sub GrdFoglio_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdFoglio.DataBindingComplete
        For Each r As DataGridViewRow In GrdFoglio.Rows
            ' One-based row headers, so the grid's numbering matches Excel's.
            r.HeaderCell.Value = (r.Index + 1).ToString
        Next
    End Sub

    Private Sub BtnImporta_Click(sender As Object, e As EventArgs) Handles BtnImporta.Click
        ' Commits a tick or letter still being edited; without this, the last change would not be
        ' read.
        GrdDati.EndEdit()
        Dim dati = GrdDati.Rows.Cast(Of DataGridViewRow).Select(Function(r) (CBool(r.Cells(0).Value), ZenvozoForm.LetteraColonna(Trim(CStr(r.Cells(2).Value))))).ToArray
        ' At least one quantity must be ticked, and each ticked one needs a column from 1 to
        ' Columns.Count. Unticked rows are not checked. With 5 columns, "F" fails.
        If Not dati.Any(Function(d) d.Item1) OrElse dati.Any(Function(d) d.Item1 AndAlso (d.Item2 < 1 OrElse d.Item2 > dt.Columns.Count)) Then
            MessageBox.Show("Selezionare le grandezze e indicare per ciascuna una colonna del foglio (A, B, ...).", "Importa")
            Return
        End If
        Dim nRighe As Integer = If(TypeOf Clima Is ClsClimaOra, Nt, 12)
        ' Example: a first row of 3 with monthly data needs rows 3 to 14, so dt must have at least
        ' 14 rows.
        If NudRiga.Value - 1 + nRighe > dt.Rows.Count Then
            MessageBox.Show($"Dalla riga {NudRiga.Value} servono {nRighe} righe di dati.", "Importa")
            Return
        End If
        ' Blocks a second click while Importa runs and reports on PrgImporta and LblImporta.
        BtnImporta.Enabled = False
        Clima.Importa(dt, CInt(NudRiga.Value), dati, PrgImporta, LblImporta)
        DialogResult = DialogResult.OK
    End Sub
End Class
