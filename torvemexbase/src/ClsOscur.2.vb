' Holds two byte codes, TipoTapp and Perm, plus an added resistance DeltaR, which is either stored
' explicitly or looked up from a fixed table by those codes. Changing either code through its
' property clears the stored value, so the table value applies again. Rows live in a finOsc table
' keyed by ID, over OleDb or SQLite, with the same missing-table and IDfin fallbacks as the save
' and load paths use elsewhere. Fshut is not saved or loaded; only Clone carries it.
Imports System.Data.OleDb
Imports System.Data.SQLite
Public Class ClsOscur
    Private mDeltaR As Double, mTipoTapp As Byte, mPerm As Byte
    Public Fshut As Double = 0.6

    ''' <summary>
    ''' DeltaR is written through its property, so a table-derived value is stored as if explicit.
    ''' On reload it is then positive and returned as stored.
    ''' </summary>
    Public Sub Salva(cnn As OleDbConnection, ID As Integer)
        Using Tr As OleDbTransaction = cnn.BeginTransaction
            Try
                Dim Cmd As New OleDbCommand("", cnn, Tr)
                Cmd.CommandText = "INSERT INTO finOsc (ID, tipoTapp, perm, deltaR) VALUES (@ID, @tipoTapp, @perm, @deltaR)"
                With Cmd.Parameters
                    .AddWithValue("@ID", ID)
                    .AddWithValue("@tipoTapp", TipoTapp)
                    .AddWithValue("@perm", Perm)
                    .AddWithValue("@deltaR", DeltaR)
                End With
                Cmd.ExecuteNonQuery()
                Tr.Commit()
            Catch
                Tr.Rollback()
                Throw
            End Try
        End Using
    End Sub

    Public Sub Salva(cnn As SQLiteConnection, ID As Integer)
        Dim Cmd As New SQLiteCommand("", cnn)
        ' Values are placed into the SQL text directly rather than passed as parameters.
        Cmd.CommandText = $"INSERT INTO finOsc (ID, tipoTapp, perm, deltaR) VALUES ({ID},{TipoTapp},{Perm},{ZenvozoUtil.VirgPunto(DeltaR.ToString)})"
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
                Cmd.ExecuteNonQuery()
            Else
                Try
                    Dim CmdUpd As New SQLiteCommand("ALTER TABLE finOsc RENAME COLUMN IDfin TO ID", cnn)
                    CmdUpd.ExecuteNonQuery()
                    Cmd.ExecuteNonQuery()
                Catch
                    ' If the rename or the retry fails, the original insert error is what reaches
                    ' the caller.
                    Throw ex
                End Try
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the reader in the gas class, a DBNull value or a missing column throws here. Backing
    ''' fields are set directly, so the setters' reset of DeltaR does not run.
    ''' </summary>
    Public Sub Apri(DR As IDataReader)
        mTipoTapp = CByte(DR("tipotapp"))
        mPerm = CByte(DR("perm"))
        mDeltaR = CDbl(DR("deltaR"))
    End Sub
    Public Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim Cmd As New OleDbCommand($"SELECT * FROM finOsc WHERE ID={ID}", cnn)
        Dim DR As OleDbDataReader
        Try
            DR = Cmd.ExecuteReader
        Catch
            Cmd.CommandText = Cmd.CommandText.Replace("ID", "IDfin")
            DR = Cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()

    End Sub

    Public Sub Apri(cnn As SQLiteConnection, ID As Integer)
        Dim DR As SQLiteDataReader
        Dim Cmd As New SQLiteCommand
        Dim strCmd = $"SELECT * FROM finOsc WHERE ID={ID}"
        Cmd.Connection = cnn
        Cmd.CommandText = strCmd
        Try
            DR = Cmd.ExecuteReader
        Catch
            Try
                Cmd.CommandText = strCmd.Replace("ID", "IDfin")
                DR = Cmd.ExecuteReader
            Catch
                ' If both queries fail, the method returns silently and leaves the fields
                ' unchanged.
                Exit Sub
            End Try
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub
    Public Sub Elimina(cnn As SQLiteConnection, ID As Integer)
        ' Removes every finOsc row with this ID. A missing table is created, with no retry.
        Dim Cmd As New SQLiteCommand($"DELETE FROM finOsc WHERE ID={ID}", cnn)
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Try
                    Dim CmdUpd As New SQLiteCommand("ALTER TABLE finOsc RENAME COLUMN IDfin TO ID", cnn)
                    CmdUpd.ExecuteNonQuery()
                    Cmd.ExecuteNonQuery()
                Catch
                    Throw ex
                End Try
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Throws if the table exists, so it is only called after a "no such table" error.
    ''' </summary>
    Public Sub CreaTabella(cnn As SQLiteConnection)
        Dim strSQL = "CREATE TABLE finOsc (
        ID INT DEFAULT 0,
        tipoTapp TINYINT DEFAULT 0,
        perm TINYINT DEFAULT 0,
        deltaR DOUBLE DEFAULT 0)"
        Dim Cmd As New SQLiteCommand(strSQL, cnn)
        Cmd.ExecuteNonQuery()
    End Sub

    Public Function Clone() As ClsOscur
        ' Backing fields are copied directly, so the code setters cannot clear the copied DeltaR.
        Return New ClsOscur() With {.mTipoTapp = mTipoTapp, .mPerm = mPerm, .mDeltaR = mDeltaR, .Fshut = Fshut}
    End Function
    Public Property Perm As Byte
        Get
            Return mPerm
        End Get
        Set(value As Byte)
            ' Only a changed value clears DeltaR; assigning the same code keeps an explicit value.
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
            If mTipoTapp <> value Then
                mTipoTapp = value
                DeltaR = 0
            End If
        End Set
    End Property


    Public Property DeltaR As Double
        Get
            ' A stored value of zero or less falls back to the table.
            If mDeltaR > 0 Then
                Return mDeltaR
            Else
                Dim tbl(,) As Double = {{0.0, 0.0, 0.0}, {0.09, 0.12, 0.15}, {0.12, 0.16, 0.22}, {0.13, 0.19, 0.26}, {0.14, 0.22, 0.3}}
                ' Rows are indexed by TipoTapp 0 to 4 and columns by Perm 1 to 3. For example,
                ' TipoTapp 2 and Perm 3 give tbl(2, 2) = 0.22. Row 0 is all zero, and codes
                ' outside these ranges give 0. TipoTapp >= 0 always holds for a Byte.
                If TipoTapp >= 0 AndAlso TipoTapp < tbl.GetLength(0) AndAlso Perm >= 1 AndAlso Perm <= 3 Then
                    Return tbl(TipoTapp, Perm - 1)
                Else
                    Return 0
                End If
            End If
        End Get
        Set(value As Double)
            mDeltaR = value
        End Set
    End Property
End Class
