' Describes a layer whose gas is picked by a 1-based index into a fixed property table, with its
' thermal resistance derived as thickness over conductivity once a gas is set, and otherwise taken
' from a stored value. Rows are written to and read from a finInterc table keyed by ID and nr,
' through either an OleDb or a SQLite connection. The SQLite writers create the table when it is
' missing, and rename an IDfin column to ID on other errors. The readers retry their query with
' IDfin in place of ID.
Imports System.Data.OleDb
Imports System.Data.SQLite
Public Class ClsIntercGas
    Private mDescr As String, mSpess As Double, mR As Double, mIDgas As Integer
    ''' <summary>
    ''' Each tuple feeds Lambda (Item1), Rho (Item2), Mu (Item3), C (Item4) and the name in Descr
    ''' (Item5), and is reached at index IDgas - 1. IDgas 1 to 4 therefore selects a row, and 0
    ''' means no gas; IDgas 2, for example, gives Lambda 0.01684.
    ''' </summary>
    Private ReadOnly gasArray As (Double, Double, Double, Double, String)() = {
        (0.02496, 1.232, 0.00001761, 1008, "aria"),
        (0.01684, 1.699, 0.00002164, 519, "argon"),
        (0.01275, 6.36, 0.00001459, 614, "SF6"),
        (0.009, 3.56, 0.000024, 245, "kripton")}

    ''' <summary>
    ''' The row is committed only if the insert succeeds; otherwise it is rolled back and the error
    ''' is rethrown. R is read through its property, so with a gas set the stored value is the
    ''' derived Spess / Lambda.
    ''' </summary>
    Public Sub Salva(cnn As OleDbConnection, ID As Integer, nr As Integer)
        Dim Tr As OleDbTransaction = cnn.BeginTransaction
        Dim Cmd As New OleDbCommand("", cnn, Tr)
        Cmd.CommandText = "INSERT INTO finInterc (ID, nr, IDgas, spess, R) VALUES (@ID, @nr, @IDgas, @spess, @R)"
        With Cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@nr", nr)
            .AddWithValue("@IDgas", IDgas)
            .AddWithValue("@spess", Spess)
            .AddWithValue("@R", R)
        End With
        Try
            Cmd.ExecuteNonQuery()
            Tr.Commit()
        Catch
            Tr.Rollback()
            Throw
        Finally
            Tr.Dispose()
        End Try
    End Sub
    Public Sub Salva(cnn As SQLiteConnection, ID As Integer, nr As Integer)
        Dim Cmd As New SQLiteCommand("", cnn)
        Cmd.CommandText = "INSERT INTO finInterc (ID, nr, IDgas, spess, R) VALUES (@ID, @nr, @IDgas, @spess, @R)"
        With Cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@nr", nr)
            .AddWithValue("@IDgas", IDgas)
            .AddWithValue("@spess", Spess)
            .AddWithValue("@R", R)
        End With
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A missing table is created and the insert retried. Any other error is taken to mean
            ' the older IDfin key column; it is renamed and the insert retried. A further failure
            ' is passed on to the caller.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
                ' The same command is rerun with the same parameters; a failure here propagates
                ' out of the Catch.
                Cmd.ExecuteNonQuery()
            Else
                Try
                    Dim CmdUpd As New SQLiteCommand("ALTER TABLE finInterc RENAME COLUMN IDfin TO ID", cnn)
                    CmdUpd.ExecuteNonQuery()
                    Cmd.ExecuteNonQuery()
                Catch
                    Throw
                End Try
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fields are filled in order, and a failure such as a DBNull value stops the copy silently,
    ''' leaving the remaining fields unchanged. mIDgas is set directly, so the IDgas setter does not
    ''' run. Descr is not read from the row; its getter derives the text whenever IDgas is nonzero.
    ''' </summary>
    Public Sub Apri(DR As IDataReader)

        Try
            mIDgas = CInt(DR("IDgas"))
            mSpess = CDbl(DR("spess"))
            mR = CDbl(DR("R"))
        Catch
        End Try
    End Sub

    Public Sub Apri(cnn As OleDbConnection, ID As Integer, nr As Integer)
        ' Replace is case-sensitive and "finInterc" holds no uppercase "ID", so only the WHERE
        ' column becomes IDfin. If the second query also fails, the error reaches the caller. Only
        ' the first matching row is loaded.
        Dim Cmd As New OleDbCommand($"SELECT * FROM finInterc WHERE ID={ID} AND nr={nr}", cnn)
        Dim DR As OleDbDataReader
        Try
            DR = Cmd.ExecuteReader
        Catch ex As Exception
            Cmd.CommandText = Cmd.CommandText.Replace("ID", "IDfin")
            DR = Cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()

    End Sub
    Public Sub Apri(cnn As SQLiteConnection, ID As Integer, nr As Integer)
        Dim DR As SQLiteDataReader
        Dim Cmd As New SQLiteCommand
        Dim strCmd = $"SELECT * FROM finInterc WHERE ID={ID} AND nr={nr}"
        Cmd.Connection = cnn
        Cmd.CommandText = strCmd
        Try
            DR = Cmd.ExecuteReader
        Catch
            Cmd.CommandText = strCmd.Replace("ID", "IDfin")
            DR = Cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub

    ''' <summary>
    ''' Deletes every nr for the ID. If the table was missing it is created, with no retry, since
    ''' there is nothing to delete.
    ''' </summary>
    Public Sub Elimina(cnn As SQLiteConnection, ID As Integer)
        Dim Cmd As New SQLiteCommand($"DELETE FROM finInterc WHERE ID={ID}", cnn)
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Try
                    Dim CmdUpd As New SQLiteCommand("ALTER TABLE finInterc RENAME COLUMN IDfin TO ID", cnn)
                    CmdUpd.ExecuteNonQuery()
                    Cmd.ExecuteNonQuery()
                Catch
                    Throw
                End Try
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Column names match the INSERT in Salva. SQLite column names ignore case, so "Spess" serves
    ''' "spess". Without IF NOT EXISTS this throws if the table already exists, which is why the
    ''' callers run it only after a "no such table" error.
    ''' </summary>
    Public Sub CreaTabella(cnn As SQLiteConnection)
        Dim strSQL = "CREATE TABLE finInterc (
        ID INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        IDgas INTEGER DEFAULT 0,
        Spess DOUBLE DEFAULT 0,
        R DOUBLE DEFAULT 0)"
        Dim Cmd As New SQLiteCommand(strSQL, cnn)
        Cmd.ExecuteNonQuery()
    End Sub
    Public Sub CreaTabella(cnn As OleDbConnection)
        Dim strSQL = "CREATE TABLE finInterc (
        ID INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        IDgas INTEGER DEFAULT 0,
        Spess DOUBLE DEFAULT 0,
        R DOUBLE DEFAULT 0)"
        Dim Cmd As New OleDbCommand(strSQL, cnn)
        Cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Properties are assigned in order. IDgas goes first and refreshes mDescr. R is read from the
    ''' source, so a gas-derived Spess / Lambda ends up in the copy's mR.
    ''' </summary>
    Public Function Clone() As ClsIntercGas
        Return New ClsIntercGas() With {.IDgas = IDgas, .Spess = Spess, .R = R, .Descr = Descr}
    End Function
    Public Property IDgas As Integer
        Get
            Return mIDgas
        End Get
        Set(value As Integer)
            mIDgas = value
            ' Zero or negative values keep the current mDescr. Values above 4 index past gasArray
            ' and throw.
            If value > 0 Then
                Descr = $"Intercapedine con {gasArray(IDgas - 1).Item5}"
            End If
        End Set
    End Property


    ''' <summary>
    ''' Valid only for IDgas 1 to 4; with IDgas 0 the index is -1 and the access throws, as it does
    ''' in Rho, Mu and C.
    ''' </summary>
    Public ReadOnly Property Lambda() As Double

        Get
            Return gasArray(IDgas - 1).Item1
        End Get
    End Property
    Public ReadOnly Property Rho() As Double
        Get
            Return gasArray(IDgas - 1).Item2
        End Get
    End Property

    Public ReadOnly Property Mu() As Double
        Get
            Return gasArray(IDgas - 1).Item3
        End Get
    End Property
    Public ReadOnly Property C() As Double
        Get
            Return gasArray(IDgas - 1).Item4
        End Get
    End Property

    Public Property Descr() As String
        Get
            If IDgas = 0 Then
                Return mDescr
            Else
                ' With a gas set, mDescr is ignored.
                Return $"Intercapedine con {gasArray(IDgas - 1).Item5}"
            End If
        End Get
        Set(value As String)
            mDescr = value
        End Set
    End Property
    Public Property R() As Double
        Get
            ' Example: with IDgas 1 and Spess 0.012, R = 0.012 / 0.02496 ≈ 0.4808. The stored mR
            ' is only returned when no gas is set.
            If mIDgas = 0 Then
                Return mR
            Else
                Return Spess / Lambda
            End If
        End Get
        Set(value As Double)
            mR = value
        End Set
    End Property

    Public Property Spess() As Double
        Get
            Return mSpess
        End Get
        Set(value As Double)
            mSpess = value
        End Set
    End Property
End Class
