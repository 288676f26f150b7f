Imports System
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Runtime.InteropServices

''' <summary>
''' Public module whose fields are shared state for the whole program. ImpostaDB must run first so
''' that percorsoAppl, percorsoUte, percorsoDb, conn and connUte are set before the grid loaders and
''' update helpers below use them.
''' </summary>
Public Module ZenvozoIO
    ''' <summary>
    ''' Values are symmetric around Nessuna = 0: negatives are refusals, positives are
    ''' confirmations, and a magnitude of 2 marks the "all" variants.
    ''' </summary>
    Public Enum Salva
        NoTutti = -2
        No = -1
        Nessuna = 0
        Sì = 1
        SìTutti = 2
        Chiedi = 3
    End Enum
    ''' <summary>
    ''' Selects the format StringaConn builds; any value other than Sqlite falls into the OleDb
    ''' branch.
    ''' </summary>
    Public Enum TipoConn
        OleDb = 1
        Sqlite = 2
        Access = OleDb ' the name Leto's FrmArch (left out of the build) uses
    End Enum
    ''' <summary>
    ''' Application folder; its DATI subfolder holds the reference database and the templates copied
    ''' into the user folder.
    ''' </summary>
    Public percorsoAppl As String
    ''' <summary>
    ''' Per-user folder under Documents, or the folder picked in ImpostaDB; it holds percorsoDb.txt.
    ''' </summary>
    Public percorsoUte As String
    ''' <summary>
    ''' Folder of the user databases, taken from the first line of percorsoDb.txt, so it can differ
    ''' from percorsoUte.
    ''' </summary>
    Public percorsoDb As String
    ''' <summary>
    ''' Set in ImpostaDB before percorsoDb.txt is read, so it keeps the default per-user folder.
    ''' </summary>
    Public old_percorsoDb As String

    Public Prog As ClsProg
    ''' <summary>
    ''' True only after ApriConnUte has had to move the user database into the temp folder;
    ''' ChiudiConnServer does nothing while it is False.
    ''' </summary>
    Public bDatiServer As Boolean = False
    ''' <summary>
    ''' ImpostaDB and ApriConnUte replace both connection objects with new instances, so other code
    ''' should read these fields after those calls rather than keep earlier references.
    ''' </summary>
    Public connUte As New SQLiteConnection
    Public conn As New OleDbConnection
    ''' <summary>
    ''' Passed by ImpostaDB to StringaConn as the Jet database password of the reference database.
    ''' </summary>
    Public psswd As String = "DB_PASSWORD_PLACEHOLDER"
    Public psswdTEP As String = "TEP_PASSWORD_PLACEHOLDER"

    ''' <summary>
    ''' Rebuilt by ImpostaDB, which fills it with the legenda table ordered by ID.
    ''' </summary>
    Public dsZenvozo As New DataSet

    ''' <summary>
    ''' The psswd parameter shadows the module field, so a password is used only when passed
    ''' explicitly. Example: StringaConn(TipoConn.Sqlite, "C:\x\zenvozoU.db") gives "Data
    ''' Source=C:\x\zenvozoU.db;Version=3;Pooling=true; " with no password clause. Path and
    ''' password are inserted verbatim, so they must not contain ';' or a single quote.
    ''' </summary>
    Public Function StringaConn(tc As TipoConn, sFile As String, Optional psswd As String = "") As String
        Dim sConn As String = ""
        If tc = TipoConn.Sqlite Then
            sConn = "Data Source=" & sFile & ";Version=3;"
            ' Enables System.Data.SQLite connection pooling, so closing and reopening the same
            ' file can reuse the underlying connection.
            sConn = sConn & "Pooling=true; "
            If Not String.IsNullOrEmpty(psswd) Then
                sConn = sConn & String.Format("Password='{0}';", psswd)
            End If
        Else
            ' Jet 4.0 OLE DB format, used for the .mdb files.
            sConn = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};", sFile)
            If Not String.IsNullOrEmpty(psswd) Then
                sConn = sConn & String.Format("Jet OLEDB:Database Password='{0}';", psswd)
            End If
        End If
        Return sConn
    End Function
    ''' <summary>
    ''' Order matters: the application and user paths come first, then the reference database is
    ''' opened and legenda is loaded. Then the user folder and percorsoDb.txt are created if
    ''' missing, percorsoDb is read from the file, and ApriConnUte opens the user database there.
    ''' Errors in most steps only show a message and the sequence goes on.
    ''' </summary>
    Public Sub ImpostaDB()
        Dim reader As StreamReader
        Try
            percorsoAppl = My.Application.Info.DirectoryPath
        Catch ex As Exception
            MessageBox.Show("impostaDB 1 " & ex.Message & " " & percorsoAppl)
        End Try
        Try
            percorsoUte = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Software ZENVOZO"
        Catch ex As Exception
            ' Only an error whose message contains "Documenti" lets the user pick the folder; any
            ' other error just shows a message and leaves percorsoUte unset.
            If ex.Message Like "*Documenti*" Then
                Dim dlg As New FolderBrowserDialog
                dlg.Description = "Seleziona la cartella contenente il database utente"
                dlg.ShowDialog()
                percorsoUte = dlg.SelectedPath
            Else
                MessageBox.Show("impostaDB 2 " & ex.Message)
            End If
        End Try

        percorsoDb = percorsoUte
        old_percorsoDb = percorsoDb

        conn = New OleDbConnection
        ' The reference database always comes from the DATI subfolder of the application folder
        ' and is opened with the module password.
        conn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.OleDb, percorsoAppl & "\DATI\zenvozo.mdb", psswd)
        Try
            ' A failure to open is only reported, and the legenda load below still runs on this
            ' connection.
            conn.Open()
        Catch ex As Exception
            MessageBox.Show("impostaDB 3 " & ex.Message)
        End Try
        dsZenvozo = New DataSet
        Dim daZenvozo As New OleDbDataAdapter("SELECT * FROM legenda ORDER BY ID", conn)
        daZenvozo.Fill(dsZenvozo, "legenda")

        If Not My.Computer.FileSystem.DirectoryExists(percorsoUte) Then
            Try
                My.Computer.FileSystem.CreateDirectory(percorsoUte)
            Catch ex As Exception
                MessageBox.Show("impostaDB 4 " & ex.Message)
            End Try
        End If
        ' On first run the file is seeded with percorsoUte, so the user database defaults to the
        ' user folder. Editing its first line later points percorsoDb at another folder, such as a
        ' shared one.
        If Not My.Computer.FileSystem.FileExists(percorsoUte & "\percorsoDb.txt") Then
            Try
                Dim writer As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(percorsoUte & "\percorsoDb.txt", False)
                writer.WriteLine(percorsoUte)
                writer.Close()
            Catch ex As Exception
                MessageBox.Show("impostaDB 5 " & ex.Message)
            End Try
        End If
        ' Only the first line is read; the reader is opened outside the Try, so a missing file
        ' raises an exception to the caller.
        reader = My.Computer.FileSystem.OpenTextFileReader(percorsoUte & "\percorsoDb.txt")
        Try
            percorsoDb = reader.ReadLine()
            reader.Close()
        Catch ex As Exception
            MessageBox.Show("impostaDB 6 " & ex.Message)
        End Try

        ' Must follow the read above, because ApriConnUte works entirely from percorsoDb.
        ApriConnUte()

    End Sub
    ''' <summary>
    ''' zenvozoU.temp in percorsoDb marks the database as in use. If the database is missing but
    ''' the marker exists, the method refuses and returns. If both are missing, it copies the
    ''' template. If opening in place fails, it enters server mode. Example: with percorsoDb on a
    ''' share, the file is moved to the temp folder, leaving only the marker behind. A second
    ''' instance then finds no database but finds the marker, and stops.
    ''' </summary>
    Public Sub ApriConnUte()
        If Not My.Computer.FileSystem.FileExists(percorsoDb & "\zenvozoU.db") Then
            If My.Computer.FileSystem.FileExists(percorsoDb & "\zenvozoU.temp") Then
                MessageBox.Show("Il database è in uso da altro utente. Impossibile proseguire.", "Database condiviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' On refusal any previously opened user connection is closed, so later queries on
                ' connUte do not reach an old database.
                If connUte.State = ConnectionState.Open Then
                    connUte.Close()
                End If
                Exit Sub
            Else
                Try
                    ' Seeds a fresh user database from the template in DATI; a copy failure is
                    ' only reported, and the open below then fails.
                    My.Computer.FileSystem.CopyFile(percorsoAppl & "\DATI\zenvozoU.db", percorsoDb & "\zenvozoU.db")
                Catch ex As Exception
                    MessageBox.Show("apri connUte 1 " & ex.Message)
                End Try
            End If
        End If
        ' A new connection object each time, built without a password.
        connUte = New SQLiteConnection()
        connUte.ConnectionString = ZenvozoIO.StringaConn(TipoConn.Sqlite, percorsoDb & "\zenvozoU.db")
        ' Reset before each attempt so that only the fallback path below sets server mode.
        bDatiServer = False
        Try
            connUte.Open()
        Catch
            Try
                ' se esiste nella cartella temp lo cancello
                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db") Then
                    My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db")
                End If
                ' faccio un'altra copia dal server come zenvozoU.temp per marcare l'apertura
                Try
                    ' The marker is a full copy of the database, not an empty file; only its
                    ' presence is tested, by ApriConnUte here and by ChiudiConnServer.
                    My.Computer.FileSystem.CopyFile(percorsoDb & "\zenvozoU.db", percorsoDb & "\zenvozoU.temp")
                Catch ex As Exception
                    MessageBox.Show("apri connUte 3 " & ex.Message)
                End Try
                ' sposto il file sul server in temp (soluzione temporanea finché gira solo su uno PC)
                My.Computer.FileSystem.MoveFile(percorsoDb & "\zenvozoU.db", My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db")
                bDatiServer = True
                Try
                    ' Reuses the same connection object, now pointed at the local copy in the temp
                    ' folder.
                    connUte.ConnectionString = ZenvozoIO.StringaConn(TipoConn.Sqlite, My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db")
                    connUte.Open()
                Catch ex2 As Exception
                    MessageBox.Show("apri connUte 4 " & ex2.Message)
                End Try
            Catch exi As Exception
                MessageBox.Show("apri connUte 5 " & exi.Message)
            End Try
        End Try


    End Sub
    ''' <summary>
    ''' Copies the climate template only when climaU.mdb is missing from percorsoDb, so existing
    ''' user data is never overwritten.
    ''' </summary>
    Public Sub IniClimaUte()
        If Not My.Computer.FileSystem.FileExists(percorsoDb & "\climaU.mdb") Then
            Try
                My.Computer.FileSystem.CopyFile(percorsoAppl & "\DATI\climaU.mdb", percorsoDb & "\climaU.mdb")
            Catch ex As Exception
                MessageBox.Show("Connessione dati climatici utente: " & ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reverses the relocation made by ApriConnUte: any database in percorsoDb is deleted, the temp
    ''' copy is copied back, and the marker is removed last, so other instances keep refusing until
    ''' the database is back in place. The temp copy is left where it is; ApriConnUte deletes it
    ''' before the next move. connUte is not closed here.
    ''' </summary>
    Public Sub ChiudiConnServer()
        If Not bDatiServer Then Exit Sub
        Try
            ' cancello il database sul server
            If My.Computer.FileSystem.FileExists(percorsoDb & "\zenvozoU.db") Then
                My.Computer.FileSystem.DeleteFile(percorsoDb & "\zenvozoU.db")
            End If
            ' copio il database locale sul server
            My.Computer.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\zenvozoU.db", percorsoDb & "\zenvozoU.db")
            ' cancello il file di segnalazione di apertura
            If My.Computer.FileSystem.FileExists(percorsoDb & "\zenvozoU.temp") Then
                My.Computer.FileSystem.DeleteFile(percorsoDb & "\zenvozoU.temp")
            End If
        Catch ex2 As Exception
            MessageBox.Show("chiudi conn " & ex2.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Sets one column of the row with the given ID, optionally also matched on sID1 = ID1. If the
    ''' update throws, the column is treated as missing: ALTER TABLE adds it with type tipo and
    ''' DEFAULT val0, sets every row to val0, and reruns the first command. Example: ("pareti",
    ''' "Tprog", "DOUBLE", 0, 20.5, 7) adds Tprog DOUBLE DEFAULT 0, sets all rows to 0, then row 7
    ''' to 20.5. If this recovery also fails, the first error is rethrown to the caller.
    ''' </summary>
    Public Sub UpdateCampo(cnn As OleDbConnection, tabella As String, campo As String, tipo As String, val0 As Object, val As Object, ID As Integer, Optional sID1 As String = "", Optional ID1 As Integer = 0)
        ' Table and column names are formatted into the SQL text; only the values are parameters,
        ' named after the column.
        Dim sSql As String = String.Format("UPDATE {0} SET {1}=@{2} WHERE ID=@ID", tabella, campo, campo)
        If Not String.IsNullOrEmpty(sID1) Then
            sSql += String.Format(" AND {0}=@{1}", sID1, sID1)
        End If
        Dim cmd As New OleDbCommand(sSql, cnn)
        Try
            ' The OleDb provider binds parameters by position, not by name, so they must be added
            ' in placeholder order: the column value, then ID, then the optional second key.
            With cmd.Parameters
                .AddWithValue(String.Format("@{0}", campo), val)
                .AddWithValue("@ID", ID)
                If Not String.IsNullOrEmpty(sID1) Then
                    .AddWithValue(String.Format("@{0}", sID1), ID1)
                End If
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Try
                Dim cmd2 As New OleDbCommand("", cnn)
                ' val0 is written into the SQL as its text, so 0 gives DEFAULT 0, while a text
                ' default must already include its quotes.
                cmd2.CommandText = String.Format("ALTER TABLE {0} ADD {1} {2} DEFAULT {3}", tabella, campo, tipo, val0)
                cmd2.ExecuteNonQuery()

                ' If val0 is Nothing, ToString throws and the Catch ends the recovery after
                ' the column is added, so the first update is not retried.
                If Not String.IsNullOrEmpty(val0.ToString) Then
                    cmd2.CommandText = String.Format("UPDATE {0} SET {1}=@{2}", tabella, campo, campo)
                    cmd2.Parameters.AddWithValue(String.Format("@{0}", campo), val0)
                    cmd2.ExecuteNonQuery()
                End If

                ' The first command still holds its parameters, so it can be rerun unchanged once
                ' the column exists.
                cmd.ExecuteNonQuery()
            Catch
                Throw ex
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Same logic as the OleDb overload, for the SQLite user database; here parameters bind by
    ''' name, so their order does not matter.
    ''' </summary>
    Public Sub UpdateCampo(cnn As SQLiteConnection, tabella As String, campo As String, tipo As String, val0 As Object, val As Object, ID As Integer, Optional sID1 As String = "", Optional ID1 As Integer = 0)
        Dim sSql As String = String.Format("UPDATE {0} SET {1}=@{2} WHERE ID=@ID", tabella, campo, campo)
        If Not String.IsNullOrEmpty(sID1) Then
            sSql += String.Format(" AND {0}=@{1}", sID1, sID1)
        End If
        Dim cmd As New SQLiteCommand(sSql, cnn)
        Try
            With cmd.Parameters
                .AddWithValue(String.Format("@{0}", campo), val)
                .AddWithValue("@ID", ID)
                If Not String.IsNullOrEmpty(sID1) Then
                    .AddWithValue(String.Format("@{0}", sID1), ID1)
                End If
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Try
                Dim cmd2 As New SQLiteCommand("", cnn)
                cmd2.CommandText = String.Format("ALTER TABLE {0} ADD {1} {2} DEFAULT {3}", tabella, campo, tipo, val0)
                cmd2.ExecuteNonQuery()

                If Not String.IsNullOrEmpty(val0.ToString) Then
                    cmd2.CommandText = String.Format("UPDATE {0} SET {1}=@{2}", tabella, campo, campo)
                    cmd2.Parameters.AddWithValue(String.Format("@{0}", campo), val0)
                    cmd2.ExecuteNonQuery()
                End If

                cmd.ExecuteNonQuery()
            Catch
                Throw ex
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Copies colOrig into colDest, row by row, ordered by IDtab, for rows whose colOrig value is
    ''' greater than zero; other rows keep their colDest value. The value's text goes through
    ''' ZenvozoUtil.VirgPunto before being written as a literal into the UPDATE.
    ''' </summary>
    Public Sub CopiaColonna(cnn As SQLiteConnection, tabella As String, IDtab As String, colOrig As String, colDest As String)
        Try
            ' One command object, reused for each UPDATE while the reader stays open on the same
            ' connection.
            Dim cmd As New SQLiteCommand(cnn)
            Dim rdr As SQLiteDataReader = New SQLiteCommand(String.Format("SELECT * FROM {0} ORDER BY {1}", tabella, IDtab), cnn).ExecuteReader
            While rdr.Read
                Try
                    Dim val As Double = CDbl(rdr(colOrig))
                    If val > 0 Then
                        Dim rID As Integer = CInt(rdr(IDtab))
                        cmd.CommandText = String.Format("UPDATE {0} SET {1}={2} WHERE {3}={4}",
                                                        tabella, colDest, ZenvozoUtil.VirgPunto(val.ToString), IDtab, rID)
                        cmd.ExecuteNonQuery()
                    End If
                Catch
                    ' The first row whose value cannot be converted, such as a NULL, stops the
                    ' whole copy; earlier updates are kept.
                    Exit While
                End Try

            End While
            rdr.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Uses CREATE TABLE without IF NOT EXISTS, so calling it when materiali exists throws to the
    ''' caller. ID is a plain column with default 0, not a key, so nothing prevents duplicate IDs.
    ''' SQLite does not enforce VARCHAR lengths.
    ''' </summary>
    Public Sub CreaTabellaMateriali(cnn As SQLiteConnection)
        Dim sSql As String = "CREATE TABLE materiali("
        sSql += "ID INT DEFAULT 0,"
        sSql += "nr INT DEFAULT 0,"
        sSql += "cat VARCHAR(3),"
        sSql += "descr VARCHAR(255),"
        sSql += "spess DOUBLE DEFAULT 0,"
        sSql += "rho DOUBLE DEFAULT 0,"
        sSql += "lambda DOUBLE DEFAULT 0,"
        sSql += "c DOUBLE DEFAULT 0,"
        sSql += "mu DOUBLE DEFAULT 0,"
        sSql += "bUte TINYINT DEFAULT 0,"
        sSql += "azienda VARCHAR(255),"
        sSql += "lambdaD DOUBLE DEFAULT 0,"
        sSql += "tipo INTEGER DEFAULT 0,"
        sSql += "Tprog DOUBLE DEFAULT 0,"
        sSql += "fT DOUBLE DEFAULT 0,"
        sSql += "W100 DOUBLE DEFAULT 0,"
        sSql += "URrif DOUBLE DEFAULT 0,"
        sSql += "Wrif DOUBLE DEFAULT 0,"
        sSql += "fw DOUBLE DEFAULT 0,"
        sSql += "URprog DOUBLE DEFAULT 0,"
        sSql += "rigDin DOUBLE DEFAULT 0)"
        Dim cmd As New SQLiteCommand(sSql, cnn)
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Same rules as CreaTabellaMateriali: it throws if paretiMat exists, and no column is a key or
    ''' constrained.
    ''' </summary>
    Public Sub CreaTabellaParetiMat(cnn As SQLiteConnection)
        Dim sSql As String = "CREATE TABLE paretiMat("
        sSql += "IDpar INT DEFAULT 0,"
        sSql += "nr INT DEFAULT 0,"
        sSql += "IDmat INT DEFAULT 0,"
        sSql += "cat VARCHAR(3),"
        sSql += "descr TEXT DEFAULT '',"
        sSql += "descrMulti TEXT DEFAULT '',"
        sSql += "spess DOUBLE DEFAULT 0,"
        sSql += "lambda DOUBLE DEFAULT 0,"
        sSql += "rho DOUBLE DEFAULT 0,"
        sSql += "c DOUBLE DEFAULT 0,"
        sSql += "mu DOUBLE DEFAULT 0,"
        sSql += "epsInt DOUBLE DEFAULT 0,"
        sSql += "epsEst DOUBLE DEFAULT 0,"
        sSql += "vent TINYINT DEFAULT 0,"
        sSql += "areaVent DOUBLE DEFAULT 0,"
        sSql += "bUte TINYINT DEFAULT 0)"
        Dim cmd As New SQLiteCommand(sSql, cnn)
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' With no key, several rows may share one IDmat, one per ur value; it throws if sdvar exists.
    ''' </summary>
    Public Sub CreaTabellaSdVar(cnn As SQLiteConnection)
        Dim sSql As String = "CREATE TABLE sdvar ("
        sSql += "IDmat INTEGER DEFAULT 0,"
        sSql += "ur DOUBLE DEFAULT 0,"
        sSql += "sd DOUBLE DEFAULT 0)"
        Dim cmd As New SQLiteCommand(sSql, cnn)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Fills the grid from one of two sources. When the product name matches the fixed name below,
    ''' it reads every row of pannelli, ignoring bOrient and sFiltro. Otherwise it reads pareti rows
    ''' with U&gt;0, filtered by orientation and description; bDb = 1 reads pareti11552 from the
    ''' reference database instead. bOrient = -1 returns without touching the grid.
    ''' </summary>
    Public Sub CaricaPareti(grd As DataGridView, bOrient As Integer, sFiltro As String, bDb As Byte)
        Dim dt As New DataTable
        Dim cmd As IDbCommand
        Dim SQL As String
        If My.Application.Info.ProductName = "Apollo" Then
            cmd = New SQLiteCommand With {
                .Connection = connUte
            }
            Dim colonne As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            ' LIMIT 0 returns no rows but still yields the column schema, used to find an ID
            ' column.
            Using cmdSchema As New SQLiteCommand("SELECT * FROM pannelli LIMIT 0", connUte)
                Using rdr As SQLiteDataReader = cmdSchema.ExecuteReader()
                    Dim dtSchema As DataTable = rdr.GetSchemaTable()
                    If dtSchema IsNot Nothing Then
                        For Each r As DataRow In dtSchema.Rows
                            colonne.Add(r("ColumnName").ToString())
                        Next
                    End If
                End Using
            End Using
            Dim candidati As String() = {"ID", "IDfin", "IDpar", "nr"}
            Dim id As String = candidati.FirstOrDefault(Function(nome) colonne.Contains(nome))
            ' The first existing column among ID, IDfin, IDpar and nr is exposed as ID_new; with
            ' none of them, the constant 1 takes its place.
            Dim colId As String = If(id IsNot Nothing, String.Format("{0} AS ID_new", id), "1")
            SQL = String.Format("SELECT {0}, * FROM pannelli", colId)
        Else
            If bOrient = -1 Then Exit Sub
            Dim colonne As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            ' The schema is always read from pareti in the user database, even when bDb = 1 later
            ' queries the reference table, which does not use colId.
            Using cmdSchema As New SQLiteCommand("SELECT * FROM pareti LIMIT 0", connUte)
                Using rdr As SQLiteDataReader = cmdSchema.ExecuteReader()
                    Dim dtSchema As DataTable = rdr.GetSchemaTable()
                    If dtSchema IsNot Nothing Then
                        For Each r As DataRow In dtSchema.Rows
                            colonne.Add(r("ColumnName").ToString())
                        Next
                    End If
                End Using
            End Using
            Dim bID As Boolean = colonne.Contains("ID")
            Dim bIDpar As Boolean = colonne.Contains("IDpar")
            Dim colId As String = "1"
            If bID AndAlso bIDpar Then
                ' Rows whose ID is 0 fall back to IDpar. Example: ID=0, IDpar=15 gives ID_new 15,
                ' and ID=4 gives 4.
                colId = "CASE WHEN ID=0 THEN IDpar ELSE ID END AS ID_new"
            ElseIf bIDpar Then
                colId = "IDpar AS ID_new"
            ElseIf bID Then
                colId = "ID AS ID_new"
            End If
            If bDb = 1 Then
                cmd = New OleDbCommand() With {
                    .Connection = conn
                }
                SQL = "SELECT * FROM pareti11552 WHERE U>0"
            Else
                cmd = New SQLiteCommand With {
                    .Connection = connUte
                }
                SQL = String.Format("SELECT {0}, * FROM pareti WHERE U>0", colId)
            End If
            ' Mapping: 0 gives orient=0, 1 gives orient>0, 2 gives orient=-1; any other value adds
            ' no orientation filter.
            Select Case bOrient
                Case 0
                    SQL += " AND orient=0"
                Case 1
                    SQL += " AND orient>0"
                Case 2
                    SQL += " AND orient=-1"
            End Select
            If Not String.IsNullOrEmpty(sFiltro) Then
                SQL += " AND descr LIKE @filtro"
                ' Created through IDbCommand, so the same code serves OleDb and SQLite; a single
                ' parameter avoids any issue of positional binding.
                Dim par As IDbDataParameter = cmd.CreateParameter()
                par.ParameterName = "@filtro"
                par.Value = "%" & sFiltro & "%"
                cmd.Parameters.Add(par)
            End If
        End If
        ' Sorts by the first column, which is ID_new in the pareti query and the table's own first
        ' column for pareti11552.
        SQL += " ORDER BY 1"
        cmd.CommandText = SQL

        ' On a query error the grid is cleared, but execution goes on and binds the empty table.
        Try
            Using dr As IDataReader = cmd.ExecuteReader()
                dt.Load(dr)
            End Using
        Catch ex As Exception
            grd.DataSource = Nothing
        End Try
        grd.DataSource = Nothing
        Try
            ' Message 11 is sent with False before rebinding and with True in the Finally, so the
            ' second call runs even if binding throws.
            ZenvozoForm.SendMessage(grd.Handle, 11, False, 0)
            grd.SuspendLayout()

            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grd.AutoGenerateColumns = False
            ' The grid must already define these named columns; with AutoGenerateColumns off,
            ' other query columns are not shown.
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
            ' Auto-sizing is off during the bind and restored here, once all rows are loaded.
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            If grd.Rows.Count > 0 Then grd.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders) ' Mono throws on an empty grid
            grd.Refresh()
            ' Leaves no cell selected after a reload.
            grd.CurrentCell = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Lists windows only if a finestre table exists in the user database; otherwise it clears the
    ''' grid. The key is whatever the first column of finestre is named, and finTrasp must have a
    ''' column with the same name for the join. GROUP BY gives one row per window even when finTrasp
    ''' has several matches. Example: a window with no finTrasp row gets NULL g, shown as Ggln 0.
    ''' </summary>
    Public Sub CaricaFinestre(grd As DataGridView, sFiltro As String)

        Dim bTable As Boolean
        Using cmdConta As New SQLiteCommand("SELECT count(*) FROM sqlite_master WHERE type='table' AND name='finestre'", connUte)
            bTable = Convert.ToInt32(cmdConta.ExecuteScalar) > 0
        End Using

        If Not bTable Then
            grd.DataSource = Nothing
            Exit Sub
        End If

        Dim id As String
        ' WHERE 1=0 returns no rows but still lets GetName(0) read the first column name.
        Using cmdSchema As New SQLiteCommand("SELECT * FROM finestre WHERE 1=0", connUte)
            Using rdr As SQLiteDataReader = cmdSchema.ExecuteReader
                id = rdr.GetName(0)
            End Using
        End Using

        Dim dt As New DataTable
        Dim SQL As String = String.Format("SELECT DISTINCT(finestre.{0}), finestre.descr, finestre.U, finestre.area, finTrasp.g ", id) + "FROM finestre " + String.Format("LEFT JOIN finTrasp ON finestre.{0}=finTrasp.{1} ", id, id)
        If Not String.IsNullOrEmpty(sFiltro) Then
            SQL += "WHERE finestre.descr LIKE @filtro "
        End If
        SQL += String.Format("GROUP BY finestre.{0} ", id) +
               String.Format("ORDER BY finestre.{0}", id)

        Dim cmd As New SQLiteCommand(SQL, connUte)
        If Not String.IsNullOrEmpty(sFiltro) Then
            cmd.Parameters.AddWithValue("@filtro", "%" & sFiltro & "%")
        End If
        ' On a query error the grid is cleared and the method returns before any binding.
        Try
            Using dad As New SQLiteDataAdapter(cmd)
                dad.Fill(dt)
            End Using
        Catch
            grd.DataSource = Nothing
            Exit Sub
        End Try
        ' Ggln is computed on the client, so the grid always gets a number, 0 when g is missing.
        dt.Columns.Add("Ggln", GetType(Double))
        For Each r As DataRow In dt.Rows
            r("Ggln") = If(IsDBNull(r("g")), 0, CDbl(r("g")))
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
            If grd.Rows.Count > 0 Then grd.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders) ' Mono throws on an empty grid
            grd.Refresh()
            grd.CurrentCell = Nothing
        End Try

    End Sub
    Public Sub CaricaPonti(grd As DataGridView, cat As String, sFiltro As String)
        Dim dt As New DataTable
        Dim valori As New List(Of String)
        Dim SQL As String = "SELECT * FROM ponti "
        If String.IsNullOrEmpty(cat) Then
            SQL += "WHERE NOT (cat='SB' OR cat='RD')"
        Else
            Try
                Dim li As List(Of String) = ZenvozoStringhe.mappaCat.Item(cat)
                valori.Add(li(0))
                SQL += "WHERE (cat=@cat0"
                For i As Integer = 1 To li.Count - 1
                    SQL += String.Format(" OR cat=@cat{0}", i)
                    valori.Add(li(i))
                Next
                SQL += ")"
            Catch ex As Exception
                ' Clearing drops any codes added before the failure, so only cat is bound as
                ' @cat0.
                valori.Clear()
                valori.Add(cat)
                SQL += "WHERE cat=@cat0"
            End Try

        End If

        If Not String.IsNullOrEmpty(sFiltro) Then
            ' Joins with AND, which works because every branch above has already opened a WHERE
            ' clause.
            SQL += " AND descr LIKE @filtro"
        End If
        SQL += " ORDER BY 1"

        Dim cmd As New SQLiteCommand With {
            .CommandText = SQL,
            .Connection = connUte
        }
        ' Parameter names follow the list index, matching the placeholders built above.
        For k As Integer = 0 To valori.Count - 1
            cmd.Parameters.AddWithValue(String.Format("@cat{0}", k), valori(k))
        Next
        If Not String.IsNullOrEmpty(sFiltro) Then
            cmd.Parameters.AddWithValue("@filtro", "%" & sFiltro & "%")
        End If
        ' The command is disposed once the table is filled.
        Using cmd
            Try
                Using da As New SQLiteDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            Catch
                grd.DataSource = Nothing
                Exit Sub
            End Try
        End Using

        ' catDescr holds the first item of the ZenvozoStringhe.categoriePonti entry for each
        ' row's cat code, and the grid shows this text instead of the raw code.
        dt.Columns.Add("catDescr", GetType(String))
        For Each r As DataRow In dt.Rows
            r("catDescr") = ZenvozoStringhe.categoriePonti(r("cat").ToString).Item1
        Next

        grd.DataSource = Nothing
        Try
            ZenvozoForm.SendMessage(grd.Handle, 11, False, 0)
            grd.SuspendLayout()
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grd.AutoGenerateColumns = False
            grd.Columns("colDescr").DataPropertyName = "descr"
            ' The category column shows the catDescr text rather than the raw cat code.
            grd.Columns("colCat").DataPropertyName = "catDescr"
            grd.Columns("colPsiI").DataPropertyName = "PsiInt"
            grd.Columns("colPsiE").DataPropertyName = "PsiEst"
            grd.DataSource = dt
        Catch ex As Exception
            grd.DataSource = Nothing
        Finally
            grd.ResumeLayout()
            ZenvozoForm.SendMessage(grd.Handle, 11, True, 0)
            grd.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grd.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            If grd.Rows.Count > 0 Then grd.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders) ' Mono throws on an empty grid
            grd.Refresh()
            grd.CurrentCell = Nothing
        End Try
    End Sub

End Module
