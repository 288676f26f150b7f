' Manages the program's two databases and fills its list grids. One is a shared OLE DB database in
' the application's DATI folder; the other is a per-user SQLite database whose folder is read from
' percorsoDb.txt under the user's Documents folder. ImpostaDB must run first: it sets the paths,
' opens conn, fills dsZenvozo, reads percorsoDb and then calls ApriConnUte. If the user file
' cannot be opened in place, ApriConnUte moves it into the local temp folder, leaves a
' zenvozoU.temp marker and sets bDatiServer; ChiudiConnServer later copies it back and removes the
' marker. UpdateCampo, CopiaColonna, the CreaTabella methods and the Carica grid loaders all work
' through the shared connections.
Imports torvemex.clima
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.IO


Public Module ZenvozoIO

    ''' <summary>
    ''' Selects the format StringaConn builds; any value other than Sqlite falls into the OLE DB
    ''' branch.
    ''' </summary>
    Public Enum TipoConn
        OleDb = 1
        Sqlite = 2
    End Enum

    Public Function StringaConn(tc As TipoConn, sFile As String, Optional psswd As String = "") As String
        Dim s As String = ""
        If tc = TipoConn.Sqlite Then
            s = "Data Source=" & sFile & ";Version=3;"
            s += "Pooling=true; "
            If Not String.IsNullOrEmpty(psswd) Then s += "Password='" & psswd & "';"
        Else
            s = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sFile & ";"
            If Not String.IsNullOrEmpty(psswd) Then s += "Jet OLEDB:Database Password='" & psswd & "';"
        End If
        Return s
    End Function

    ''' <summary>
    ''' percorsoDb is the folder holding the user database files: it starts as percorsoUte and is
    ''' then replaced by the first line of percorsoDb.txt; old_percorsoDb keeps the value it had
    ''' before that file was read.
    ''' </summary>
    Public percorsoAppl As String, percorsoUte As String, percorsoDb As String, old_percorsoDb As String
    ''' <summary>
    ''' ApriConnUte replaces this object with a new instance, so a reference taken before ImpostaDB
    ''' runs points to a different connection.
    ''' </summary>
    Public connUte As SQLiteConnection = New SQLiteConnection
    ''' <summary>
    ''' True only while connUte works on the copy moved into the temp folder; ChiudiConnServer does
    ''' nothing unless it is set.
    ''' </summary>
    Public bDatiServer As Boolean = False
    ''' <summary>
    ''' Replaced and opened by ImpostaDB; used for the legenda fill and by CaricaPareti when bDb is
    ''' 1.
    ''' </summary>
    Public conn As OleDbConnection = New OleDbConnection
    Public Prog As ClsProg
    Public psswd As String = "<DB_PASSWORD>"
    Public psswdTEP As String = "<TEP_PASSWORD>"
    ''' <summary>
    ''' Rebuilt by ImpostaDB with one table, "legenda", ordered by ID.
    ''' </summary>
    Public dsZenvozo As DataSet = New DataSet

    'Imposta database
    Sub ImpostaDB()
        Dim sr As StreamReader

        'percorso app
        Try
            percorsoAppl = My.Application.Info.DirectoryPath
        Catch ex As Exception
            MessageBox.Show("impostaDB 1 " & ex.Message & " " & percorsoAppl)
        End Try

        'percorso database utente
        Try
            ' The user folder is a fixed subfolder of Documents; it is created further down if
            ' missing.
            percorsoUte = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Software ZENVOZO"
        Catch ex As Exception
            ' The Like pattern matches any message containing "Documenti", and only then is the
            ' user asked for a folder; any other failure just shows a message and leaves
            ' percorsoUte unset.
            If ex.Message Like "*Documenti*" Then
                Dim ofd As New FolderBrowserDialog With {.Description = "Seleziona la cartella contenente il database utente"}
                ofd.ShowDialog()
                percorsoUte = ofd.SelectedPath
            Else
                MessageBox.Show("impostaDB 2 " & ex.Message)
            End If
        End Try

        ' Until the path file is read, the user database lives in the user folder itself.
        percorsoDb = percorsoUte
        old_percorsoDb = percorsoDb

        'connessione al database comune
        conn = New OleDbConnection With {.ConnectionString = StringaConn(TipoConn.OleDb, percorsoAppl & "\DATI\zenvozo.mdb", psswd)}
        ' A failed Open only shows a message; the Fill below is not inside a Try, so an error
        ' there leaves ImpostaDB.
        Try
            conn.Open()
        Catch ex As Exception
            MessageBox.Show("impostaDB 3 " & ex.Message)
        End Try

        'dataset unico di riferimento
        dsZenvozo = New DataSet
        Dim da As New OleDbDataAdapter("SELECT * FROM legenda ORDER BY ID", conn)
        da.Fill(dsZenvozo, "legenda")

        ' The folder must exist before percorsoDb.txt can be written into it.
        If Not My.Computer.FileSystem.DirectoryExists(percorsoUte) Then
            Try
                My.Computer.FileSystem.CreateDirectory(percorsoUte)
            Catch ex As Exception
                MessageBox.Show("impostaDB 4 " & ex.Message)
            End Try
        End If

        ' On first run the file is written with the user folder itself, so both paths coincide;
        ' editing its first line points the user database at another folder.
        If Not My.Computer.FileSystem.FileExists(percorsoUte & "\percorsoDb.txt") Then
            Try
                Dim s As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(percorsoUte & "\percorsoDb.txt", False)
                s.WriteLine(percorsoUte)
                s.Close()
            Catch ex As Exception
                MessageBox.Show("impostaDB 5 " & ex.Message)
            End Try
        End If
        ' The reader is opened outside the Try, so if the file could not be written above, the
        ' exception leaves ImpostaDB.
        sr = My.Computer.FileSystem.OpenTextFileReader(percorsoUte & "\percorsoDb.txt")
        Try
            percorsoDb = sr.ReadLine()
            sr.Close()
        Catch ex As Exception
            MessageBox.Show("impostaDB 6 " & ex.Message)
        End Try
        ' Runs last because it needs both percorsoAppl and percorsoDb.
        ApriConnUte()
    End Sub

    ''' <summary>
    ''' Opens the SQLite user database in percorsoDb, first copying the DATI template if the file is
    ''' missing. If the file cannot be opened in place, it is moved into the local temp folder and
    ''' opened there, with bDatiServer set so that ChiudiConnServer copies it back.
    ''' </summary>
    Sub ApriConnUte()
        'copia dei database nel caso non siano ancora presenti
        If Not My.Computer.FileSystem.FileExists(percorsoDb & "\zenvozoU.db") Then
            ' The marker exists only while some session holds the database in its temp folder, so
            ' a missing file plus a marker means the database is in use; the method returns and
            ' leaves connUte closed.
            If My.Computer.FileSystem.FileExists(percorsoDb & "\zenvozoU.temp") Then
                MessageBox.Show("Il database è in uso da altro utente. Impossibile proseguire.", "Database condiviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                If connUte.State = ConnectionState.Open Then connUte.Close()
                Exit Sub
            End If
            Try
                My.Computer.FileSystem.CopyFile(percorsoAppl & "\DATI\zenvozoU.db", percorsoDb & "\zenvozoU.db")
            Catch ex As Exception
                MessageBox.Show("apri connUte 1 " & ex.Message)
            End Try
        End If

        'connessione al database utente
        connUte = New SQLiteConnection With {.ConnectionString = StringaConn(TipoConn.Sqlite, percorsoDb & "\zenvozoU.db")}
        ' Reset before each attempt so that an earlier fallback does not leave it set.
        bDatiServer = False
        Try
            ' Any failure here starts the temp-folder fallback below.
            connUte.Open()
        Catch
            Try

                ' A stale copy left by an earlier fallback is deleted first, because MoveFile
                ' without overwrite throws when the destination already exists.
                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db") Then
                    My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db")
                End If

                Try
                    ' This copy stays beside the original path and is the in-use marker checked
                    ' above; if copying fails, only a message is shown and the move still runs
                    ' without a marker.
                    My.Computer.FileSystem.CopyFile(percorsoDb & "\zenvozoU.db", percorsoDb & "\zenvozoU.temp")
                Catch ex As Exception
                    MessageBox.Show("apri connUte 3 " & ex.Message)
                End Try

                ' Moving rather than copying removes zenvozoU.db from percorsoDb, so another
                ' session finds it missing and, seeing the marker, stops. If the move throws, the
                ' outer Catch shows a message and bDatiServer stays False.
                My.Computer.FileSystem.
                    MoveFile(percorsoDb & "\zenvozoU.db", My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db")
                bDatiServer = True

                Try
                    ' The same connection object is reused, pointed at the temp copy; it is still
                    ' closed because the first Open failed.
                    connUte.ConnectionString = StringaConn(TipoConn.Sqlite, My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db")
                    connUte.Open()
                Catch ex As Exception
                    MessageBox.Show("apri connUte 4 " & ex.Message)
                End Try

            Catch ex As Exception
                MessageBox.Show("apri connUte 5 " & ex.Message)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Copies the climate database template only when percorsoDb has none, so an existing file is
    ''' never overwritten; no connection is opened here.
    ''' </summary>
    Sub IniClimaUte()
        If Not My.Computer.FileSystem.FileExists(percorsoDb & "\climaU.mdb") Then
            'copia del database climatico utente
            Try
                My.Computer.FileSystem.CopyFile(percorsoAppl & "\DATI\climaU.mdb", percorsoDb & "\climaU.mdb")
            Catch ex As Exception
                MessageBox.Show("Connessione dati climatici utente: " & ex.Message)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Undoes the fallback in ApriConnUte. Any zenvozoU.db in percorsoDb is deleted because
    ''' CopyFile without overwrite would throw. The temp copy is then copied back, and the marker is
    ''' removed last, so other sessions stay blocked until the copy is in place. The temp copy
    ''' itself is left for the next fallback to delete.
    ''' </summary>
    Sub ChiudiConnServer()
        If bDatiServer Then
            Try
                If My.Computer.FileSystem.FileExists(percorsoDb & "\zenvozoU.db") Then _
                    My.Computer.FileSystem.DeleteFile(percorsoDb & "\zenvozoU.db")

                My.Computer.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db", percorsoDb & "\zenvozoU.db")
                If My.Computer.FileSystem.FileExists(percorsoDb & "\zenvozoU.temp") Then _
                    My.Computer.FileSystem.DeleteFile(percorsoDb & "\zenvozoU.temp")
            Catch ex As Exception
                MessageBox.Show("chiudi conn " & ex.Message)
            End Try
        End If
    End Sub


    'modifica il valore in una colonna, ed eventualmente la aggiunge
    Public Sub UpdateCampo(cnn As OleDbConnection, tabella As String, campo As String, tipo As String,
                           val0, val, ID As Integer,
                           Optional sID1 As String = "", Optional ID1 As Integer = 0)

        ' Sets campo to val in row ID, also matching sID1=ID1 when sID1 is given. Any failure is
        ' treated as a missing column: the column is added with type tipo and default val0, every
        ' row is set to val0, and the original command runs again. Example: "pareti", "U",
        ' "DOUBLE", val0 0, val 1.2, ID 5 gives "UPDATE pareti SET U=@U WHERE ID=@ID"; if U is
        ' absent, "ALTER TABLE pareti ADD U DOUBLE DEFAULT 0" runs, all rows get 0, then row 5
        ' gets 1.2.
        Dim s As String = String.Format("UPDATE {0} SET {1}=@{2} WHERE ID=@ID", tabella, campo, campo)
        If Not String.IsNullOrEmpty(sID1) Then s += String.Format(" AND {0}=@{1}", sID1, sID1)

        Dim cmd As New OleDbCommand(s, cnn)
        Try
            ' OLE DB binds parameters by position, so they are added in placeholder order: the
            ' value, then ID, then the optional second key.
            With cmd.Parameters
                .AddWithValue(String.Format("@{0}", campo), val)
                .AddWithValue("@ID", ID)
                If Not String.IsNullOrEmpty(sID1) Then _
                    .AddWithValue(String.Format("@{0}", sID1), ID1)
            End With
            cmd.ExecuteNonQuery()

        Catch eEc As Exception 'colonna inesistente
            Try
                Dim cmd0 As New OleDbCommand("", cnn)
                ' val0 is put into the statement as text, so its string form must already be a
                ' valid literal for tipo.
                cmd0.CommandText = String.Format("ALTER TABLE {0} ADD {1} {2} DEFAULT {3}", tabella, campo, tipo, val0)
                cmd0.ExecuteNonQuery()
                ' This update has no WHERE, so it writes val0 into every existing row.
                If Not String.IsNullOrEmpty(val0.ToString()) Then
                    cmd0.CommandText = String.Format("UPDATE {0} SET {1}=@{2}", tabella, campo, campo)
                    cmd0.Parameters.AddWithValue(String.Format("@{0}", campo), val0)
                    cmd0.ExecuteNonQuery()
                End If
                ' Reruns the first command with its parameters still attached; if this fails too,
                ' both error messages are shown together.
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("UpdateCampo " & eEc.Message & " " & ex.Message)
            End Try
        End Try

    End Sub

    'modifica il valore in una colonna, ed eventualmente la aggiunge
    Public Sub UpdateCampo(cnn As SQLiteConnection, tabella As String, campo As String, tipo As String,
                           val0, val, ID As Integer,
                           Optional sID1 As String = "", Optional ID1 As Integer = 0)

        ' The SQLite form of the method above, with the same recovery path; its parameters are
        ' matched by name, so their order does not matter.
        Dim s As String = String.Format("UPDATE {0} SET {1}=@{2} WHERE ID=@ID", tabella, campo, campo)
        If Not String.IsNullOrEmpty(sID1) Then s += String.Format(" AND {0}=@{1}", sID1, sID1)

        Dim cmd As New SQLiteCommand(s, cnn)
        Try
            With cmd.Parameters
                .AddWithValue(String.Format("@{0}", campo), val)
                .AddWithValue("@ID", ID)
                If Not String.IsNullOrEmpty(sID1) Then _
                    .AddWithValue(String.Format("@{0}", sID1), ID1)
            End With
            cmd.ExecuteNonQuery()

        Catch eEc As Exception 'colonna inesistente
            Try
                Dim cmd0 As New SQLiteCommand("", cnn)
                cmd0.CommandText = String.Format("ALTER TABLE {0} ADD {1} {2} DEFAULT {3}", tabella, campo, tipo, val0)
                cmd0.ExecuteNonQuery()
                ' Fills val0 into every row, exactly as the OLE DB version does.
                If Not String.IsNullOrEmpty(val0.ToString()) Then
                    cmd0.CommandText = String.Format("UPDATE {0} SET {1}=@{2}", tabella, campo, campo)
                    cmd0.Parameters.AddWithValue(String.Format("@{0}", campo), val0)
                    cmd0.ExecuteNonQuery()
                End If
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("UpdateCampo " & eEc.Message & " " & ex.Message)
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Walks the table in IDtab order and, for each row whose colOrig is positive, writes that
    ''' value into colDest of the same row through a second command on the same connection. Values
    ''' of zero or less are skipped, so colDest keeps its value there. The value text passes through
    ''' VirgPunto before it is put into the statement.
    ''' </summary>
    Public Sub CopiaColonna(cnn As SQLiteConnection, tabella As String, IDtab As String, colOrig As String, colDest As String)
        Try
            Dim cmd As New SQLiteCommand(cnn)
            Dim rd As SQLiteDataReader = (New SQLiteCommand((String.Format("SELECT * FROM {0} ORDER BY {1}", tabella, IDtab)), cnn)).ExecuteReader()
            While rd.Read
                Try
                    ' A DBNull or non-numeric colOrig fails this conversion and ends the whole
                    ' loop; rows already updated stay updated, and errors outside the loop are
                    ' swallowed by the outer Catch.
                    Dim val As Double = rd(colOrig)
                    If val > 0 Then
                        Dim idtb As Integer = rd(IDtab)
                        cmd.CommandText = String.Format("UPDATE {0} SET {1}={2} WHERE {3}={4}",
                                                         tabella, colDest, val.ToString.VirgPunto, IDtab, idtb)
                        cmd.ExecuteNonQuery()
                    End If
                Catch
                    Exit While
                End Try
            End While
            rd.Close()
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Has no IF NOT EXISTS and no Try, so calling it when materiali already exists throws to the
    ''' caller.
    ''' </summary>
    Public Sub CreaTabellaMateriali(cnn As SQLiteConnection)
        Dim s As String

        s = "CREATE TABLE materiali("
        s += "ID INT DEFAULT 0,"
        s += "nr INT DEFAULT 0,"
        s += "cat VARCHAR(3),"
        s += "descr VARCHAR(255),"
        s += "spess DOUBLE DEFAULT 0,"
        s += "rho DOUBLE DEFAULT 0,"
        s += "lambda DOUBLE DEFAULT 0,"
        s += "c DOUBLE DEFAULT 0,"
        s += "mu DOUBLE DEFAULT 0,"
        s += "bUte TINYINT DEFAULT 0,"
        s += "azienda VARCHAR(255),"
        s += "lambdaD DOUBLE DEFAULT 0,"
        s += "tipo INTEGER DEFAULT 0,"
        s += "Tprog DOUBLE DEFAULT 0,"
        s += "fT DOUBLE DEFAULT 0,"
        s += "W100 DOUBLE DEFAULT 0,"
        s += "URrif DOUBLE DEFAULT 0,"
        s += "Wrif DOUBLE DEFAULT 0,"
        s += "fw DOUBLE DEFAULT 0,"
        s += "URprog DOUBLE DEFAULT 0,"
        s += "rigDin DOUBLE DEFAULT 0)"

        Dim cmd As New SQLiteCommand(s, cnn)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Like CreaTabellaMateriali, it throws to the caller if paretiMat already exists.
    ''' </summary>
    Public Sub CreaTabellaParetiMat(cnn As SQLiteConnection)
        Dim s As String

        s = "CREATE TABLE paretiMat("
        s += "IDpar INT DEFAULT 0,"
        s += "nr INT DEFAULT 0,"
        s += "IDmat INT DEFAULT 0,"
        s += "cat VARCHAR(3),"
        s += "descr TEXT DEFAULT '',"
        s += "descrMulti TEXT DEFAULT '',"
        s += "spess DOUBLE DEFAULT 0,"
        s += "lambda DOUBLE DEFAULT 0,"
        s += "rho DOUBLE DEFAULT 0,"
        s += "c DOUBLE DEFAULT 0,"
        s += "mu DOUBLE DEFAULT 0,"
        s += "epsInt DOUBLE DEFAULT 0,"
        s += "epsEst DOUBLE DEFAULT 0,"
        s += "vent TINYINT DEFAULT 0,"
        s += "areaVent DOUBLE DEFAULT 0,"
        s += "bUte TINYINT DEFAULT 0)"

        Dim cmd As New SQLiteCommand(s, cnn)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Has no key or unique constraint, so duplicate rows for the same IDmat and ur are accepted;
    ''' it throws if sdvar already exists.
    ''' </summary>
    Public Sub CreaTabellaSdVar(cnn As SQLiteConnection)
        Dim s As String

        s = "CREATE TABLE sdvar ("
        s += "IDmat INTEGER DEFAULT 0,"
        s += "ur DOUBLE DEFAULT 0,"
        s += "sd DOUBLE DEFAULT 0)"

        Dim cmd As New SQLiteCommand(s, cnn)
        cmd.ExecuteNonQuery()
    End Sub


    ''' <summary>
    ''' Loads walls into grd. When the application's product name equals the literal checked below,
    ''' every row of pannelli is loaded and bOrient, sFiltro and bDb are ignored. Otherwise bOrient
    ''' -1 returns without touching the grid, and the query is built on either the common or the
    ''' user database.
    ''' </summary>
    Public Sub CaricaPareti(ByRef grd As DataGridView, ByVal bOrient As Integer, ByVal sFiltro As String, bDb As Byte)
        Dim dt As New DataTable
        Dim cmd As IDbCommand
        Dim sCmd As String

        If My.Application.Info.ProductName = "Apollo" Then
            cmd = New SQLiteCommand() With {.Connection = connUte}
            sCmd = "SELECT * FROM pannelli"
        Else
            If bOrient = -1 Then
                Exit Sub
            Else

                Dim bID As Boolean = False
                Dim bIDPar As Boolean = False
                ' LIMIT 0 returns no rows, but the reader's schema still lists every column, which
                ' is all that is needed here.
                Using cmdTmp As New SQLiteCommand("SELECT * FROM pareti LIMIT 0", connUte)
                    Using rd As SQLiteDataReader = cmdTmp.ExecuteReader
                        Dim dt0 As DataTable = rd.GetSchemaTable()
                        For Each kr As DataRow In dt0.Rows
                            Dim sNColonna As String = kr("ColumnName").ToString()
                            If sNColonna = "ID" Then
                                bID = True
                            End If
                            If sNColonna = "IDpar" Then
                                bIDPar = True
                            End If
                        Next
                    End Using
                End Using

                Dim sIDpar As String = "1"

                ' Example: with both columns present, a row with ID=0 and IDpar=12 gets ID_new 12,
                ' and a row with ID=5 gets 5; with neither column, the constant 1 is selected.
                If bID AndAlso bIDPar Then
                    sIDpar = "CASE WHEN ID=0 THEN IDpar ELSE ID END AS ID_new"
                ElseIf bIDPar Then
                    sIDpar = "IDpar AS ID_new"
                ElseIf bID Then
                    sIDpar = "ID AS ID_new"
                End If

                ' The common-database query selects * with no ID_new, so "ORDER BY 1" sorts it by
                ' that table's first column, while the user query sorts by ID_new.
                If bDb = 1 Then
                    cmd = New OleDbCommand() With {.Connection = conn}
                    sCmd = "SELECT * FROM pareti11552 WHERE U>0"
                Else
                    cmd = New SQLiteCommand() With {.Connection = connUte}
                    sCmd = String.Format("SELECT {0}, * FROM pareti WHERE U>0", sIDpar)
                End If
                ' 0 keeps orient=0, 1 keeps orient>0 and 2 keeps orient=-1; any other value adds
                ' no orientation condition.
                Select Case bOrient
                    Case 0
                        sCmd += " AND orient=0"
                    Case 1
                        sCmd += " AND orient>0"
                    Case 2
                        sCmd += " AND orient=-1"
                End Select
                If Not String.IsNullOrEmpty(sFiltro) Then
                    sCmd += " AND descr LIKE @filtro"
                    ' CreateParameter comes through IDbCommand so the same code serves both
                    ' providers; with a single parameter, positional OLE DB binding is not a
                    ' concern.
                    Dim par As IDbDataParameter = cmd.CreateParameter()
                    par.ParameterName = "@filtro"
                    par.Value = "%" & sFiltro & "%"
                    cmd.Parameters.Add(par)
                End If
            End If
        End If
        ' Appended after every WHERE condition, so it closes all three query forms.
        sCmd += " ORDER BY 1"
        cmd.CommandText = sCmd
        ' If the query fails, dt stays empty and is still bound below, so the grid shows no rows.
        Try
            Using rd As IDataReader = cmd.ExecuteReader()
                dt.Load(rd)
            End Using
        Catch ex As Exception
            grd.DataSource = Nothing
        End Try

        grd.DataSource = Nothing

        Try
            ' The paired calls with False and True surround the rebinding; Finally ensures the
            ' second call and ResumeLayout run even when binding throws.
            ZenvozoForm.SendMessage(grd.Handle, 11, False, 0)
            grd.SuspendLayout()
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            ' Only the designer columns mapped here are shown; if one of these names is missing,
            ' the lookup returns Nothing, the assignment throws and the grid is left unbound.
            grd.AutoGenerateColumns = False
            grd.Columns("colDescr").DataPropertyName = "descr"
            grd.Columns("colSpess").DataPropertyName = "spess"
            grd.Columns("colMassaSup").DataPropertyName = "massaSup"
            grd.Columns("colU").DataPropertyName = "U"

            grd.DataSource = dt
        Catch ex As Exception
            grd.DataSource = Nothing
        Finally
            grd.ResumeLayout()
            ZenvozoForm.SendMessage(grd.Handle, 11, True, 0)
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            grd.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
            grd.Refresh()
            ' Leaves no cell selected after the reload.
            grd.CurrentCell = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads windows into grd from the user database, clearing the grid if the finestre table does
    ''' not exist. The name of finestre's first column, whatever it is, is used as the key for the
    ''' join with finTrasp, the grouping and the ordering, so finTrasp must have a column with the
    ''' same name.
    ''' </summary>
    Public Sub CaricaFinestre(ByRef grd As DataGridView, ByVal sFiltro As String)
        Dim bExists As Boolean
        Using cmd As New SQLiteCommand("SELECT count(*) FROM sqlite_master WHERE type='table' AND name='finestre'", connUte)
            bExists = Convert.ToInt32(cmd.ExecuteScalar()) > 0 'se non c'è la tabella delle finestre
        End Using

        If Not bExists Then
            grd.DataSource = Nothing
            Exit Sub
        End If

        Dim sCol As String
        Using cmd As New SQLiteCommand("SELECT * FROM finestre WHERE 1=0", connUte)
            Using rd As SQLiteDataReader = cmd.ExecuteReader()
                ' WHERE 1=0 returns no rows, but GetName still reports the column names.
                sCol = rd.GetName(0)
            End Using
        End Using

        Dim dt As New DataTable
        Dim sCmd As String = String.Format("SELECT DISTINCT(finestre.{0}), finestre.descr, finestre.U, finestre.area, finTrasp.g ", sCol) &
                            "FROM finestre " &
                            String.Format("LEFT JOIN finTrasp ON finestre.{0}=finTrasp.{1} ", sCol, sCol)

        If Not String.IsNullOrEmpty(sFiltro) Then
            sCmd += "WHERE finestre.descr LIKE @filtro "
        End If
        ' Grouping by the key gives one row per window even when finTrasp has several matching
        ' rows; SQLite then takes g from one of those rows.
        sCmd += String.Format("GROUP BY finestre.{0} ", sCol) &
                String.Format("ORDER BY finestre.{0}", sCol)

        Dim cmd1 As New SQLiteCommand(sCmd, connUte)
        If Not String.IsNullOrEmpty(sFiltro) Then cmd1.Parameters.AddWithValue("@filtro", "%" & sFiltro & "%")
        Try
            dt.Load(cmd1.ExecuteReader())
        Catch ex As Exception
            grd.DataSource = Nothing
            Exit Sub
        End Try

        ' Windows with no finTrasp match get g as DBNull from the LEFT JOIN; Ggln turns that into
        ' 0 so the bound column is always numeric.
        dt.Columns.Add("Ggln", GetType(Double))
        For Each kr As DataRow In dt.Rows
            kr("Ggln") = If(IsDBNull(kr("g")), 0, CDbl(kr("g")))
        Next

        grd.DataSource = Nothing

        Try
            ZenvozoForm.SendMessage(grd.Handle, 11, False, 0)
            grd.SuspendLayout()
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grd.AutoGenerateColumns = False
            grd.Columns("colDescr").DataPropertyName = "descr"
            grd.Columns("colUw").DataPropertyName = "U"
            grd.Columns("colAw").DataPropertyName = "area"
            grd.Columns("colGgln").DataPropertyName = "Ggln"

            grd.DataSource = dt
        Catch ex As Exception
            grd.DataSource = Nothing
        Finally
            grd.ResumeLayout()
            ZenvozoForm.SendMessage(grd.Handle, 11, True, 0)
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            grd.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
            grd.Refresh()
            grd.CurrentCell = Nothing
        End Try

    End Sub


    Public Sub CaricaPonti(ByRef grd As DataGridView, cat As String, sFiltro As String)

        Dim dtPonti As New DataTable
        Dim lCat As New List(Of String)

        Dim s As String = "SELECT * FROM ponti "
        If String.IsNullOrEmpty(cat) Then
            s &= "WHERE NOT (cat='SB' OR cat='RD')"
        Else
            Try
                Dim olc As List(Of String) = ZenvozoStringhe.mappaCat.Item(cat)
                lCat.Add(olc(0))
                s &= "WHERE (cat=@cat0"
                ' An empty mapped list makes olc(0) throw first, which falls back to the
                ' single-category clause.
                For i = 1 To olc.Count - 1
                    s &= String.Format(" OR cat=@cat{0}", i)
                    lCat.Add(olc(i))
                Next
                s &= ")"
            Catch ex As Exception
                lCat.Clear()
                lCat.Add(cat)
                s &= "WHERE cat=@cat0"
            End Try
        End If

        ' Both branches above already open a WHERE, so the filter is always joined with AND.
        If Not String.IsNullOrEmpty(sFiltro) Then _
                s &= " AND descr LIKE @filtro"

        s &= " ORDER BY 1"

        Dim cmd As New SQLiteCommand
        cmd.CommandText = s
        cmd.Connection = connUte
        ' Parameter names follow the @catN numbering used when the clause was built, so lCat order
        ' must match it.
        For i = 0 To lCat.Count - 1
            cmd.Parameters.AddWithValue("@cat" & i, lCat(i))
        Next
        If Not String.IsNullOrEmpty(sFiltro) Then cmd.Parameters.AddWithValue("@filtro", "%" & sFiltro & "%")
        Using cmd
            Try
                dtPonti.Load(cmd.ExecuteReader)
            Catch
                grd.DataSource = Nothing
                Exit Sub
            End Try
        End Using

        dtPonti.Columns.Add("catDescr", GetType(String))
        For Each kr As DataRow In dtPonti.Rows
            ' The display text is Item1 of categoriePonti's entry for the row's cat, and it is
            ' bound to colcat.
            kr("catDescr") = ZenvozoStringhe.categoriePonti(kr("cat").ToString).Item1
        Next

        grd.DataSource = Nothing

        Try
            ZenvozoForm.SendMessage(grd.Handle, 11, False, 0)
            grd.SuspendLayout()
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grd.AutoGenerateColumns = False
            grd.Columns("colDescr").DataPropertyName = "descr"
            grd.Columns("colcat").DataPropertyName = "catDescr"
            grd.Columns("colPsiI").DataPropertyName = "PsiInt"
            grd.Columns("colPsiE").DataPropertyName = "PsiEst"

            grd.DataSource = dtPonti
        Catch ex As Exception
            grd.DataSource = Nothing
        Finally
            grd.ResumeLayout()
            ZenvozoForm.SendMessage(grd.Handle, 11, True, 0)
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            grd.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
            grd.Refresh()
            grd.CurrentCell = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' The values are symmetric around Nessuna=0: the sign separates the No answers from the Sì
    ''' answers, and magnitude 2 marks the Tutti variants.
    ''' </summary>
    Public Enum Salva
        NoTutti = -2
        No = -1
        Nessuna = 0
        Sì = 1
        SìTutti = 2
    End Enum

End Module
