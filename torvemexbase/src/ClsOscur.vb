''' <summary>
''' Holds a shutter's type and permeability as bytes, plus an optional stored DeltaR that takes the
''' place of the value looked up in the table inside the DeltaR getter.
''' </summary>
Public Class ClsOscur
    ''' <summary>
    ''' Delta R per oscuramenti (in m2K/W, vedi D.3.3.3 in uni 13829)
    ''' </summary>
    Private mDeltaR As Double
    ''' <summary>
    ''' Row index into the DeltaR table; rows 0 to 4 exist.
    ''' </summary>
    Private mTipoTapp As Byte
    ''' <summary>
    ''' Selects the table column; only 1 to 3 give a table value.
    ''' </summary>
    Private mPerm As Byte

    Public Fshut As Double = 0.6

    ''' <summary>
    ''' Inserts one row for window ID in its own transaction, with parameters bound by position in
    ''' VALUES order. DeltaR is saved as the getter returns it, so after reloading, a table value
    ''' becomes a stored value above 0 and is returned directly.
    ''' </summary>
    Sub Salva(cnn As OleDb.OleDbConnection, ID As Integer)

        Using tr As OleDb.OleDbTransaction = cnn.BeginTransaction
        Try
        Dim cmd = New OleDb.OleDbCommand("", cnn, tr)
        With cmd
            .CommandText = "INSERT INTO finOsc (ID, tipoTapp, perm, deltaR) VALUES (@ID, @tipoTapp, @perm, @deltaR)"

            With .Parameters
                .AddWithValue("@ID", ID)
                .AddWithValue("@tipoTapp", TipoTapp)
                .AddWithValue("@perm", Perm)
                .AddWithValue("@deltaR", DeltaR)
            End With
            .ExecuteNonQuery()
        End With
        tr.Commit()
        Catch
            tr.Rollback()
            Throw
        End Try
        End Using
    End Sub

    Sub Salva(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd = New SQLite.SQLiteCommand("", cnn)
        ' Values go straight into the SQL text instead of parameters, and the DeltaR string passes
        ' through ZenvozoUtil.VirgPunto first. Missing-table and IDfin handling follow
        ' ClsIntercGas.
        cmd.CommandText = $"INSERT INTO finOsc (ID, tipoTapp, perm, deltaR) VALUES ({ID},{TipoTapp},{Perm},{ZenvozoUtil.VirgPunto(DeltaR.ToString)})"

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
                cmd.ExecuteNonQuery()
            Else
                Try
                    Dim cmd2 = New SQLite.SQLiteCommand("ALTER TABLE finOsc RENAME COLUMN IDfin TO ID", cnn)
                    cmd2.ExecuteNonQuery()
                    cmd.ExecuteNonQuery()
                Catch
                    Throw
                End Try

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Writes the backing fields directly so the TipoTapp and Perm setters cannot reset DeltaR.
    ''' Errors are not caught here.
    ''' </summary>
    Sub Apri(DR As IDataReader)
        mTipoTapp = DR("tipotapp")
        mPerm = DR("perm")
        mDeltaR = DR("deltaR")
    End Sub

    ''' <summary>
    ''' Looks up the shutter of window ID, retrying with column IDfin if the first query fails.
    ''' </summary>
    Sub Apri(cnn As OleDb.OleDbConnection, ID As Integer)
        Dim cmd As New OleDb.OleDbCommand($"SELECT * FROM finOsc WHERE ID={ID}", cnn)
        Dim DR As OleDb.OleDbDataReader
        Try
            DR = cmd.ExecuteReader
        Catch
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
    ''' Unlike the OLE DB version, a failing fallback query returns quietly and leaves the fields
    ''' unchanged.
    ''' </summary>
    Sub Apri(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand
        Dim DR As SQLite.SQLiteDataReader
        Dim sql = $"SELECT * FROM finOsc WHERE ID={ID}"
        cmd.Connection = cnn
        cmd.CommandText = sql
        Try
            DR = cmd.ExecuteReader
        Catch
            Try
                cmd.CommandText = sql.Replace("ID", "IDfin")
                DR = cmd.ExecuteReader
            Catch
                Return
            End Try
        End Try

        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()

    End Sub

    ''' <summary>
    ''' Deletes the shutter row of window ID, with the same missing-table and rename handling as
    ''' Salva.
    ''' </summary>
    Sub Elimina(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd = New SQLite.SQLiteCommand($"DELETE FROM finOsc WHERE ID={ID}", cnn)
        Try

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Try
                    Dim cmd2 = New SQLite.SQLiteCommand("ALTER TABLE finOsc RENAME COLUMN IDfin TO ID", cnn)
                    cmd2.ExecuteNonQuery()
                    cmd.ExecuteNonQuery()
                Catch
                    Throw
                End Try

            End If
        End Try


    End Sub

    ''' <summary>
    ''' Columns match the INSERT in Salva; TINYINT holds the Byte values of tipoTapp and perm.
    ''' </summary>
    Sub CreaTabella(cnn As SQLite.SQLiteConnection)

        Dim sql = "CREATE TABLE finOsc (
        ID INT DEFAULT 0,
        tipoTapp TINYINT DEFAULT 0,
        perm TINYINT DEFAULT 0,
        deltaR DOUBLE DEFAULT 0)"

        Dim cmd = New SQLite.SQLiteCommand(sql, cnn)
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Copies backing fields rather than properties. The TipoTapp and Perm setters would clear the
    ''' stored DeltaR, and copying through DeltaR would turn a table value into a stored one.
    ''' </summary>
    Function Clone() As ClsOscur
        Return New ClsOscur With {
            .mTipoTapp = mTipoTapp,
            .mPerm = mPerm,
            .mDeltaR = mDeltaR,
            .Fshut = Fshut
        }
    End Function

    Public Property Perm As Byte
        Get
            Return mPerm
        End Get
        Set(value As Byte)
            ' A changed permeability clears the stored DeltaR so the getter falls back to the
            ' table; assigning the same value keeps it.
            If mPerm <> value Then
                mPerm = value
                DeltaR = 0
            End If
        End Set
    End Property

    Public Property TipoTapp As Byte
        Get
            Return mTipoTapp
        End Get
        Set(value As Byte)
            ' A changed type clears the stored DeltaR, as Perm does.
            If mTipoTapp <> value Then
                mTipoTapp = value
                DeltaR = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' Delta R per oscuramenti (in m2K/W, vedi D.3.3.3 in uni 13829)
    ''' </summary>
    Public Property DeltaR As Double
        Get
            ' A stored value above 0 takes priority; 0 means use the table.
            If mDeltaR > 0 Then Return mDeltaR
            ' Rows are indexed by TipoTapp and columns by Perm - 1; row 0 is all zeros. Example:
            ' TipoTapp 2 with Perm 3 gives deltaR_0(2, 2) = 0.220.
            Dim deltaR_0(,) As Double = {{0, 0, 0},
                                        {0.090, 0.120, 0.15},
                                        {0.120, 0.160, 0.220},
                                        {0.13, 0.19, 0.26},
                                        {0.14, 0.22, 0.3}}
            ' TipoTapp above 4, or Perm of 0 or above 3, gives 0. The TipoTapp >= 0 test always
            ' holds for a Byte.
            If TipoTapp >= 0 AndAlso TipoTapp < deltaR_0.GetLength(0) AndAlso Perm >= 1 AndAlso Perm <= 3 Then
                Return deltaR_0(TipoTapp, Perm - 1)
            End If
            Return 0
        End Get
        Set(value As Double)
            mDeltaR = value
        End Set
    End Property
End Class
