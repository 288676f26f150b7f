Public Class ClsIntercGas
    ''' <summary>
    ''' Free description; Descr returns it only while IDgas is 0.
    ''' </summary>
    Dim mDescr As String         'gas=0
    Dim mSpess As Double
    ''' <summary>
    ''' Stored resistance. R returns it only when IDgas is 0; for a gas gap, R is computed from
    ''' Spess and the gas instead.
    ''' </summary>
    Dim mR As Double             'gas=0
    Private mIDgas As Integer    '0 = nessuno

    ''' <summary>
    ''' Gas table indexed by IDgas - 1, so IDgas 1 to 4 select its rows in order and 0 means no gas.
    ''' Any other IDgas makes the IDgas setter, Lambda, Rho, Mu, C, Descr and R fail with an index
    ''' error.
    ''' </summary>
    ReadOnly gasArray() As (Lambda As Double, rho As Double, mu As Double, C As Double, Descr As String) = {
        (0.02496, 1.232, 17.610 * 10 ^ -6, 1008, "aria"),
        (0.01684, 1.699, 21.640 * 10 ^ -6, 519, "argon"),
        (0.01275, 6.36, 14.590 * 10 ^ -6, 614, "SF6"),
        (0.009, 3.56, 24 * 10 ^ -6, 245, "kripton")}

    ''' <summary>
    ''' Writes one row keyed by window ID and gap number nr inside its own transaction. OLE DB binds
    ''' parameters by position, so the AddWithValue order must follow the VALUES list.
    ''' </summary>
    Sub Salva(cnn As OleDb.OleDbConnection, ID As Integer, nr As Integer)

        Dim tr As OleDb.OleDbTransaction = cnn.BeginTransaction
        Dim cmd = New OleDb.OleDbCommand("", cnn, tr)
        Try
        With cmd
            .CommandText = "INSERT INTO finInterc (ID, nr, IDgas, spess, R) VALUES (@ID, @nr, @IDgas, @spess, @R)"

            With .Parameters
                .AddWithValue("@ID", ID)
                .AddWithValue("@nr", nr)
                .AddWithValue("@IDgas", IDgas)
                .AddWithValue("@spess", Spess)
                ' R is saved as the getter returns it, so for a gas gap the stored value is Spess
                ' / Lambda.
                .AddWithValue("@R", R)
            End With
            .ExecuteNonQuery()
        End With
        tr.Commit()
        Catch
            tr.Rollback()
            Throw
        Finally
            tr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs without a transaction. When the table is missing, it is created and the insert is
    ''' retried. Any other failure leads to renaming column IDfin to ID and one retry of the insert,
    ''' and errors in that step propagate.
    ''' </summary>
    Sub Salva(cnn As SQLite.SQLiteConnection, ID As Integer, nr As Integer)
        Dim cmd = New SQLite.SQLiteCommand("", cnn)
        With cmd
            .CommandText = "INSERT INTO finInterc (ID, nr, IDgas, spess, R) VALUES (@ID, @nr, @IDgas, @spess, @R)"

            With .Parameters
                .AddWithValue("@ID", ID)
                .AddWithValue("@nr", nr)
                .AddWithValue("@IDgas", IDgas)
                .AddWithValue("@spess", Spess)
                .AddWithValue("@R", R)
            End With
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                If ex.Message Like "*no such table*" Then
                    CreaTabella(cnn)
                    .ExecuteNonQuery()
                Else
                    Try
                        Dim cmd2 = New SQLite.SQLiteCommand("ALTER TABLE finInterc RENAME COLUMN IDfin TO ID", cnn)
                        cmd2.ExecuteNonQuery()
                        cmd.ExecuteNonQuery()
                    Catch
                        Throw

                    End Try

                End If
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Loads the current reader row. mIDgas is set directly, so the IDgas setter does not run, but
    ''' Descr still derives its text from IDgas. Any read or conversion error is swallowed, and the
    ''' fields not yet reached keep their values.
    ''' </summary>
    Sub Apri(DR As IDataReader)
        Try
            mIDgas = DR("IDgas")
            mSpess = DR("spess")
            mR = DR("R")



        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Reads gap nr of window ID. If the query fails, it is retried with column IDfin; a second
    ''' failure propagates. With no matching row, the fields keep their values.
    ''' </summary>
    Sub Apri(cnn As OleDb.OleDbConnection, ID As Integer, nr As Integer)
        Dim cmd As New OleDb.OleDbCommand($"SELECT * FROM finInterc WHERE ID={ID} AND nr={nr}", cnn)
        Dim DR As OleDb.OleDbDataReader
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            ' String.Replace is case-sensitive, so only the ID column name changes, not nr or the
            ' table name.
            cmd.CommandText = cmd.CommandText.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()

    End Sub

    ''' <summary>
    ''' Same lookup as the OLE DB version; the fallback is rebuilt from the original sql text.
    ''' </summary>
    Sub Apri(cnn As SQLite.SQLiteConnection, ID As Integer, nr As Integer)
        Dim cmd As New SQLite.SQLiteCommand
        Dim DR As SQLite.SQLiteDataReader
        Dim sql = $"SELECT * FROM finInterc WHERE ID={ID} AND nr={nr}"
        cmd.Connection = cnn
        cmd.CommandText = sql
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = sql.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()

    End Sub

    ''' <summary>
    ''' Deletes every gap row of window ID, whatever its nr. Errors are handled as in the SQLite
    ''' Salva.
    ''' </summary>
    Sub Elimina(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd = New SQLite.SQLiteCommand($"DELETE FROM finInterc WHERE ID={ID}", cnn)
        Try

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Try
                    Dim cmd2 = New SQLite.SQLiteCommand("ALTER TABLE finInterc RENAME COLUMN IDfin TO ID", cnn)
                    cmd2.ExecuteNonQuery()
                    cmd.ExecuteNonQuery()
                Catch
                    Throw

                End Try

            End If
        End Try


    End Sub

    ''' <summary>
    ''' Columns match the INSERT in Salva. Every column defaults to 0, so a row without IDgas reads
    ''' as no gas.
    ''' </summary>
    Sub CreaTabella(cnn As SQLite.SQLiteConnection)

        Dim sql = "CREATE TABLE finInterc (
        ID INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        IDgas INTEGER DEFAULT 0,
        Spess DOUBLE DEFAULT 0,
        R DOUBLE DEFAULT 0)"

        Dim cmd = New SQLite.SQLiteCommand(sql, cnn)
        cmd.ExecuteNonQuery()

    End Sub

    Sub CreaTabella(cnn As OleDb.OleDbConnection)

        Dim sql = "CREATE TABLE finInterc (
        ID INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        IDgas INTEGER DEFAULT 0,
        Spess DOUBLE DEFAULT 0,
        R DOUBLE DEFAULT 0)"

        Dim cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' IDgas is assigned through its setter, which also fills Descr. For a gas gap, the copied R
    ''' lands in mR, but the copy still computes R from Spess and the gas.
    ''' </summary>
    Function Clone() As ClsIntercGas

        Return New ClsIntercGas With {
            .IDgas = IDgas,
            .Spess = Spess,
            .R = R,
            .Descr = Descr
        }

    End Function

    Public Property IDgas As Integer
        Get
            Return mIDgas
        End Get
        Set(value As Integer)
            mIDgas = value
            ' A value above 0 also writes the gas text into mDescr, so it is still returned after
            ' a later switch back to 0 until Descr is set again.
            If value > 0 Then
                Descr = $"Intercapedine con {gasArray(IDgas - 1).Descr}"
            End If
        End Set
    End Property

    Public ReadOnly Property Lambda() As Double
        Get
            Return gasArray(IDgas - 1).Lambda
        End Get
    End Property

    Public ReadOnly Property Rho() As Double
        Get
            Return gasArray(IDgas - 1).rho
        End Get
    End Property

    Public ReadOnly Property Mu() As Double
        Get
            Return gasArray(IDgas - 1).mu
        End Get
    End Property

    Public ReadOnly Property C() As Double
        Get
            Return gasArray(IDgas - 1).C
        End Get
    End Property

    Public Property Descr As String
        Get
            If IDgas = 0 Then
                Return mDescr
            Else
                Return $"Intercapedine con {gasArray(IDgas - 1).Descr}"
            End If
        End Get
        Set(value As String)
            mDescr = value
        End Set
    End Property

    Public Property R As Double
        Get
            If mIDgas = 0 Then
                Return mR
            Else
                ' Example: IDgas 2 with Spess 0.016 gives 0.016 / 0.01684 ≈ 0.950. The setter
                ' writes mR even for a gas gap, where this branch ignores it.
                Return Spess / Lambda
            End If
        End Get
        Set(value As Double)
            mR = value
        End Set
    End Property

    Public Property Spess As Double
        Get
            Return mSpess
        End Get
        Set(value As Double)
            mSpess = value
        End Set
    End Property

End Class
