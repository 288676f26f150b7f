' Keeps three lists on edif in step with three grids: the opaque structures in parProg, the
' windows in finProg and the junctions in ponProg. Clicking a grid row stores that row's 1-based
' position, and the Add, Modify and Delete buttons act on it. Add and Modify pass an object to a
' dialog form through a shared field, then merge the result by description in VarParete,
' VarFinestra or VarPonte. The import buttons read external database files, trying an Access
' connection through OleDb first and switching to SQLite when the open error message matches a
' database-format text. Every refresh rebuilds a grid from its list.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports MigraDoc.DocumentObjectModel.Tables
Imports System.Data.SQLite
Imports torvemex.base
Imports torvemex.base.ZenvozoIO
Imports torvemex.base.ZenvozoForm
Public Class FrmArch
    ''' <summary>
    ''' Selected positions for the three grids, read from the row header cell, so they are 1-based:
    ''' 0 means nothing is selected, and the list index is the value minus 1.
    ''' </summary>
    Dim indPar, indFin, indPon As Integer

    ''' <summary>
    ''' Rebuilds all three grids each time the form is activated, so they match edif's lists even if
    ''' those lists were changed while the form was inactive.
    ''' </summary>
    Private Sub FrmStrutt_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        AggOpa()
        AggFin()
        AggPon()
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The form is attached to the main MDI window, sized from its MisuraInt, then maximized.
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt()
        Me.WindowState = FormWindowState.Maximized
        ColForm(Me, My.Resources.leto, applCol)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub GrdOpa_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdOpa.CellClick
        ' A click on the column header row (RowIndex -1) clears the selection, so the buttons
        ' report that nothing is selected.
        If e.RowIndex < 0 Then
            indPar = 0
        Else
            ' The header cell holds a string such as "3", which is implicitly converted to Integer
            ' 3; that maps to parProg index 2.
            indPar = grdOpa.Rows(e.RowIndex).HeaderCell.Value
        End If
    End Sub
    ''' <summary>
    ''' Clears and refills the grid in list order, so row N always shows parProg(N) and its header
    ''' holds N+1, which the CellClick handler reads back. Values are shown as U to two decimals,
    ''' ChiInt to one and Yie to two.
    ''' </summary>
    Public Sub AggOpa()
        Dim grd As DataGridView = grdOpa
        grd.Rows.Clear()
        Dim N As Integer = 0
        For Each p As ClsPareteLeto In edif.parProg
            grd.Rows.Add()
            grd.Rows(N).HeaderCell.Value = (N + 1).ToString
            grd.Rows(N).Cells(0).Value = p.Descr
            grd.Rows(N).Cells(1).Value = p.U.ToString("0.00")
            grd.Rows(N).Cells(2).Value = p.ChiInt.ToString("0.0")
            grd.Rows(N).Cells(3).Value = p.Yie.ToString("0.00")
            N += 1
        Next
        grd = Nothing
    End Sub

    ''' <summary>
    ''' Deletion is refused for a structure the project uses. That early exit skips the reset at the
    ''' end, so the selection stays set; the other paths clear it.
    ''' </summary>
    Private Sub BtnElimOpa_Click(sender As Object, e As EventArgs) Handles btnElimOpa.Click
        If indPar = 0 Then
            MsgBox("Selezionare la struttura da eliminare", MsgBoxStyle.OkOnly, "Elimina")
            Exit Sub
        End If
        ' The one-argument VerParProg call only reports whether the structure is in use; its
        ' Boolean result decides between refusing and confirming.
        Dim bBusy = edif.VerParProg(edif.parProg(indPar - 1))
        If bBusy = True Then
            Dim f = MsgBox("Nel progetto è utilizzata la struttura '" & (edif.parProg(indPar - 1)).Descr & "'. Impossibile eliminarla.", MsgBoxStyle.OkOnly)
            Exit Sub
        Else
            Dim r = MsgBox("Eliminare '" & (edif.parProg(indPar - 1)).Descr & "' ?", MsgBoxStyle.YesNo, "Elimina")
            If r = MsgBoxResult.Yes Then
                ' After RemoveAt, later entries move up one place, so the grid is rebuilt at once
                ' to keep header numbers matching list positions.
                edif.parProg.RemoveAt(indPar - 1)
                AggOpa()
            End If
        End If
        indPar = 0
    End Sub

    ''' <summary>
    ''' A fresh structure built with clima goes to the dialog through its shared field; on OK,
    ''' VarParete(1) merges it, and the 1 makes a retry reopen this Add dialog.
    ''' </summary>
    Private Sub BtnAggOpa_Click(sender As Object, e As EventArgs) Handles btnAggOpa.Click
        FrmArchOpa.parete = New ClsPareteLeto(clima)

        If (FrmArchOpa.ShowDialog = DialogResult.OK) Then
            Call VarParete(1)
        End If

    End Sub
    Private Sub GrdOpa_Resize(sender As Object, e As EventArgs) Handles grdOpa.Resize
        Dim i As Integer = grdOpa.Width() - 600 - 100
    End Sub

    Private Sub BtnModOpa_Click(sender As Object, e As EventArgs) Handles btnModOpa.Click
        If indPar = 0 Then
            MessageBox.Show("Selezionare la struttura da modificare")
            Exit Sub
        End If
        ' The list element itself goes to the dialog; on OK, VarParete(2) merges it, and the 2
        ' makes a retry reopen this Modify dialog.
        FrmArchOpa.parete = edif.parProg(indPar - 1)
        If (FrmArchOpa.ShowDialog = DialogResult.OK) Then
            Call VarParete(2)
        End If
    End Sub
    ''' <summary>
    ''' Merges the dialog's object into parProg using the description as the key. N counts 1-based
    ''' positions during a linear search. For example, with three entries and no match, N ends at 4,
    ''' which is greater than Count, so the object is appended; a match at the second entry stops
    ''' with N = 2 and targets index 1.
    ''' </summary>
    Private Sub VarParete(bVar As Byte)
        Dim p As ClsPareteLeto = FrmArchOpa.parete
        Dim N As Integer = 1
        For Each st As ClsPareteLeto In edif.parProg
            If st.Descr = p.Descr Then Exit For
            N += 1
        Next
        If N > edif.parProg.Count Then
            edif.parProg.Add(p)
            AggOpa()
        Else
            ' Descrizione esistente
            Dim r As DialogResult = MessageBox.Show("Elemento già presente. Sovrascrivere?", "Aggiungi elemento opaco", MessageBoxButtons.YesNoCancel)
            ' Cancel leaves the list unchanged. Yes overwrites the match. No asks for a new
            ' description and reopens the dialog the call came from.
            If r = DialogResult.Cancel Then Exit Sub
            If r = DialogResult.Yes Then
                ' Checked before the overwrite so the user can stop before a structure the project
                ' already uses is changed.
                Dim bProgUsed As Boolean = edif.VerParProg(p)
                If bProgUsed Then
                    r = MessageBox.Show("Nel progetto è utilizzata la struttura '" & p.Descr & "'. Il progetto verrà modificato. Continuare?", "Modifica struttura", MessageBoxButtons.OKCancel)
                    If r = DialogResult.Cancel Then Exit Sub

                End If
                ' The match is replaced with a clone of the dialog's object, not the object
                ' itself.
                edif.parProg.Item(N - 1) = p.Clone
                If bProgUsed Then
                    Application.UseWaitCursor = True
                    ' With True, VerParProg pushes the new data into the project; the wait cursor
                    ' covers that step, which only runs when the structure is in use.
                    edif.VerParProg(p, True)
                    Application.UseWaitCursor = False
                    MessageBox.Show("Progetto aggiornato")
                End If
                AggOpa()
            Else
                MessageBox.Show("Modificare la descrizione")
                ' bVar records which button started the edit, so the user returns to the same
                ' dialog to change the description.
                If bVar = 2 Then
                    Call BtnModOpa_Click(Nothing, Nothing)
                Else
                    Call BtnAggOpa_Click(Nothing, Nothing)
                End If
            End If
        End If
    End Sub
    Private Sub BtnDuplOpa_Click(sender As Object, e As EventArgs)
        Dim s As String
        If indPar = 0 Then
            MessageBox.Show("Selezionare la struttura da duplicare")
            Exit Sub
        End If
        Dim p As ClsPareteLeto = edif.parProg.Item(indPar - 1).Clone
        s = InputBox("Modificare la descrizione", , p.Descr)
        p.Descr = s
    End Sub

    ''' <summary>
    ''' Imports every row of the pareti table from a .pan file and appends each one to parProg with
    ''' no description check, so repeated imports add duplicates. ClsPareteLeto.Apri loads each
    ''' structure by its IDpar from the pareti and paretiMat tables.
    ''' </summary>
    Private Sub BtnProgPan_Click(sender As Object, e As EventArgs) Handles btnProgPan.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "File Pan (*.pan)|*.pan"
        Dim r As DialogResult = dlg.ShowDialog(Me)
        If r = DialogResult.Cancel Then Exit Sub
        Dim sfile As String = dlg.FileName
        Dim cn As New OleDbConnection
        cn.ConnectionString = StringaConn(TipoConn.Access, sfile)
        Try
            cn.Open()
        Catch ex As Exception
            ' The SQLite fallback depends on the text of the open error containing "Formato di
            ' database". Any other open failure is shown to the user and nothing is imported.
            If ex.Message Like "*Formato di database*" Then 'database sqlite
                Dim cnSql As New SQLiteConnection()
                cnSql.ConnectionString = StringaConn(TipoConn.SQLite, sfile)
                cnSql.Open()
                Dim cmdSql As New SQLiteCommand("SELECT * FROM pareti ORDER BY IDpar", cnSql)
                Dim rdrSql As SQLiteDataReader
                Try
                    rdrSql = cmdSql.ExecuteReader
                Catch ex1 As Exception
                    MessageBox.Show(ex1.Message)
                    Exit Sub

                End Try
                While rdrSql.Read
                    Dim id As Integer = rdrSql.Item("IDpar")
                    Dim p As New ClsPareteLeto(clima)
                    ' On the SQLite path, Apri gets the SQLite connection; on the Access path
                    ' below, it gets the OleDb one.
                    p.Apri(cnSql, "pareti", "paretiMat", 0, id)
                    edif.parProg.Add(p)

                End While
                rdrSql.Close()
                cnSql.Close()
                cnSql.Dispose()
                AggOpa()
            Else
                MessageBox.Show(ex.Message)
            End If
            ' The OleDb connection never opened, so closing it is wrapped in an empty handler and
            ' the procedure returns without reaching the Access path.
            Try
                cn.Close()
                cn.Dispose()
            Catch
            End Try
            Exit Sub
        End Try
        ' Reached only when the Access open succeeded: same query and the same per-row loading as
        ' the SQLite branch.
        Dim cmd As New OleDbCommand("SELECT * FROM pareti ORDER BY IDpar", cn)
        Dim rdr As OleDbDataReader
        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub

        End Try
        While rdr.Read
            Dim id As Integer = rdr.Item("IDpar")
            Dim p As New ClsPareteLeto(clima)

            p.Apri(cn, "pareti", "paretiMat", 0, id)
            edif.parProg.Add(p)
        End While
        rdr.Close()
        cn.Close()
        cn.Dispose()
        AggOpa()
    End Sub

    ''' <summary>
    ''' Works like VarParete on finProg. On overwrite it calls VerFinProg(p, True) even when the
    ''' window is not in use, and shows no wait cursor or confirmation.
    ''' </summary>
    Private Sub VarFinestra(bVar As Byte)
        Dim p As ClsFinestra = FrmArchFin.finestra
        Dim N As Integer = 1
        For Each st As ClsFinestra In edif.finProg
            If st.Descr = p.Descr Then Exit For
            N += 1
        Next
        If N > edif.finProg.Count Then
            edif.finProg.Add(p)
            AggFin()
        Else
            ' Descrizione esistente
            Dim r As DialogResult = MessageBox.Show("Elemento già presente. Sovrascrivere?", "Aggiungi elemento trasparente", MessageBoxButtons.YesNoCancel)
            If r = DialogResult.Cancel Then Exit Sub
            If r = DialogResult.Yes Then
                ' Asks whether the project uses this window, so the user can cancel before the
                ' overwrite.
                Dim bProgUsed As Boolean = edif.VerFinProg(p)
                If bProgUsed Then
                    r = MessageBox.Show("Nel progetto è utilizzata la struttura '" & p.Descr & "'. Il progetto verrà modificato. Continuare?", "Modifica struttura", MessageBoxButtons.OKCancel)
                    If r = DialogResult.Cancel Then Exit Sub

                End If
                edif.finProg.Item(N - 1) = p.Clone
                edif.VerFinProg(p, True)
                AggFin()
            Else
                MessageBox.Show("Modificare la descrizione")
                If bVar = 2 Then
                    Call BtnModFin_Click(Nothing, Nothing)
                Else
                    Call BtnAggFin_Click(Nothing, Nothing)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the window grid in list order, with header N+1 for finProg(N).
    ''' </summary>
    Private Sub AggFin()
        Dim grd As DataGridView = grdFin
        grd.Rows.Clear()
        Dim N As Integer = 0
        For Each w As ClsFinestra In edif.finProg
            grd.Rows.Add()
            grd.Rows(N).HeaderCell.Value = (N + 1).ToString
            grd.Rows(N).Cells(0).Value = w.Descr
            grd.Rows(N).Cells(1).Value = w.Area.ToString("0.00")
            grd.Rows(N).Cells(2).Value = w.Ucorr.ToString("0.00")
            ' The last column is the product of Ggln and Fshut; for example 0.60 × 0.50 is shown
            ' as "0.30".
            grd.Rows(N).Cells(3).Value = (w.Trasp.Ggln * w.Scherm.Fshut).ToString("0.00")
            N += 1
        Next
        grd = Nothing
    End Sub
    Private Sub GrdFin_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdFin.CellClick
        If e.RowIndex < 0 Then
            indFin = 0
        Else
            ' Same 1-based header mapping as the opaque grid: header "2" selects finProg(1).
            indFin = grdFin.Rows(e.RowIndex).HeaderCell.Value
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the opaque delete: the in-use exit keeps indFin, and the other paths reset it.
    ''' </summary>
    Private Sub BtnElimFin_Click(sender As Object, e As EventArgs) Handles btnElimFin.Click
        If indFin = 0 Then
            MsgBox("Selezionare il serramento da eliminare", MsgBoxStyle.OkOnly, "Elimina")
            Exit Sub
        End If
        If edif.VerFinProg(edif.finProg.Item(indFin - 1)) = True Then
            MsgBox("Nel progetto è utilizzata la struttura '" & (edif.finProg(indFin - 1)).Descr & "'. Impossibile eliminarla.", MsgBoxStyle.OkOnly)
            Exit Sub
        Else
            Dim r = MsgBox("Eliminare '" & (edif.finProg(indFin - 1)).Descr & "' ?", MsgBoxStyle.YesNo, "Elimina")
            If r = MsgBoxResult.Yes Then
                edif.finProg.RemoveAt(indFin - 1)
                AggFin()

            End If
        End If
        indFin = 0
    End Sub

    Private Sub BtnAggFin_Click(sender As Object, e As EventArgs) Handles btnAggFin.Click
        ' A new window built with clima; VarFinestra(1) lets a retry reopen this Add dialog.
        FrmArchFin.finestra = New ClsFinestra(clima)

        If (FrmArchFin.ShowDialog = DialogResult.OK) Then
            Call VarFinestra(1)
        End If
    End Sub

    Private Sub BtnModFin_Click(sender As Object, e As EventArgs) Handles btnModFin.Click
        If indFin = 0 Then
            MessageBox.Show("Selezionare la struttura da modificare")
            Exit Sub
        End If
        ' Passes the selected list element; VarFinestra(2) lets a retry reopen Modify.
        FrmArchFin.finestra = edif.finProg(indFin - 1)
        If (FrmArchFin.ShowDialog = DialogResult.OK) Then
            Call VarFinestra(2)
        End If
    End Sub

    Private Sub BtnDuplTrasp_Click(sender As Object, e As EventArgs)
        Dim s As String
        If indFin = 0 Then
            MessageBox.Show("Selezionare la struttura da duplicare")
            Exit Sub
        End If
        Dim f As ClsFinestra
        f = edif.finProg.Item(indFin - 1).Clone
        edif.finProg.Add(f)
        AggFin()

    End Sub

    ''' <summary>
    ''' Any exception that escapes ApriApollo triggers a second try with SQLite. ApriApollo also
    ''' switches to SQLite by itself on the format message, and the grid is refreshed after either
    ''' route.
    ''' </summary>
    Private Sub BtnProgApollo_Click(sender As Object, e As EventArgs) Handles btnProgApollo.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "File Apollo (*.apollo)|*.apollo"
        Dim r As DialogResult = dlg.ShowDialog(Me)
        If r = DialogResult.Cancel Then Exit Sub
        Dim sfile As String = dlg.FileName
        Try
            ApriApollo(sfile)
        Catch ex As Exception
            ApriApolloSql(sfile)
        End Try
        AggFin()
    End Sub
    ''' <summary>
    ''' Loads every row of the finestre table from an Access file into finProg; each window is read
    ''' by ClsFinestra.Apri using the row's id.
    ''' </summary>
    Private Sub ApriApollo(sfile As String)
        Dim cn As New OleDbConnection
        cn.ConnectionString = StringaConn(TipoConn.Access, sfile)
        Try
            cn.Open()
        Catch ex As Exception
            ' On the format message the SQLite reader is called and this procedure returns. Other
            ' open errors are only shown and are not rethrown, so the caller's fallback does not
            ' run for them.
            If ex.Message Like "*Formato di database*" Then 'database sqlite
                ApriApolloSql(sfile)
            Else
                MessageBox.Show(ex.Message)

            End If
            Exit Sub
        End Try
        ' The id column may be named ID or IDfin. The query first sorts by ID, and if that fails
        ' it runs again with IDfin; an error from the second try reaches the caller's SQLite
        ' fallback.
        Dim cmd As New OleDbCommand("SELECT * FROM finestre ORDER BY ID", cn)
        Dim rdr As OleDbDataReader
        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finestre ORDER BY IDfin"
            rdr = cmd.ExecuteReader
        End Try
        While rdr.Read
            Dim id As Integer
            Try
                ' The same ID/IDfin check is repeated for each row to read the key.
                id = rdr.Item("ID")
            Catch ex As Exception
                id = rdr.Item("IDfin")
            End Try
            Dim f As New ClsFinestra(clima)
            f.Apri(cn, id)
            edif.finProg.Add(f)

        End While
        rdr.Close()
        cn.Close()
        cn.Dispose()
    End Sub
    ''' <summary>
    ''' SQLite reader for Apollo files; it expects the IDfin column only. If the query fails, it
    ''' returns with nothing added.
    ''' </summary>
    Private Sub ApriApolloSql(sfile As String)
        Dim cn As New SQLiteConnection
        cn.ConnectionString = StringaConn(TipoConn.SQLite, sfile)
        Try
            cn.Open()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

            Exit Sub
        End Try
        Dim cmd As New SQLiteCommand("SELECT * FROM finestre ORDER BY IDfin", cn)
        Dim rdr As SQLiteDataReader
        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception

            Exit Sub
        End Try
        While rdr.Read
            Dim id As Integer
            id = rdr.Item("IDfin")
            Dim f As New ClsFinestra(clima)
            f.Apri(cn, id)
            edif.finProg.Add(f)

        End While
        rdr.Close()
        cn.Close()
        cn.Dispose()
    End Sub
    Private Sub BtnAggPon_Click(sender As Object, e As EventArgs) Handles btnAggPon.Click
        ' ClsGiunto takes no clima argument, unlike the other two kinds. VarPonte(1) lets a retry
        ' reopen this Add dialog.
        FrmArchPon.ponte = New ClsGiunto()

        If (FrmArchPon.ShowDialog = DialogResult.OK) Then
            Call VarPonte(1)
        End If
    End Sub
    ''' <summary>
    ''' Works like VarParete on ponProg. On overwrite it calls VerPonProg(p, True) whether or not
    ''' the junction is in use.
    ''' </summary>
    Private Sub VarPonte(bVar As Byte)
        Dim p As ClsGiunto = FrmArchPon.ponte
        Dim N As Integer = 1
        For Each st As ClsGiunto In edif.ponProg
            If st.Descr = p.Descr Then Exit For
            N += 1
        Next
        If N > edif.ponProg.Count Then
            edif.ponProg.Add(p)
            AggPon()
        Else
            ' Descrizione esistente
            Dim r As DialogResult = MessageBox.Show("Elemento già presente. Sovrascrivere?", "Aggiungi ponte termico", MessageBoxButtons.YesNoCancel)
            If r = DialogResult.Cancel Then Exit Sub
            If r = DialogResult.Yes Then
                ' Asks whether the project uses this junction before the overwrite, so the user
                ' can cancel.
                Dim bProgUsed As Boolean = edif.VerPonProg(p)
                If bProgUsed Then
                    r = MessageBox.Show("Nel progetto è utilizzata la struttura '" & p.Descr & "'. Il progetto verrà modificato. Continuare?", "Modifica struttura", MessageBoxButtons.OKCancel)
                    If r = DialogResult.Cancel Then Exit Sub

                End If
                edif.ponProg.Item(N - 1) = p.Clone
                edif.VerPonProg(p, True)
                AggPon()
            Else
                MessageBox.Show("Modificare la descrizione")
                If bVar = 2 Then
                    Call BtnModPon_Click(Nothing, Nothing)
                Else
                    Call BtnAggPon_Click(Nothing, Nothing)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the junction grid in list order; Psi is shown to three decimals, for example 0.0625
    ''' as "0.063".
    ''' </summary>
    Public Sub AggPon()
        Dim grd As DataGridView = grdPon
        grd.Rows.Clear()
        Dim N As Integer = 0
        For Each w As ClsGiunto In edif.ponProg
            grd.Rows.Add()
            grd.Rows(N).HeaderCell.Value = (N + 1).ToString
            grd.Rows(N).Cells(0).Value = w.Descr
            grd.Rows(N).Cells(1).Value = w.Psi.ToString("0.000")
            N += 1
        Next
        grd = Nothing
    End Sub


    Private Sub BtnModPon_Click(sender As Object, e As EventArgs) Handles btnModPon.Click
        If indPon = 0 Then
            MessageBox.Show("Selezionare la struttura da modificare")
            Exit Sub
        End If

        ' Passes the selected list element; VarPonte(2) lets a retry reopen Modify.
        FrmArchPon.ponte = edif.ponProg(indPon - 1)
        If (FrmArchPon.ShowDialog = DialogResult.OK) Then
            Call VarPonte(2)
        End If

    End Sub

    ''' <summary>
    ''' The in-use exit keeps indPon; the other paths reset it to 0.
    ''' </summary>
    Private Sub BtnElimPon_Click(sender As Object, e As EventArgs) Handles btnElimPon.Click
        If indPon = 0 Then
            MsgBox("Selezionare il ponte termico da eliminare", MsgBoxStyle.OkOnly, "Elimina")
            Exit Sub
        End If
        Dim bBusy = edif.VerPonProg(edif.ponProg(indPon - 1))
        If bBusy = True Then
            Dim f = MsgBox("Nel progetto è utilizzata il ponte termico '" & (edif.ponProg(indPon - 1)).Descr & "'. Impossibile eliminarlo.", MsgBoxStyle.OkOnly)
            Exit Sub
        Else
            Dim r = MsgBox("Eliminare '" & (edif.ponProg(indPon - 1)).Descr & "' ?", MsgBoxStyle.YesNo, "Elimina")
            If r = MsgBoxResult.Yes Then
                edif.ponProg.RemoveAt(indPon - 1)
                AggPon()
            End If
        End If
        indPon = 0
    End Sub

    Private Sub GrdPon_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdPon.CellClick
        If e.RowIndex < 0 Then
            indPon = 0
        Else
            ' Same 1-based mapping: header "1" selects ponProg(0).
            indPon = grdPon.Rows(e.RowIndex).HeaderCell.Value
        End If

    End Sub

    ''' <summary>
    ''' Imports the ponti table of an .iris file, mapping each row straight into a new ClsGiunto
    ''' without calling Apri; rows are appended without checking for duplicates.
    ''' </summary>
    Private Sub BtnProgIris_Click(sender As Object, e As EventArgs) Handles btnProgIris.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "File Iris (*.iris)|*.iris"
        Dim r As DialogResult = dlg.ShowDialog(Me)
        If r = DialogResult.Cancel Then Exit Sub
        Dim sfile As String = dlg.FileName
        Dim cn As New OleDbConnection
        cn.ConnectionString = StringaConn(TipoConn.Access, sfile)
        Try
            cn.Open()
        Catch ex As Exception
            ' Same message-based SQLite fallback as the .pan import. A failed SQLite query returns
            ' without refreshing the grid.
            If ex.Message Like "*Formato di database*" Then 'sqlite
                Dim cnSql As New SQLiteConnection()
                cnSql.ConnectionString = StringaConn(TipoConn.SQLite, sfile)
                cnSql.Open()
                Dim cmdSql As New SQLiteCommand("SELECT * FROM ponti ORDER BY ID", cnSql)
                Dim rdrSql As SQLiteDataReader
                Try
                    rdrSql = cmdSql.ExecuteReader
                Catch
                    Exit Sub

                End Try
                While rdrSql.Read
                    Dim pt As New ClsGiunto
                    pt.Descr = rdrSql.Item("descr").ToString
                    pt.cat = rdrSql.Item("cat").ToString
                    ' The Psi column depends on edif.bMisInt: a value of 1 reads PsiInt, and any
                    ' other value reads PsiEst.
                    If edif.bMisInt = 1 Then
                        pt.Psi = rdrSql.Item("PsiInt")
                    Else
                        pt.Psi = rdrSql.Item("PsiEst")
                    End If
                    edif.ponProg.Add(pt)

                End While
                rdrSql.Close()
                cnSql.Close()
                cnSql.Dispose()
            Else
                MessageBox.Show(ex.Message)
            End If
            Try
                cn.Close()
                cn.Dispose()
            Catch
            End Try
            ' The grid is refreshed on the fallback path too, since the procedure exits here.
            AggPon()
            Exit Sub
        End Try
        Dim cmd As New OleDbCommand("SELECT * FROM ponti ORDER BY ID", cn)
        Dim rdr As OleDbDataReader
        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        ' Access path: the same field mapping and the same Psi column choice as the SQLite branch.
        While rdr.Read
            Dim pt As New ClsGiunto
            pt.Descr = rdr.Item("descr").ToString
            pt.cat = rdr.Item("cat").ToString
            If edif.bMisInt = 1 Then
                pt.Psi = rdr.Item("PsiInt")
            Else
                pt.Psi = rdr.Item("PsiEst")
            End If
            edif.ponProg.Add(pt)
        End While
        rdr.Close()
        cn.Close()
        cn.Dispose()
        AggPon()
    End Sub
End Class
