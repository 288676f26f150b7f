' Stands in for the Jet OLE DB provider (System.Data.OleDb): commands and parameters. Jet SQL is
' turned into SQLite SQL here (positional parameters, multi-column ALTER TABLE, text compared
' without case).
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Module OleDb

    ''' <summary>
    ''' Only two of OleDbType's members are defined here. Their numbers match System.Data.OleDb's.
    ''' </summary>
    Public Enum OleDbType
        [Integer] = 3
        [Double] = 5
    End Enum

    Public Class OleDbCommand
        Inherits DbCommand
        ''' <summary>
        ''' The messages here are fixed Italian text whatever the current culture, whereas the real
        ''' provider's messages follow its localisation.
        ''' </summary>
        Friend Const NoValue As String = "Nessun valore specificato per alcuni dei parametri necessari."
        Private ReadOnly mParams As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            Me.Transaction = transaction
        End Sub

        Public Overrides Property CommandText As String = ""
        ''' <summary>
        ''' The timeout is stored but never passed on to the SQLite command, so it has no effect,
        ''' unlike OleDbCommand.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        ''' <summary>
        ''' Defaults to False here, whereas OleDbCommand's DesignTimeVisible defaults to True.
        ''' </summary>
        Public Overrides Property DesignTimeVisible As Boolean
        ''' <summary>
        ''' Defaults to UpdateRowSource.None here, whereas OleDbCommand defaults to Both.
        ''' </summary>
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Public Shadows Property Connection As OleDbConnection
        Public Shadows Property Transaction As OleDbTransaction

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParams
            End Get
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
            Set(value As DbConnection)
                Connection = CType(value, OleDbConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return Transaction
            End Get
            Set(value As DbTransaction)
                Transaction = CType(value, OleDbTransaction)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mParams
            End Get
        End Property

        ''' <summary>
        ''' Empty body: a running command is not cancelled, unlike OleDbCommand.Cancel.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Empty body: nothing is prepared or checked, not even whether the connection is open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using c = Build()
                Try
                    Return c.ExecuteNonQuery()
                Catch ex As SQLiteException When ex.Message.Contains("no such column")
                    Throw New InvalidOperationException(NoValue & " " & ex.Message, ex)
                End Try
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                Return If(r.Read() AndAlso r.FieldCount > 0, r.GetValue(0), Nothing)
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim c = Build()
            Try
                Dim r = c.ExecuteReader(behavior And Not (CommandBehavior.CloseConnection Or CommandBehavior.SequentialAccess))
                Return New OleDbDataReader(r, c, If(behavior.HasFlag(CommandBehavior.CloseConnection), Connection, Nothing))
            Catch ex As SQLiteException
                c.Dispose()
                If ex.Message.Contains("no such column") Then Throw New InvalidOperationException(NoValue & " " & ex.Message, ex)
                Throw
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        ''' <summary>The SQLite command for CommandText, with the parameters bound by position in the order they were added.</summary>
        Private Function Build() As SQLiteCommand
            If Connection Is Nothing Then Throw New InvalidOperationException("La proprietà Connection non è stata inizializzata.")
            Dim n As Integer
            Dim sql = JetSql.Translate(CommandText, mParams, n)
            If n > mParams.Count Then Throw New InvalidOperationException(NoValue)
            Dim c As New SQLiteCommand(sql, Connection.Inner())
            If Transaction IsNot Nothing Then c.Transaction = Transaction.Inner
            For i = 0 To n - 1
                c.Parameters.AddWithValue("@p" & (i + 1), mParams(i).Bound())
            Next
            If Not Regex.IsMatch(sql, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then Connection.File.Dirty = True
            Return c
        End Function
    End Class

    ''' <summary>Jet SQL to SQLite SQL.</summary>
    Friend NotInheritable Class JetSql
        Private Const Opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        ''' <summary>Each ? or @name marker becomes @p1, @p2, … in order (Jet binds by position); a string
        ''' literal or text parameter after a comparison gets COLLATE NOCASE; CREATE TABLE and ALTER
        ''' TABLE … ADD go through ColumnDef, and ADD a …, b … becomes one ALTER per column.</summary>
        Friend Shared Function Translate(sql As String, params As OleDbParameterCollection, ByRef count As Integer) As String
            count = 0
            Dim ddl = Regex.IsMatch(sql, "^\s*(CREATE|ALTER|DROP)\b", Opt)
            Dim sb As New StringBuilder(sql.Length + 32)
            Dim i = 0
            While i < sql.Length
                Dim ch = sql(i), start = i
                If ch = "'"c Then
                    i += 1
                    While i < sql.Length AndAlso Not (sql(i) = "'"c AndAlso (i + 1 >= sql.Length OrElse sql(i + 1) <> "'"c))
                        i += If(sql(i) = "'"c, 2, 1)
                    End While
                    i = Math.Min(i + 1, sql.Length)
                    Append(sb, sql.Substring(start, i - start), Not ddl)
                ElseIf ch = "["c Then
                    i = sql.IndexOf("]"c, i)
                    i = If(i < 0, sql.Length, i + 1)
                    sb.Append(sql, start, i - start)
                ElseIf ch = "?"c OrElse (ch = "@"c AndAlso i + 1 < sql.Length AndAlso (Char.IsLetter(sql(i + 1)) OrElse sql(i + 1) = "_"c)) Then
                    i += 1
                    If ch = "@"c Then
                        While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c)
                            i += 1
                        End While
                    End If
                    count += 1
                    Append(sb, "@p" & count, Not ddl AndAlso count <= params.Count AndAlso TypeOf params(count - 1).Value Is String)
                Else
                    sb.Append(ch)
                    i += 1
                End If
            End While
            Dim s = sb.ToString()
            If Not ddl Then Return s
            Dim m = Regex.Match(s, "^\s*ALTER\s+TABLE\s+(\S+)\s+ADD\s+(?:COLUMN\s+)?(.*?)[\s;]*$", Opt)
            If m.Success Then
                Return String.Join("; ", SplitTop(m.Groups(2).Value).Select(
                    Function(d) $"ALTER TABLE {m.Groups(1).Value} ADD COLUMN {ColumnDef(Regex.Replace(d, "^\s*COLUMN\s+", "", Opt))}"))
            End If
            m = Regex.Match(s, "^(\s*CREATE\s+TABLE\s+[^(]+\()(.*)\)[\s;]*$", Opt)
            If m.Success Then Return m.Groups(1).Value & String.Join(",", SplitTop(m.Groups(2).Value).Select(AddressOf ColumnDef)) & ")"
            Return s
        End Function

        ''' <summary>Appends a literal or marker, with COLLATE NOCASE when it follows a comparison.</summary>
        Private Shared Sub Append(sb As StringBuilder, token As String, text As Boolean)
            Dim j = sb.Length - 1
            While j >= 0 AndAlso Char.IsWhiteSpace(sb(j))
                j -= 1
            End While
            sb.Append(token)
            If text AndAlso j >= 0 AndAlso "=<>".IndexOf(sb(j)) >= 0 Then sb.Append(" COLLATE NOCASE")
        End Sub

        ''' <summary>A column definition: text gets COLLATE NOCASE; a yes/no column DEFAULT 0 (Jet's are never Null).</summary>
        Private Shared Function ColumnDef(def As String) As String
            If Regex.IsMatch(def, "^\s*(\[[^\]]*\]|\w+)\s+(TEXT|VARCHAR|CHAR|MEMO|LONGTEXT|STRING)\b", Opt) AndAlso
               Not Regex.IsMatch(def, "\bCOLLATE\b", Opt) Then Return def.TrimEnd() & " COLLATE NOCASE"
            If Regex.IsMatch(def, "^\s*(\[[^\]]*\]|\w+)\s+(BOOLEAN|BIT|YESNO|LOGICAL)\b", Opt) AndAlso
               Not Regex.IsMatch(def, "\bDEFAULT\b", Opt) Then Return def.TrimEnd() & " DEFAULT 0"
            Return def
        End Function

        ''' <summary>Splits at the commas outside parentheses and quotes.</summary>
        Private Shared Function SplitTop(s As String) As List(Of String)
            Dim parts As New List(Of String), depth = 0, quoted = False, start = 0
            For i = 0 To s.Length - 1
                Select Case s(i)
                    Case "'"c : quoted = Not quoted
                    Case "("c : If Not quoted Then depth += 1
                    Case ")"c : If Not quoted Then depth -= 1
                    Case ","c
                        If Not quoted AndAlso depth = 0 Then
                            parts.Add(s.Substring(start, i - start))
                            start = i + 1
                        End If
                End Select
            Next
            parts.Add(s.Substring(start))
            Return parts
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter
        Private mType As OleDbType?

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Friend Sub New(name As String, type As OleDbType)
            ParameterName = name
            mType = type
        End Sub

        ''' <summary>
        ''' DbType is a plain stored value that defaults to Object and is never inferred from Value.
        ''' OleDbParameter derives it from the value or the OleDbType. ResetDbType below goes back
        ''' to Object for the same reason.
        ''' </summary>
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub

        ''' <summary>Value as bound to SQLite: converted to the OleDbType given to Add; booleans 1/0.</summary>
        Friend Function Bound() As Object
            Dim v = Value
            If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
            If mType = OleDbType.Integer Then Return Convert.ToInt32(v)
            If mType = OleDbType.Double Then Return Convert.ToDouble(v)
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            If TypeOf v Is [Enum] Then Return Convert.ToInt64(v)
            If TypeOf v Is Decimal Then Return Convert.ToDouble(v)
            Return v
        End Function
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly mList As New List(Of OleDbParameter)

        Public Overloads Function Add(name As String, type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter(name, type)
            mList.Add(p)
            Return p
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter(name, value)
            mList.Add(p)
            Return p
        End Function

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return mList(index)
            End Get
            Set(value As OleDbParameter)
                mList(index) = value
            End Set
        End Property

        ''' <summary>
        ''' No check is made for Nothing or for a parameter already held by another collection.
        ''' OleDbParameterCollection.Add throws in both cases; here Nothing is simply added.
        ''' </summary>
        Public Overloads Overrides Function Add(value As Object) As Integer
            mList.Add(CType(value, OleDbParameter))
            Return mList.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            mList.Clear()
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return mList
            End Get
        End Property

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return mList.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return mList.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Function Contains(value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(mList, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mList.GetEnumerator()
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            mList.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            mList.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            mList.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            mList.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return mList(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return mList(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            mList(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            mList(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class
End Module
