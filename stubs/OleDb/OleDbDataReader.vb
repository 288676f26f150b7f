' Stands in for the Jet OLE DB provider (System.Data.OleDb): the reader and the data adapter. Values
' come back as the .NET types Jet gives for the declared column types (BYTE as Byte, INTEGER as
' Int32, BOOLEAN as Boolean, DOUBLE as Double, TEXT as String …).
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Globalization
Imports System.Text.RegularExpressions

Partial Public Module OleDb

    Public Class OleDbDataReader
        Inherits DbDataReader
        Private ReadOnly r As SQLiteDataReader, mCmd As SQLiteCommand, mCloseConn As OleDbConnection
        Private mTypes As Type()

        Friend Sub New(reader As SQLiteDataReader, cmd As SQLiteCommand, closeConn As OleDbConnection)
            r = reader
            mCmd = cmd
            mCloseConn = closeConn
        End Sub

        ''' <summary>The Jet type for a declared column type; Nothing where none is declared (expressions).</summary>
        Private Shared Function JetType(decl As String) As Type
            Select Case Regex.Match(If(decl, ""), "^\s*\w*").Value.Trim().ToUpperInvariant()
                Case "BYTE", "TINYINT" : Return GetType(Byte)
                Case "BOOLEAN", "BIT", "YESNO", "LOGICAL" : Return GetType(Boolean)
                Case "SMALLINT", "SHORT" : Return GetType(Short)
                Case "INTEGER", "INT", "LONG", "COUNTER", "AUTOINCREMENT" : Return GetType(Integer)
                Case "DOUBLE", "FLOAT", "REAL" : Return GetType(Double)
                Case "SINGLE" : Return GetType(Single)
                Case "DECIMAL", "NUMERIC", "CURRENCY", "MONEY" : Return GetType(Decimal)
                Case "DATETIME", "DATE", "TIME" : Return GetType(Date)
                Case "TEXT", "VARCHAR", "CHAR", "MEMO", "LONGTEXT", "NVARCHAR", "NCHAR", "STRING" : Return GetType(String)
                Case Else : Return Nothing
            End Select
        End Function

        Private Function ColType(i As Integer) As Type
            If mTypes Is Nothing OrElse mTypes.Length <> r.FieldCount Then
                mTypes = Enumerable.Range(0, r.FieldCount).Select(Function(k) JetType(r.GetDataTypeName(k))).ToArray()
            End If
            Return mTypes(i)
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Dim raw As Object
            Select Case r.GetFieldAffinity(ordinal)
                Case TypeAffinity.Null : Return If(ColType(ordinal) Is GetType(Boolean), CObj(False), DBNull.Value)
                Case TypeAffinity.Int64 : raw = r.GetInt64(ordinal)
                Case TypeAffinity.Double : raw = r.GetDouble(ordinal)
                Case TypeAffinity.Text : raw = r.GetString(ordinal)
                Case Else : raw = r.GetValue(ordinal)
            End Select
            Dim t = ColType(ordinal)
            If t Is Nothing Then t = If(TypeOf raw Is Long, GetType(Integer), raw.GetType())
            If t Is raw.GetType() Then Return raw
            Try
                If t Is GetType(Boolean) Then
                    Dim b As Boolean
                    If TypeOf raw Is String AndAlso Boolean.TryParse(CStr(raw), b) Then Return b
                    Return Convert.ToDouble(raw, CultureInfo.InvariantCulture) <> 0
                End If
                Return Convert.ChangeType(raw, t, CultureInfo.InvariantCulture)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                ' A stored value that fails to convert comes back as SQLite held it, so its type
                ' can differ from GetFieldType. That cannot happen with Jet, where a column holds
                ' only its declared type.
                Return raw
            End Try
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Dim t = ColType(ordinal)
            If t IsNot Nothing Then Return t
            t = r.GetFieldType(ordinal)
            Return If(t Is GetType(Long), GetType(Integer), t)
        End Function

        ''' <summary>The SQLite schema with DataType set to the Jet types (DataTable.Load builds its columns from it).</summary>
        Public Overrides Function GetSchemaTable() As DataTable
            Dim t = r.GetSchemaTable()
            If t Is Nothing Then Return Nothing
            t.Columns("DataType").ReadOnly = False
            For Each row As DataRow In t.Rows
                row("DataType") = GetFieldType(CInt(row("ColumnOrdinal")))
            Next
            Return t
        End Function

        Public Overrides Function GetValues(values As Object()) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Return r.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            mTypes = Nothing
            Return r.NextResult()
        End Function

        Public Overrides Sub Close()
            If r.IsClosed Then Return
            r.Close()
            mCmd.Dispose()
            If mCloseConn IsNot Nothing Then mCloseConn.Close()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides ReadOnly Property Depth As Integer = 0

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return r.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return r.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return r.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return r.RecordsAffected
            End Get
        End Property

        Public Overrides Function GetName(ordinal As Integer) As String
            Return r.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            Return r.GetOrdinal(name)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return r.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return GetValue(ordinal) Is DBNull.Value
        End Function

        ''' <summary>
        ''' The typed getters from here to GetChar convert the value through Convert, whereas the
        ''' public class performs no conversion and throws InvalidCastException when the stored type
        ''' differs.
        ''' </summary>
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function

        ''' <summary>
        ''' A null gives an empty string here, as Convert.ToString does with DBNull, where the
        ''' public class throws.
        ''' </summary>
        Public Overrides Function GetString(ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal), CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return r.GetGuid(ordinal)
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Return r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Return r.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        ''' <summary>
        ''' This is the only constructor, whereas the public class also has parameterless,
        ''' command-only and two-string forms.
        ''' </summary>
        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub
    End Class
End Module
