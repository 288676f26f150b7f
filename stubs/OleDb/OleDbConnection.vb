' Stands in for the Jet OLE DB provider (System.Data.OleDb, Microsoft.Jet.OLEDB.4.0), whose Mono
' version throws on every call. Each database is an SQLite image handled through System.Data.SQLite.
' The types sit in the global module OleDb, so that OleDbX and OleDb.OleDbX both bind to them ahead
' of a file's "Imports System.Data.OleDb".
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO

Partial Public Module OleDb

    ''' <summary>The working copy of one database file, shared by its open connections in the process.
    ''' On disk the stand-in's own form is the line Header followed by the SQLite image; plain SQLite
    ''' files open as well. The file is written back when the last connection closes (or the process
    ''' ends) after a change.</summary>
    Friend NotInheritable Class JetFile
        Friend Const Header As String = "JetSQLite 1" & vbLf
        Private Shared ReadOnly Files As New Dictionary(Of String, JetFile)(StringComparer.OrdinalIgnoreCase)
        Friend Conn As SQLiteConnection
        Friend Dirty As Boolean
        Private mPath, mTemp As String, mUsers As Integer

        Shared Sub New()
            AddHandler AppDomain.CurrentDomain.ProcessExit,
                Sub()
                    SyncLock Files
                        For Each f In Files.Values
                            Try
                                If f.Conn.AutoCommit Then f.Save()
                                f.Conn.Dispose()
                                IO.File.Delete(f.mTemp)
                            Catch
                            End Try
                        Next
                    End SyncLock
                End Sub
        End Sub

        Friend Shared Function Acquire(file As String) As JetFile
            Dim full = Path.GetFullPath(file), f As JetFile = Nothing
            SyncLock Files
                If Not Files.TryGetValue(full, f) Then
                    If Not IO.File.Exists(full) Then Throw New FileNotFoundException($"Impossibile trovare il file '{file}'.", file)
                    Dim bytes = IO.File.ReadAllBytes(full), skip = 0
                    If Starts(bytes, Header) Then
                        skip = Header.Length
                    ElseIf Not Starts(bytes, "SQLite format 3" & vbNullChar) Then
                        Throw New InvalidOperationException($"Formato di database '{file}' non riconosciuto.")
                    End If
                    ' Each database is read once into a private temporary copy and worked on there
                    ' until the last Release. Unlike Jet, which works on the file itself, another
                    ' process sees none of these changes before the file is written back, and none
                    ' of that process's changes reach this one.
                    f = New JetFile With {.mPath = full, .mTemp = Path.Combine(Path.GetTempPath(), "jet-" & Guid.NewGuid().ToString("N") & ".sqlite")}
                    Using s = IO.File.Create(f.mTemp)
                        s.Write(bytes, skip, bytes.Length - skip)
                    End Using
                    f.Conn = New SQLiteConnection("Data Source=" & f.mTemp & ";Pooling=False;")
                    f.Conn.Open()
                    Using c As New SQLiteCommand("PRAGMA journal_mode=MEMORY; PRAGMA synchronous=OFF;", f.Conn)
                        c.ExecuteNonQuery()
                    End Using
                    Files(full) = f
                End If
                f.mUsers += 1
                Return f
            End SyncLock
        End Function

        Private Shared Function Starts(bytes As Byte(), text As String) As Boolean
            If bytes.Length < text.Length Then Return False
            For i = 0 To text.Length - 1
                If bytes(i) <> AscW(text(i)) Then Return False
            Next
            Return True
        End Function

        Friend Sub Release()
            SyncLock Files
                mUsers -= 1
                If mUsers > 0 Then Return
                Files.Remove(mPath)
                Conn.Dispose()
                Try
                    Save()
                Finally
                    Try
                        IO.File.Delete(mTemp)
                    Catch
                    End Try
                End Try
            End SyncLock
        End Sub

        Private Sub Save()
            If Not Dirty Then Return
            Dim image = IO.File.ReadAllBytes(mTemp), head = Text.Encoding.ASCII.GetBytes(Header)
            For attempt = 0 To 1
                Try
                    Using s As New FileStream(mPath, FileMode.Create, FileAccess.Write, FileShare.Read)
                        s.Write(head, 0, head.Length)
                        s.Write(image, 0, image.Length)
                    End Using
                    Exit For
                Catch ex As IOException When attempt = 0
                    ' a reader the caller left open on the file (modIO.ApriProgLeto) goes with its finalizer
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End Try
            Next
            Dirty = False
        End Sub
    End Class

    Public Class OleDbConnection
        Inherits DbConnection
        Private mConnStr As String = ""
        Friend File As JetFile

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            mConnStr = If(connectionString, "")
        End Sub

        ''' <summary>Provider=Microsoft.Jet.OLEDB.4.0;Data Source=…;Jet OLEDB:Database Password=… (the password is not checked).</summary>
        Public Overrides Property ConnectionString As String
            Get
                Return mConnStr
            End Get
            Set(value As String)
                ' Any string is stored as given and the Provider keyword is never read, whereas
                ' the public class rejects a connection string that names no provider.
                mConnStr = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim b As New DbConnectionStringBuilder() With {.ConnectionString = mConnStr}
                Dim v As Object = Nothing
                If Not b.TryGetValue("Data Source", v) Then Return ""
                Return CStr(v).Replace("\"c, Path.DirectorySeparatorChar)
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String = ""
        ''' <summary>
        ''' A fixed string, returned whether the connection is open or closed, whereas the public
        ''' class throws InvalidOperationException while the connection is closed.
        ''' </summary>
        Public Overrides ReadOnly Property ServerVersion As String = "04.00.0000"

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(File Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Overrides Sub Open()
            If File IsNot Nothing Then Throw New InvalidOperationException("La connessione non è stata chiusa. Lo stato corrente della connessione è aperto.")
            If DataSource = "" Then Throw New InvalidOperationException("La proprietà ConnectionString non è stata inizializzata.")
            File = JetFile.Acquire(DataSource)
        End Sub

        Public Overrides Sub Close()
            If File Is Nothing Then Return
            Dim f = File
            File = Nothing
            f.Release()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Friend Function Inner() As SQLiteConnection
            If File Is Nothing Then Throw New InvalidOperationException("La connessione è chiusa.")
            Return File.Conn
        End Function

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me, Inner().BeginTransaction())
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            ' The requested isolation level is ignored here, whereas the public class passes it to
            ' the provider.
            Return BeginTransaction()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        ''' <summary>Tables: rows TABLE_NAME, TABLE_TYPE; Columns: rows TABLE_NAME, COLUMN_NAME, ORDINAL_POSITION.
        ''' restrictions = {catalog, schema, table, table type or column}; Nothing matches all.</summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            Dim r(3) As String
            For i = 0 To Math.Min(3, If(restrictions Is Nothing, -1, restrictions.Length - 1))
                If restrictions(i) IsNot Nothing Then r(i) = restrictions(i).ToString()
            Next
            ' Only the Columns Guid is told apart: any other Guid, not just Tables, yields the
            ' table list. Each result has only the columns added below, rather than the public
            ' class's full rowsets.
            Dim cols = schema = OleDbSchemaGuid.Columns
            Dim dt As New DataTable(If(cols, "Columns", "Tables"))
            dt.Columns.Add("TABLE_NAME")
            dt.Columns.Add(If(cols, "COLUMN_NAME", "TABLE_TYPE"))
            If cols Then dt.Columns.Add("ORDINAL_POSITION", GetType(Integer))
            Dim tables As New List(Of String())
            Using c As New SQLiteCommand("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' ORDER BY name", Inner())
                Using rd = c.ExecuteReader()
                    While rd.Read()
                        tables.Add({rd.GetString(0), If(rd.GetString(1) = "view", "VIEW", "TABLE")})
                    End While
                End Using
            End Using
            For Each t In tables
                If r(2) IsNot Nothing AndAlso Not String.Equals(r(2), t(0), StringComparison.OrdinalIgnoreCase) Then Continue For
                If Not cols Then
                    If r(3) Is Nothing OrElse String.Equals(r(3), t(1), StringComparison.OrdinalIgnoreCase) Then dt.Rows.Add(t(0), t(1))
                    Continue For
                End If
                Using c As New SQLiteCommand("SELECT name, cid FROM pragma_table_info(@t) ORDER BY cid", Inner())
                    c.Parameters.AddWithValue("@t", t(0))
                    Using rd = c.ExecuteReader()
                        While rd.Read()
                            If r(3) Is Nothing OrElse String.Equals(r(3), rd.GetString(0), StringComparison.OrdinalIgnoreCase) Then dt.Rows.Add(t(0), rd.GetString(0), CInt(rd.GetInt64(1)) + 1)
                        End While
                    End Using
                End Using
            Next
            Return dt
        End Function
    End Class

    Public Class OleDbTransaction
        Inherits DbTransaction
        Private ReadOnly mConn As OleDbConnection
        Friend ReadOnly Inner As SQLiteTransaction

        Friend Sub New(conn As OleDbConnection, tr As SQLiteTransaction)
            mConn = conn
            Inner = tr
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return mConn
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' Only two of the public class's many schema Guids are present here.
    ''' </summary>
    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
        Public Shared ReadOnly Columns As New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
    End Class
End Module
