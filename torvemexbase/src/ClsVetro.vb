''' <summary>
''' Holds one glass layer's values (Descr, Spess, Lambda, tau, rho, epsInt, epsEst) and saves, loads
''' and deletes them in two tables: finVetri, keyed by ID and position nr, and the library table
''' vetri, matched by Descr. The SQLite paths repair the schema as they go: they create a missing
''' table, rename a legacy IDfin column to ID, or add the eps columns and then retry. Every load
''' goes through Apri(IDataReader), which falls back to a single eps column when the two separate
''' ones are absent. R derives Spess divided by Lambda.
''' </summary>
Public Class ClsVetro
    Private _Descr As String

    ''' <summary>
    ''' Both default to 0.837, the same default the created and added table columns use, so a new
    ''' object agrees with a row whose eps values were never written.
    ''' </summary>
    Public epsInt As Double = 0.837
    Public epsEst As Double = 0.837

    Public Property Descr() As String
        Get
            Return _Descr
        End Get
        Set(ByVal Value As String)
            _Descr = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the insert in its own transaction on cnn. OleDb binds parameters by position rather
    ''' than by name, so the AddWithValue order must match the VALUES column order.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer, ByVal nr As Integer)
        Dim tr As OleDb.OleDbTransaction = cnn.BeginTransaction
        Dim cmd As New OleDb.OleDbCommand("", cnn, tr)
        cmd.CommandText = "INSERT INTO finVetri (ID, nr, descr, spess, lambda, tau, rho, epsEst, epsInt) " & _
            "VALUES (@ID, @nr, @descr, @spess, @lambda, @tau, @rho, @epsEst, @epsInt)"
        With cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@nr", nr)
            .AddWithValue("@descr", Descr)
            .AddWithValue("@spess", Spess)
            .AddWithValue("@lambda", Lambda)
            .AddWithValue("@tau", tau)
            .AddWithValue("@rho", rho)
            .AddWithValue("@epsEst", epsEst)
            .AddWithValue("@epsInt", epsInt)
        End With
        Try
            cmd.ExecuteNonQuery()
        Catch
            tr.Rollback()
            Throw
        End Try
        ' Reached only when the insert succeeded; any failure has already rolled back and
        ' rethrown.
        tr.Commit()
    End Sub

    ''' <summary>
    ''' The values are inlined into the SQL text, with Descr passed through ZenvozoUtil.Apo2 and
    ''' each number through ToString and ZenvozoUtil.VirgPunto. The eps columns are left out of the
    ''' INSERT and written by a later UPDATE, so a table without them still receives the row.
    ''' </summary>
    Public Sub Salva(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer, ByVal nr As Integer)
        Dim cmd As New SQLite.SQLiteCommand("", cnn)
        cmd.CommandText = String.Format("INSERT INTO finVetri (ID,nr,descr,spess,lambda,tau,rho) VALUES ({0},{1},'{2}',{3},{4},{5},{6})", _
                                        ID, nr, ZenvozoUtil.Apo2(Descr), ZenvozoUtil.VirgPunto(mSpess.ToString), ZenvozoUtil.VirgPunto(mLambda.ToString), ZenvozoUtil.VirgPunto(tau.ToString), ZenvozoUtil.VirgPunto(rho.ToString))
        With cmd
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                ' CreaTabella builds the table with the eps columns, and the insert is retried
                ' once; a second failure propagates.
                If ex.Message Like "*no such table*" Then
                    CreaTabella(cnn)
                    .ExecuteNonQuery()
                Else
                    Try
                        ' Any failure other than a missing table is handled by renaming IDfin to
                        ' ID and retrying the insert; if that also fails, the original error is raised.
                        Dim cmdAlt As New SQLite.SQLiteCommand("ALTER TABLE finVetri RENAME COLUMN IDfin TO ID", cnn)
                        cmdAlt.ExecuteNonQuery()
                        .ExecuteNonQuery()
                    Catch
                        Throw ex
                    End Try
                End If
            End Try
            ' Writes the eps values onto the row just inserted, matched by ID and nr. If this
            ' fails, both columns are added and every existing row is reset to 0.837 before the
            ' UPDATE runs again. If an ALTER fails, for example because the column already exists,
            ' the exception propagates.
            Try
                .CommandText = String.Format("UPDATE finVetri SET epsEst={0},epsInt={1} WHERE ID={2} AND nr={3}", ZenvozoUtil.VirgPunto(epsEst.ToString), ZenvozoUtil.VirgPunto(epsInt.ToString), ID, nr)
                .ExecuteNonQuery()
            Catch
                .CommandText = "ALTER TABLE finVetri ADD epsEst DOUBLE DEFAULT 0.837"
                .ExecuteNonQuery()
                .CommandText = "ALTER TABLE finVetri ADD epsInt DOUBLE DEFAULT 0.837"
                .ExecuteNonQuery()
                .CommandText = "UPDATE finVetri SET epsEst=0.837, epsInt=0.837"
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE finVetri SET epsEst={0},epsInt={1} WHERE ID={2} AND nr={3}", ZenvozoUtil.VirgPunto(epsEst.ToString), ZenvozoUtil.VirgPunto(epsInt.ToString), ID, nr)
                .ExecuteNonQuery()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Saves to the library table. A row with the same Descr keeps its ID and is deleted before the
    ''' insert; otherwise the new ID is MAX(ID)+1, so stored IDs 1, 4 and 7 give 8.
    ''' </summary>
    Public Sub Salva(ByVal cnn As SQLite.SQLiteConnection)
        Dim cmdSel As New SQLite.SQLiteCommand(String.Format("SELECT * FROM vetri WHERE descr='{0}'", ZenvozoUtil.Apo2(Descr)), cnn)
        Dim DR As SQLite.SQLiteDataReader
        Dim nextID As Integer = 1

        Try
            DR = cmdSel.ExecuteReader
            If DR.HasRows Then
                ' Answering No leaves the stored row unchanged and inserts nothing.
                If MessageBox.Show("Elemento presente in archivio, sovrascrivere?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    DR.Close()
                    Exit Sub
                End If
                DR.Read()
                nextID = CInt(DR("ID"))
                DR.Close()
                EliminaVetri(cnn, nextID)
            Else
                DR.Close()
                cmdSel.CommandText = "SELECT MAX(ID) FROM vetri"
                Try
                    ' On an empty table MAX returns NULL, CInt of DBNull throws, and the catch
                    ' falls back to 1.
                    nextID = CInt(cmdSel.ExecuteScalar) + 1
                Catch
                    nextID = 1
                End Try
            End If
        Catch ex As Exception
            ' A missing table is created and nextID stays 1. Any other error is swallowed, and the
            ' insert proceeds with whatever nextID holds at that point.
            If ex.Message Like "*no such table*" Then CreaTabellaVetri(cnn)
        End Try

        Dim cmdUpd As New SQLite.SQLiteCommand(String.Format("INSERT INTO vetri (ID,descr,spess,lambda,tau,rho) VALUES ({0},'{1}',{2},{3},{4},{5})", nextID, ZenvozoUtil.Apo2(Descr), ZenvozoUtil.VirgPunto(mSpess.ToString), ZenvozoUtil.VirgPunto(mLambda.ToString), ZenvozoUtil.VirgPunto(tau.ToString), ZenvozoUtil.VirgPunto(rho.ToString)), cnn)
        cmdUpd.ExecuteNonQuery()
        Try
            cmdUpd.CommandText = String.Format("UPDATE vetri SET epsInt={0}, epsEst={1} WHERE ID={2}", ZenvozoUtil.VirgPunto(epsInt.ToString), ZenvozoUtil.VirgPunto(epsEst.ToString), nextID)
            cmdUpd.ExecuteNonQuery()
        Catch
            cmdUpd.CommandText = "ALTER TABLE vetri ADD epsInt DOUBLE DEFAULT 0.837"
            cmdUpd.ExecuteNonQuery()
            cmdUpd.CommandText = "ALTER TABLE vetri ADD epsEst DOUBLE DEFAULT 0.837"
            cmdUpd.ExecuteNonQuery()
            cmdUpd.CommandText = "UPDATE vetri SET epsInt=eps, epsEst=eps"
            cmdUpd.ExecuteNonQuery()
            cmdUpd.CommandText = String.Format("UPDATE vetri SET epsInt={0}, epsEst={1} WHERE ID={2}", ZenvozoUtil.VirgPunto(epsInt.ToString), ZenvozoUtil.VirgPunto(epsEst.ToString), nextID)
            cmdUpd.ExecuteNonQuery()
        End Try
        Try
            ' Errors are ignored, so a table without provDato still saves.
            cmdUpd.CommandText = String.Format("UPDATE vetri SET provDato='UTE' WHERE ID={0}", nextID)
            cmdUpd.ExecuteNonQuery()
        Catch
        End Try
    End Sub

    Public mSpess As Double
    ''' <summary>
    ''' Defaults to 1 rather than 0, so R on a new object divides by 1.
    ''' </summary>
    Private mLambda As Double = 1
    Public tau As Double
    Public rho As Double

    ''' <summary>
    ''' The reader must already be positioned on a row; columns are read by name and implicitly
    ''' converted. If either epsInt or epsEst is missing, both are taken from eps, even when epsInt
    ''' was already read.
    ''' </summary>
    Public Sub Apri(ByVal DR As IDataReader)
        Descr = DR("descr").ToString
        mSpess = DR("spess")
        mLambda = DR("lambda")
        Try
            epsInt = DR("epsInt")
            epsEst = DR("epsEst")
        Catch
            epsInt = DR("eps")
            epsEst = DR("eps")
        End Try
        tau = DR("tau")
        rho = DR("rho")
    End Sub

    Public Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer, ByVal nr As Integer)
        Dim cmd As New OleDb.OleDbCommand(String.Format("SELECT * FROM finVetri WHERE ID={0} AND nr={1}", ID, nr), cnn)
        Dim DR As OleDb.OleDbDataReader
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            ' Every "ID" in the text becomes "IDfin", which here touches only the WHERE column:
            ' WHERE ID=3 AND nr=1 becomes WHERE IDfin=3 AND nr=1. A second failure propagates.
            cmd.CommandText = cmd.CommandText.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try
        ' When no row matches, the object keeps its current values.
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub

    Public Sub Apri(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer, ByVal nr As Integer)
        Dim cmd As New SQLite.SQLiteCommand
        Dim DR As SQLite.SQLiteDataReader
        Dim sqlstr As String = String.Format("SELECT * FROM finVetri WHERE ID={0} AND nr={1}", ID, nr)

        cmd.Connection = cnn
        cmd.CommandText = sqlstr
        Try
            DR = cmd.ExecuteReader()
        Catch
            ' Same legacy IDfin fallback as the OleDb overload.
            cmd.CommandText = sqlstr.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader()
        End Try

        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub

    ''' <summary>
    ''' Deletes every layer stored under ID, whatever its nr. When the table is missing it is
    ''' created, and there is nothing to delete.
    ''' </summary>
    Public Sub Elimina(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand(String.Format("DELETE FROM finVetri WHERE ID={0}", ID), cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                ' Other failures are treated as the legacy IDfin column: it is renamed and the
                ' delete retried. If the retry fails, the original error is raised.
                Try
                    Dim cmdAlt As New SQLite.SQLiteCommand("ALTER TABLE finVetri RENAME COLUMN IDfin TO ID", cnn)
                    cmdAlt.ExecuteNonQuery()
                    cmd.ExecuteNonQuery()
                Catch
                    Throw ex
                End Try
            End If
        End Try

    End Sub

    Public Sub EliminaVetri(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand(String.Format("DELETE FROM vetri WHERE ID={0}", ID), cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabellaVetri(cnn)
            End If
        End Try
    End Sub

    Public Sub CreaTabella(ByVal cnn As SQLite.SQLiteConnection)
        ' There is no key or unique constraint, so saving the same ID and nr twice through Salva
        ' leaves two rows.
        Dim sqlstr As String = "CREATE TABLE finVetri (
        ID INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        descr VARCHAR(255),
        spess DOUBLE DEFAULT 0,
        lambda DOUBLE DEFAULT 0,
        tau DOUBLE DEFAULT 0,
        rho DOUBLE DEFAULT 0,
        epsEst DOUBLE DEFAULT 0.837,
        epsInt DOUBLE DEFAULT 0.837)"
        Dim cmdCreaTab As New SQLite.SQLiteCommand(sqlstr, cnn)
        cmdCreaTab.ExecuteNonQuery()
    End Sub

    Public Sub CreaTabellaVetri(ByVal cnn As SQLite.SQLiteConnection)
        ' Adds provDato and azienda, which finVetri does not have.
        Dim sqlstr As String = "CREATE TABLE vetri ("
        sqlstr += "ID INT DEFAULT 0,"
        sqlstr += "descr VARCHAR(255),"
        sqlstr += "spess DOUBLE DEFAULT 0,"
        sqlstr += "lambda DOUBLE DEFAULT 0,"
        sqlstr += "tau DOUBLE DEFAULT 0,"
        sqlstr += "rho DOUBLE DEFAULT 0,"
        sqlstr += "epsEst DOUBLE DEFAULT 0.837,"
        sqlstr += "epsInt DOUBLE DEFAULT 0.837,"
        sqlstr += "provDato VARCHAR(255),"
        sqlstr += "azienda VARCHAR(255))"
        Dim cmdCreaTab As New SQLite.SQLiteCommand(sqlstr, cnn)
        ' Creation errors are ignored, for example when the table already exists.
        Try
            cmdCreaTab.ExecuteNonQuery()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Copies every stored value into a new object. The members are strings and doubles, so the
    ''' copy can be changed without affecting this instance.
    ''' </summary>
    Public Function Clone() As ClsVetro
        Dim tmp As New ClsVetro
        tmp.Descr = Descr
        tmp.Spess = mSpess
        tmp.Lambda = mLambda
        tmp.epsInt = epsInt
        tmp.epsEst = epsEst
        tmp.tau = tau
        tmp.rho = rho
        Return tmp
    End Function

    Public Property Lambda() As Double
        Get
            Return mLambda
        End Get
        Set(ByVal Value As Double)
            mLambda = Value
        End Set
    End Property

    Public Property Spess() As Double
        Get
            Return mSpess
        End Get
        Set(ByVal Value As Double)
            mSpess = Value
        End Set
    End Property

    ''' <summary>
    ''' Spess divided by Lambda: Spess 0.004 with Lambda 1.0 gives 0.004. Returns 0 when Lambda is 0
    ''' instead of dividing.
    ''' </summary>
    Public ReadOnly Property R() As Double
        Get
            If Lambda <> 0 Then Return Spess / Lambda
            Return 0
        End Get
    End Property
End Class
