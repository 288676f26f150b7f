' Helpers for WinForms screens: filling a combo and a material grid from the OleDb connection conn
' or the SQLite connection connUte, upgrading the SQLite materiali table, theming controls
' recursively, cleaning numeric cell input, converting spreadsheet column letters, placing labels
' and a header checkbox over a grid, and wiring period radio buttons to two date pickers.
' CaricaMateriali runs the schema upgrade on connUte before every load, so connUte must be open
' even when the data comes from conn. ColForm colours the form itself and then hands its control
' collection to ColControlli, which recurses through containers. The date handlers all funnel
' through one wait-cursor wrapper before calling the caller's refresh action.
Imports torvemex.base.ZenvozoIO
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base.ZenvozoStringhe
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Module ZenvozoForm
    ''' <summary>
    ''' Used in this module only to send WM_SETREDRAW, turning grid painting off and on around a
    ''' rebind; wParam is declared Boolean so callers pass False and True directly.
    ''' </summary>
    <DllImport("user32.dll")>
    Public Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As Boolean, lParam As Integer) As Integer
    End Function
    ''' <summary>
    ''' Windows message that stops a window repainting when sent with wParam false, until it is sent
    ''' again with true.
    ''' </summary>
    Public Const WM_SETREDRAW As Integer = 11
    ''' <summary>
    ''' Rebuilds the combo from catMat on conn in cat order, each entry as "cat - descr". The
    ''' category code is the text before the first " - ".
    ''' </summary>
    Public Sub InitCboCat(ByRef cbo As ComboBox)
        With cbo
            Dim strSql As String
            Dim cmd As OleDbCommand
            Dim rd As OleDbDataReader
            ' Clearing first lets the combo be refilled repeatedly without duplicates.
            .Items.Clear()

            ' "Tutti" is always item 0, so the categories start at index 1.
            .Items.Add("Tutti")
            strSql = "SELECT * FROM catMat ORDER BY cat"
            cmd = New OleDbCommand(strSql, conn)
            rd = cmd.ExecuteReader
            While rd.Read
                .Items.Add(rd.Item("cat").ToString & " - " & rd.Item("descr").ToString)
            End While
            ' The reader is closed before the command is disposed, because an open reader keeps
            ' conn busy and blocks later commands on it.
            rd.Close()
            cmd.Dispose()

        End With
    End Sub
    ''' <summary>
    ''' Loads materials into grd: it clears the binding, upgrades the SQLite table, picks SQLite
    ''' when provDato is "ute" or "azienda" and otherwise Access with provDato as the norma value,
    ''' then adds computed columns and binds with painting suspended. The grid must already contain
    ''' the designer columns named below, or Columns(name) returns Nothing and the call fails.
    ''' </summary>
    Public Sub CaricaMateriali(ByRef grd As DataGridView,
                               ByVal cat As String, azienda As String,
                               ByVal provDato As String,
                               Optional filtro As String = "",
                               Optional bDina As Byte = 0)

        ' Unbinding first means an early return or a failed query leaves an empty grid rather than
        ' the previous result.
        grd.DataSource = Nothing
        ' With no provDato, nothing else runs: no wait cursor, no migration.
        If String.IsNullOrEmpty(provDato) Then Return
        Application.UseWaitCursor = True
        Dim strSql As String
        Dim dt As DataTable
        Dim bSol As Boolean

        ' ---------- MIGRAZIONE SCHEMA + BACKFILL ----------

        Using cmdCols As New SQLiteCommand("PRAGMA table_info(materiali)", connUte)
            Dim existingCols As New HashSet(Of String)()

            ' 1) Leggi colonne esistenti
            Using rdCols As SQLiteDataReader = cmdCols.ExecuteReader()
                While rdCols.Read()
                    existingCols.Add(rdCols("name").ToString().ToLower())
                End While
            End Using

            ' 2) Decidi quali colonne mancano
            Dim ddl As New List(Of String)()

            ' Each ALTER is queued only when its column is absent, so the upgrade does nothing on
            ' later calls.
            If Not existingCols.Contains("azienda") Then
                ddl.Add("ALTER TABLE materiali ADD azienda VARCHAR(255)")
            End If

            If Not existingCols.Contains("nr") Then
                ddl.Add("ALTER TABLE materiali ADD nr INT DEFAULT 0")
            End If

            If Not existingCols.Contains("bdina") Then
                ' SQLite does not know BYTE as a type. It gives the column numeric affinity, so
                ' values compare as numbers in bDina>0.
                ddl.Add("ALTER TABLE materiali ADD bDina BYTE DEFAULT 0")
            End If


            ' 3) Esegui eventuali DDL
            For Each strSql In ddl
                cmdCols.CommandText = strSql
                cmdCols.ExecuteNonQuery()
            Next

            ' The backfill runs only in the call that created azienda, tagging every row that
            ' existed then as 'UTE'. Rows inserted later with NULL are still reached by the IS
            ' NULL clauses.
            If ddl.Any(Function(s) s.Contains("azienda")) Then
                ' La colonna 'azienda' è stata appena aggiunta in questo giro
                ' → backfill una sola volta
                cmdCols.CommandText = "UPDATE materiali SET azienda='UTE' WHERE azienda IS NULL"
                cmdCols.ExecuteNonQuery()
            End If
        End Using

        ' ---------- FINE MIGRAZIONE ----------



        dt = New DataTable()

        ' Any other non-empty provDato falls through to the Access branch.
        If provDato = "ute" OrElse provDato = "azienda" Then
            ' ----------------- MODALITÀ SQLITE -----------------
            If cat = "" Then
                ' With no category and no company, only rows with nr exactly 0 are listed. The
                ' other branches accept nr<=0.
                If azienda = "" Then
                    strSql = "SELECT * FROM materiali WHERE nr=0"
                ElseIf azienda = "UTE" Then
                    ' For "UTE", NULL-company rows count as UTE ones.
                    strSql = "SELECT * FROM materiali WHERE (azienda=@azienda OR azienda IS NULL) AND nr<=0"
                Else
                    strSql = "SELECT * FROM materiali WHERE azienda=@azienda AND nr<=0"
                End If
            Else
                ' With provDato "azienda" and no company given, the category is listed across all
                ' companies.
                If provDato = "azienda" And azienda = "" Then
                    strSql = "SELECT * FROM materiali WHERE cat=@cat AND nr<=0"
                Else
                    ' With provDato "ute" or company "UTE", the chosen company's rows are shown
                    ' together with UTE rows and NULL-company rows. For a company "X" in "azienda"
                    ' mode, only X's rows are shown.
                    If provDato = "ute" OrElse azienda = "UTE" Then
                        strSql = "SELECT * FROM materiali WHERE cat=@cat AND nr<=0 AND (azienda=@azienda OR azienda='UTE' OR azienda IS NULL)"
                    Else
                        strSql = "SELECT * FROM materiali WHERE cat=@cat AND nr<=0 AND azienda=@azienda"
                    End If
                End If

            End If
            ' Every branch above ends in a WHERE clause, so the filter is always ANDed. It matches
            ' descr as a substring through the %…% value bound below.
            If Not String.IsNullOrEmpty(filtro) Then strSql += " AND descr LIKE @filtro"
            ' Only rows flagged in the bDina column, which the upgrade guarantees exists.
            If bDina > 0 Then
                Try
                    strSql += " AND bDina>0"
                Catch ex As Exception

                End Try
            End If
            ' Sorting by cat first groups rows by category when no category is chosen.
            strSql += " ORDER BY cat,ID"
            Try
                Using cmd As New SQLiteCommand(strSql, connUte)
                    ' If(x, "") turns Nothing into an empty string, so a missing argument compares
                    ' as '' instead of binding a null.
                    cmd.Parameters.AddWithValue("@cat", If(cat, ""))
                    cmd.Parameters.AddWithValue("@azienda", If(azienda, ""))
                    cmd.Parameters.AddWithValue("@filtro", "%" & filtro & "%")
                    dt.Load(cmd.ExecuteReader())
                End Using
            Catch ex As Exception
                ' On a query error the user sees the message, the grid stays unbound and the wait
                ' cursor is reset before returning.
                MessageBox.Show(ex.Message)
                grd.DataSource = Nothing
                Application.UseWaitCursor = False
                Return
            End Try

        Else
            ' ----------------- MODALITÀ ACCESS (come prima) -----------------
            strSql = "SELECT * FROM materiali WHERE cat=? AND norma=?"
            ' The placeholder and its parameter below are added under the same condition, so the
            ' count of ? always matches the parameters.
            If Not String.IsNullOrEmpty(filtro) Then strSql += " AND descr LIKE ?"
            ' Here cat is fixed by the WHERE, so sorting by ID alone suffices. An empty cat
            ' matches only rows whose cat is ''.
            strSql += " ORDER BY ID"
            Try
                Using cmd As New OleDbCommand(strSql, conn)
                    cmd.Parameters.AddWithValue("@cat", If(cat, ""))
                    cmd.Parameters.AddWithValue("@norma", provDato)
                    If Not String.IsNullOrEmpty(filtro) Then cmd.Parameters.AddWithValue("@filtro", "%" & filtro & "%")
                    dt.Load(cmd.ExecuteReader())
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                grd.DataSource = Nothing
                Application.UseWaitCursor = False
                Return
            End Try

        End If

        ' Post-pass comune
        bSol = (cat = "MUR" OrElse cat = "SOL")
        ' The category column is needed only when no category filter is set, since otherwise every
        ' row shares one category.
        grd.Columns("colCat").Visible = (cat = "")
        grd.Columns("colRho").Visible = Not bSol
        grd.Columns("colLambda").Visible = Not bSol
        grd.Columns("colMassaSup").Visible = bSol
        grd.Columns("colR").Visible = bSol
        grd.Columns("colRigDin").Visible = (cat = "RES")

        ' The computed columns are appended to the loaded table and filled in the loop below, so
        ' both data sources bind to the same property names.
        dt.Columns.Add("calcMassaSup", GetType(Double))
        dt.Columns.Add("calcR", GetType(Double))

        For Each row As DataRow In dt.Rows
            If provDato = "ute" OrElse provDato = "azienda" Then
                ' SQLite rows: surface mass = spess × rho, e.g. 0.2 × 1800 = 360. R = spess /
                ' lambda, e.g. 0.2 / 0.8 = 0.25. A lambda of 0 or less gives R = 0 instead of
                ' dividing by it.
                row("calcMassaSup") = CDbl(row("spess")) * CDbl(row("rho"))
                Dim lam As Double = CDbl(row("lambda"))
                row("calcR") = If(lam > 0, (CDbl(row("spess")) / lam), 0R)
            Else
                ' Access rows keep their stored massaSup and res when those columns exist, and 0
                ' otherwise.
                row("calcMassaSup") = If(dt.Columns.Contains("massaSup"), row("massaSup"), 0)
                row("calcR") = If(dt.Columns.Contains("res"), row("res"), 0)
            End If
        Next

        Try
            ' Painting and row autosizing are turned off so the grid is not redrawn for each
            ' column change. The Finally block restores them even if the binding throws.
            SendMessage(grd.Handle, ZenvozoForm.WM_SETREDRAW, False, 0)
            grd.SuspendLayout()
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            ' Without auto-generation, only the designer columns appear, each fed through the
            ' DataPropertyName set below.
            grd.AutoGenerateColumns = False

            grd.Columns("colCat").DataPropertyName = "cat"
            grd.Columns("colDescr").DataPropertyName = "descr"
            grd.Columns("colSpess").DataPropertyName = "spess"
            grd.Columns("colRho").DataPropertyName = "rho"
            grd.Columns("colLambda").DataPropertyName = "lambda"
            grd.Columns("colCp").DataPropertyName = "c"
            grd.Columns("colMu").DataPropertyName = "mu"
            grd.Columns("colMassaSup").DataPropertyName = "calcMassaSup"
            grd.Columns("colR").DataPropertyName = "calcR"
            ' An empty DataPropertyName leaves colRigDin unbound when the source has no rigDin
            ' column.
            grd.Columns("colRigDin").DataPropertyName = If(dt.Columns.Contains("rigDin"), "rigDin", "")

            ' Binding happens after every column is mapped, so the grid fills its cells in a
            ' single pass.
            grd.DataSource = dt

        Finally
            grd.ResumeLayout()
            ' Re-enabling redraw does not repaint by itself; the Refresh below does.
            SendMessage(grd.Handle, ZenvozoForm.WM_SETREDRAW, True, 0)
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            grd.Refresh()
            ' Clearing CurrentCell removes the automatic selection of the first cell after
            ' binding.
            grd.CurrentCell = Nothing
        End Try
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' DoubleBuffered is protected on Control, so it is reached through reflection with NonPublic
    ''' and Instance flags. Setting it to true draws the grid off-screen first, which reduces
    ''' flicker while scrolling.
    ''' </summary>
    Public Sub EnableDoubleBuffered(ByVal dgv As DataGridView)
        ' Set the value of the double-buffering style
        ' to true.
        Dim dgvType As Type = dgv.[GetType]()
        Dim pi As System.Reflection.PropertyInfo = dgvType.GetProperty("DoubleBuffered",
                                                                       System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(dgv, True, Nothing)
        Return
    End Sub
    ''' <summary>
    ''' Form colours from col (as ClsProg.ColForm does with fixed ones), then the icon.
    ''' </summary>
    Public Sub ColForm(frm As Form, icon As Icon, col As ClsSistCol)
        ' The form gets the form colours, and every child control is then styled through
        ' ColControlli with SfondoCtr as the accent colour.
        frm.BackColor = col.SfondoForm
        frm.ForeColor = col.TestoForm
        frm.Icon = icon
        ColControlli(frm.Controls, col.SfondoCtr)
    End Sub
    ''' <summary>
    ''' Sets up a child form: maximised, with no control box (so no minimise, maximise or close
    ''' buttons), and scrolling when the content is larger than the window.
    ''' </summary>
    Public Sub InitFormFiglio(ByRef frm As Form)
        With frm
            .AutoScroll = True
            .ControlBox = False
            .WindowState = FormWindowState.Maximized
            .StartPosition = FormStartPosition.CenterScreen
        End With

    End Sub
    ''' <summary>
    ''' Styles each control by type. Select Case True picks the first matching case, and types not
    ''' listed (text boxes, for example) are left unchanged. It recurses only into the listed
    ''' container types, so controls nested inside an unlisted type are not reached.
    ''' </summary>
    Public Sub ColControlli(ByRef controlli As Control.ControlCollection, frmCol As Color)
        For Each ctr As Control In controlli
            Select Case True
                Case TypeOf ctr Is Button
                    With CType(ctr, Button)
                        ' Buttons whose name starts with "btninfo", in any case, get a transparent
                        ' background instead of the accent colour.
                        If .Name.ToLower Like "btninfo*" Then
                            .BackColor = Color.Transparent
                        Else
                            .BackColor = frmCol
                        End If
                        .ForeColor = Color.Black
                    End With
                Case TypeOf ctr Is DataGridView
                    With CType(ctr, DataGridView)
                        .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ' Header back colours take effect only with header visual styles disabled;
                        ' otherwise the system theme draws the headers.
                        .EnableHeadersVisualStyles = False
                        .BackgroundColor = Color.White
                        .ColumnHeadersDefaultCellStyle.BackColor = frmCol
                        .RowHeadersDefaultCellStyle.BackColor = frmCol

                        .ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
                        .RowHeadersDefaultCellStyle.ForeColor = Color.Black

                        .DefaultCellStyle.BackColor = SystemColors.Window
                        .DefaultCellStyle.ForeColor = SystemColors.ControlText
                        .DefaultCellStyle.SelectionBackColor = Color.DarkGray
                        .DefaultCellStyle.SelectionForeColor = Color.White

                        ' Colore della cella quando è selezionata (attiva ma non in editing)
                        .RowHeadersDefaultCellStyle.SelectionBackColor = Color.DarkGray
                        .RowHeadersDefaultCellStyle.SelectionForeColor = Color.White
                        ' In an editable grid, the non-read-only columns are tinted light yellow
                        ' to mark which cells accept input. Read-only grids keep the default cell
                        ' colours.
                        If Not .ReadOnly Then
                            For Each col In From x As DataGridViewColumn In .Columns Where Not x.ReadOnly
                                col.DefaultCellStyle.BackColor = Color.LightYellow
                            Next
                        End If
                    End With

                Case TypeOf ctr Is Label
                    With CType(ctr, Label)
                        ' Only borderless and 3D-bordered labels are restyled; labels with
                        ' FixedSingle borders keep their colours.
                        If .BorderStyle = BorderStyle.None Then
                            .BackColor = Color.Transparent
                            .ForeColor = Color.Black
                        ElseIf .BorderStyle = BorderStyle.Fixed3D Then
                            .BackColor = frmCol
                            .ForeColor = Color.Black
                        End If
                    End With

                Case TypeOf ctr Is RadioButton, TypeOf ctr Is CheckBox
                    ctr.BackColor = Color.White
                    ctr.ForeColor = Color.Black

                ' SplitterPanel is listed so that the recursion into a SplitContainer also styles
                ' its two panels.
                Case TypeOf ctr Is GroupBox, TypeOf ctr Is Panel, TypeOf ctr Is TabControl, TypeOf ctr Is TabPage, TypeOf ctr Is TableLayoutPanel, TypeOf ctr Is SplitContainer, TypeOf ctr Is SplitterPanel
                    ctr.BackColor = Color.White
                    ctr.ForeColor = Color.Black


                    ' Children get the same accent colour, which carries it down through nested
                    ' containers.
                    If ctr.Controls.Cast(Of Control).Any Then ColControlli(ctr.Controls, frmCol)
            End Select

        Next

    End Sub
    ''' <summary>
    ''' Cleans a cell value in place. With bInt = 1 only digits are kept; otherwise digits and . , -
    ''' E are kept. If anything was dropped, the user is warned and the cell takes what is left,
    ''' e.g. "12a3" becomes "123" and "-5" with bInt = 1 becomes "5". Text made only of allowed
    ''' characters, such as "1-2", passes unchanged.
    ''' </summary>
    Public Sub ValCella(ByRef cella As Object, Optional bInt As Byte = 0, Optional max As Double = -1, Optional min As Double = 0)
        ' A Nothing cell is treated as "0", so it passes the character check.
        If cella Is Nothing Then cella = "0"
        Dim strIn As String = cella.ToString
        Dim strOut As String = ""

        For Each ch As Char In strIn
            If bInt = 1 Then
                If Char.IsDigit(ch) Then
                    strOut &= ch
                End If
            Else
                If (Char.IsDigit(ch) Or (ch = ".") Or (ch = ",") Or (ch = "-") Or (ch = "E")) Then
                    strOut &= ch
                End If
            End If
        Next

        If Not (strOut.Equals(strIn)) Then
            MessageBox.Show("Inserisci un valore numerico")
            ' If every character was dropped, the cell becomes "0" rather than empty.
            If strOut = "" Then strOut = "0"
            cella = strOut
        End If

        ' The range check runs only when min < max; the defaults (max -1, min 0) switch it off.
        ' Non-numeric text counts as 0 here. For example, 150 with min 0 and max 100 shows a
        ' message and sets the cell to 100.
        If min < max Then
            If CDbl(If(IsNumeric(cella), cella, 0)) < min Then
                MessageBox.Show("Il numero deve essere ≥ " & min.ToString())
                cella = min
            End If
            If CDbl(If(IsNumeric(cella), cella, 0)) > max Then
                MessageBox.Show("Il numero deve essere ≤ " & max.ToString())
                cella = max
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds twelve rows labelled with the month names from ZenvozoUtil.Mese(1..12), plus a grey
    ''' "ANNUALE" row when bTot = 1. The labels go to rows 0–12, so the grid is expected to be empty
    ''' and unbound.
    ''' </summary>
    Public Sub MesiGrd(ByRef grd As DataGridView, Optional ByVal bTot As Byte = 0)
        With grd
            .Rows.Add(12)
            For i As Integer = 1 To 12
                .Rows(i - 1).HeaderCell.Value = ZenvozoUtil.Mese(i)
            Next
            If bTot = 1 Then
                .Rows.Add()
                .Rows(12).HeaderCell.Value = "ANNUALE"
                .Rows(12).DefaultCellStyle.BackColor = Color.LightGray
            End If
            .CurrentCell = Nothing
        End With
    End Sub
    ''' <summary>
    ''' Moves the label's Left to the left edge of column n. The position is the grid's Left, plus
    ''' the row header width, plus the widths of visible columns 0..n-1, minus the horizontal
    ''' scroll. For example, Left 10, header 40 and widths 80 and 60 with n = 2 give 190. Columns
    ''' are taken in index order, and the label must share the grid's parent.
    ''' </summary>
    Public Sub PosLblGrd(lbl As Label, grd As DataGridView, n As Integer)
        With grd
            Dim pos As Integer = 0
            pos = .Left + .RowHeadersWidth
            For j As Integer = 0 To n - 1
                If .Columns(j).Visible Then
                    pos += .Columns(j).Width
                End If
            Next
            pos -= grd.HorizontalScrollingOffset()
            lbl.Left = pos
        End With
        lbl.BackColor = grd.ColumnHeadersDefaultCellStyle.BackColor
    End Sub
    ''' <summary>
    ''' Converts a 1-based column number to letters in bijective base 26: 1→A, 26→Z, 27→AA. Tracing
    ''' 28: col becomes 27, 27 Mod 26 = 1 gives "B", col = 1; then col becomes 0, giving "A"; result
    ''' "AB". Zero or a negative number gives "".
    ''' </summary>
    Public Function ColonnaLettera(ByVal col As Integer) As String
        Dim res As String = ""
        While col > 0
            ' Subtracting 1 before each digit is what removes the zero digit, so 26 gives "Z" and
            ' not "A@".
            col -= 1
            res = Chr(65 + col Mod 26) & res
            col \= 26
        End While
        Return res
    End Function
    ''' <summary>
    ''' The inverse of ColonnaLettera: "AB" gives 1×26 + 2 = 28. Lowercase letters are accepted; an
    ''' empty string or any non-letter gives 0.
    ''' </summary>
    Public Function LetteraColonna(ByVal colLettera As String) As Integer
        If String.IsNullOrEmpty(colLettera) Then Return 0

        Dim res As Integer = 0
        colLettera = colLettera.ToUpper()

        For i As Integer = 0 To colLettera.Length - 1
            Dim c As Char = colLettera(i)
            ' Se il carattere non è A-Z ritorniamo 0 come fallback “safe”
            If c < "A"c OrElse c > "Z"c Then Return 0
            res = res * 26 + (Asc(c) - Asc("A"c) + 1)
        Next
        Return res
    End Function

    ''' <summary>
    ''' Centres chkSel over the header cell of the given column, or of the last checkbox column when
    ''' column is 0. That makes column 0 unreachable explicitly, and the grid must have a checkbox
    ''' column when 0 is passed.
    ''' </summary>
    Public Sub DisegnaChkSelInGrd(ByRef chkSel As CheckBox, ByRef grd As DataGridView, Optional column As Integer = 0)
        If column = 0 Then
            column = grd.Columns.OfType(Of DataGridViewCheckBoxColumn).LastOrDefault().Index
        End If
        ' Row -1 selects the header cell. The rectangle is in grid client coordinates, which is
        ' why grd.Location is added below; the checkbox must share the grid's parent.
        Dim rect As Rectangle = grd.GetCellDisplayRectangle(column, -1, True)
        Dim CbsLeft As Integer = (rect.Width - chkSel.Width - 0.5) / 2
        Dim CbsTop As Integer = (rect.Height - chkSel.Height) / 2
        ' If the header is narrower than the checkbox, or the column is scrolled out and its
        ' rectangle is empty, the checkbox is hidden instead of overlapping.
        If CbsLeft < 0 Then
            chkSel.Visible = False
            Return
        End If
        With chkSel
            .Visible = True
            .Location = New Point(grd.Location.X + rect.Location.X + CbsLeft, grd.Location.Y + rect.Location.Y + CbsTop)
            .BackColor = grd.ColumnHeadersDefaultCellStyle.BackColor


        End With

    End Sub
    ''' <summary>
    ''' Wires the period radio buttons to fill dtpIni and dtpFin, and makes every period change,
    ''' including editing a picker directly, call valueChangedAction under a wait cursor. Calling it
    ''' twice on the same controls attaches every handler twice.
    ''' </summary>
    Public Sub AddHandlerRbtPeriodi(
    clima As ClsClima,
    dtpIni As DateTimePicker,
    dtpFin As DateTimePicker,
    rbtUte As RadioButton,
    rbtEstate As RadioButton,
    rbtRisc As RadioButton,
    rbtNrisc As RadioButton,
    rbtAnno As RadioButton,
    valueChangedAction As Action,
    Optional rbtGiorno As RadioButton = Nothing,
    Optional rbtSettimana As RadioButton = Nothing
)
        ' Imposta periodoEstate e periodoNonRiscaldamento
        Dim periodoEstate As (Date, Date) = (New Date(2015, 6, 21), New Date(2015, 9, 21))
        ' Both ranges fall in a fixed reference year; the non-heating range starts in the previous
        ' year, so it crosses the year boundary. Only the day and month are meaningful to the
        ' handlers.
        Dim periodoNonRiscaldamento As (Date, Date) = (New Date(2014, 12, 21), New Date(2015, 3, 19))

        ' Funzione per gestire il protettore durata
        Dim protectDuration As Func(Of Action, Task) = Async Function(azione)
                                                           ' The UI thread's synchronization context resumes
                                                           ' the code after Task.Yield, so the action still
                                                           ' runs on that thread and may touch controls.
                                                           ' Yielding first lets the wait cursor appear before
                                                           ' the work starts, and the Finally block always
                                                           ' clears it.
                                                           Try
                                                               System.Windows.Forms.Application.UseWaitCursor = True
                                                               Await Task.Yield() ' Cede il controllo alla UI senza bloccarlo
                                                               azione.Invoke()
                                                               Await Task.Delay(1)
                                                           Finally
                                                               System.Windows.Forms.Application.UseWaitCursor = False
                                                           End Try
                                                       End Function

        Dim gestori As (RadioButton, Action)() = {
            (rbtUte, New Action(Sub()
                                    ' Gestione della selezione Utente
                                    dtpIni.Enabled = rbtUte.Checked
                                    ' The pickers are editable only while the user-defined period
                                    ' is selected.
                                    dtpFin.Enabled = rbtUte.Checked
                                End Sub)),
            (rbtEstate, New Action(Sub()
                                       ' Gestione del periodo estivo
                                       If rbtEstate.Checked Then
                                           ' On a negative latitude the seasons swap, so "summer"
                                           ' uses the other range.
                                           If clima.Lat >= 0 Then
                                               dtpIni.Value = periodoEstate.Item1
                                               dtpFin.Value = periodoEstate.Item2
                                           Else
                                               dtpIni.Value = periodoNonRiscaldamento.Item1
                                               dtpFin.Value = periodoNonRiscaldamento.Item2
                                           End If
                                       End If
                                   End Sub)),
            (rbtRisc, New Action(Sub()
                                     ' Gestione del periodo di riscaldamento
                                     If rbtRisc.Checked Then
                                         ' With a negative IndNorma, heating follows the
                                         ' hemisphere; otherwise the range comes from
                                         ' periodiRiscaldamento, indexed by clima.ZC.
                                         If clima.IndNorma < 0 Then
                                             If clima.Lat >= 0 Then
                                                 dtpIni.Value = periodoNonRiscaldamento.Item1
                                                 dtpFin.Value = periodoNonRiscaldamento.Item2
                                             Else
                                                 dtpIni.Value = periodoEstate.Item1
                                                 dtpFin.Value = periodoEstate.Item2
                                             End If
                                         Else
                                             dtpIni.Value = periodiRiscaldamento(clima.ZC).Item1
                                             dtpFin.Value = periodiRiscaldamento(clima.ZC).Item2
                                         End If
                                     End If
                                 End Sub)),
            (rbtNrisc, New Action(Sub()
                                      ' Gestione del periodo non di riscaldamento
                                      If rbtNrisc.Checked Then
                                          If clima.IndNorma < 0 Then
                                              If clima.Lat >= 0 Then
                                                  ' The non-heating period is the complement of the
                                                  ' heating one: if heating runs from day S to day E,
                                                  ' this sets E+1 to S−1 one year later.
                                                  dtpIni.Value = periodoNonRiscaldamento.Item2.AddDays(1)
                                                  dtpFin.Value = periodoNonRiscaldamento.Item1.AddDays(-1).AddYears(1)
                                              Else
                                                  ' Southern case: from the day after the summer
                                                  ' range, moved back a year, to the day before summer
                                                  ' starts.
                                                  dtpIni.Value = periodoEstate.Item2.AddDays(1).AddYears(-1)
                                                  dtpFin.Value = periodoEstate.Item1.AddDays(-1)
                                              End If
                                          Else
                                              dtpIni.Value = periodiRiscaldamento(clima.ZC).Item2.AddDays(1)
                                              dtpFin.Value = periodiRiscaldamento(clima.ZC).Item1.AddDays(-1).AddYears(1)
                                          End If
                                      End If
                                  End Sub)),
            (rbtAnno, New Action(Sub()
                                     ' Gestione dell'anno
                                     If rbtAnno.Checked Then
                                         ' The whole reference year, from its first day to its
                                         ' last.
                                         dtpIni.Value = New Date(2015, 1, 1)
                                         dtpFin.Value = New Date(2015, 12, 31)
                                     End If
                                 End Sub))
        }

        For Each gestore In gestori
            ' The For Each variable is captured fresh in each iteration, so every handler keeps
            ' its own button and action. Setting picker values inside an action also raises their
            ' ValueChanged, so one click can call valueChangedAction more than once.
            AddHandler gestore.Item1.CheckedChanged, Async Sub(sender As Object, e As EventArgs)
                                                         ' CheckedChanged also fires when a button is
                                                         ' unchecked. Only the button that became checked
                                                         ' acts, except the user button, which also
                                                         ' disables the pickers when unchecked.
                                                         If gestore.Item1 Is rbtUte AndAlso Not rbtUte.Checked Then
                                                             ' Unchecking rbtUte only disables the pickers; it
                                                             ' does not call valueChangedAction and shows no wait
                                                             ' cursor.
                                                             gestore.Item2.Invoke()
                                                         ElseIf gestore.Item1.Checked Then
                                                             Await protectDuration(Sub()
                                                                                       gestore.Item2.Invoke()
                                                                                       valueChangedAction?.Invoke()
                                                                                   End Sub)
                                                         End If
                                                     End Sub
        Next

        ' Giorno e settimana
        If rbtGiorno IsNot Nothing Then
            AddHandler rbtGiorno.CheckedChanged, Async Sub(sender As Object, e As EventArgs)
                                                     If rbtGiorno.Checked Then
                                                         Await protectDuration(Sub()
                                                                                   ' A single day: the end date is set equal to the
                                                                                   ' start date.
                                                                                   dtpFin.Value = dtpIni.Value
                                                                                   valueChangedAction?.Invoke()
                                                                               End Sub)
                                                     End If
                                                 End Sub
        End If
        If rbtSettimana IsNot Nothing Then
            AddHandler rbtSettimana.CheckedChanged, Async Sub(sender As Object, e As EventArgs)
                                                        If rbtSettimana.Checked Then
                                                            Await protectDuration(Sub()
                                                                                      ' A week of seven days counted inclusively, so the
                                                                                      ' end date is the start date plus 6.
                                                                                      dtpFin.Value = dtpIni.Value.AddDays(6)
                                                                                      valueChangedAction?.Invoke()
                                                                                  End Sub)
                                                        End If
                                                    End Sub
        End If

        ' Any edit to either picker, whether by hand or by a handler above, calls
        ' valueChangedAction again.
        AddHandler dtpIni.ValueChanged, Async Sub(sender As Object, e As EventArgs)
                                            Await protectDuration(Sub()
                                                                      valueChangedAction?.Invoke()
                                                                  End Sub)
                                        End Sub
        AddHandler dtpFin.ValueChanged, Async Sub(sender As Object, e As EventArgs)
                                            Await protectDuration(Sub()
                                                                      valueChangedAction?.Invoke()
                                                                  End Sub)
                                        End Sub
    End Sub

End Module
