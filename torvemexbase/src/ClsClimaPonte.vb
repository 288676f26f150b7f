''' <summary>
''' Holds four indexed slots (0 to 3), each with a temperature, a UR fraction, a derived pressure, a
''' mode code and a btr weight, together with the scalar values Test and UrEst. The slots are loaded
''' from a ponti row and from condContorno rows, and saved back to them, over either OleDb or
''' SQLite. Apri reads the ponti columns first and then overlays each slot from the condContorno row
''' with the same nr. Salva updates the ponti columns, adding any missing column and retrying, and
''' then inserts four condContorno rows. The setters for Test, UrEst, Btr, UR and Temper push their
''' new value into the slots that follow it, chosen by each slot's mode code. CalcTsiMin turns one
''' slot's pressure into the two TemperSupMin values.
''' </summary>
Public Class ClsClimaPonte
    ''' <summary>
    ''' A value below 13 makes TempNrisc read its ambient values from Prog.CondInt at this index.
    ''' The default of 13 makes it use a fixed 20 degrees and 0.65 times PressSat(20) instead.
    ''' </summary>
    Public IndMese As Integer = 13
    Public Bdefault As Byte = 1
    Private mTest As Double
    Private mUrEst As Double
    Private mTemper(3) As Double
    Private mUR(3) As Double
    Private mPress(3) As Double
    ''' <summary>
    ''' Mode code for each slot. In the code shown, 0 means the slot follows both Test and UrEst, a
    ''' negative code means it follows only Test, and 1 means TempNrisc computes it. Any other code,
    ''' such as the 2 given to slot 1 by the constructor, is left alone by the setters.
    ''' </summary>
    Private mBint(3) As Integer
    Public BambNrisc(3) As Integer
    ''' <summary>
    ''' Weight used by TempNrisc: 1 gives the slot Test fully, and 0 gives it the ambient values.
    ''' </summary>
    Private mBtr(3) As Double
    Private mLambdaTerra As Double = 2.0
    Private mTemperSupMin80 As Double
    Private mTemperSupMin100 As Double
    ''' <summary>
    ''' When this is 1 or more, CalcTsiMin skips all calculation and sets the fixed results 17.0 and
    ''' 12.6.
    ''' </summary>
    Public Bcc As Byte = 0

    ''' <summary>
    ''' Copies each array element by element, so the clone does not share arrays with this instance.
    ''' Bcc and the two TemperSupMin results are not copied; the clone's Bcc comes from its own
    ''' constructor.
    ''' </summary>
    Public Function Clone() As ClsClimaPonte
        Dim Clima As New ClsClimaPonte()
        With Clima
            .IndMese = IndMese
            .Bdefault = Bdefault
            .mTest = mTest
            .mUrEst = mUrEst
            For i = 0 To 3
                .mTemper(i) = mTemper(i)
                .mUR(i) = mUR(i)
                .mBint(i) = mBint(i)
                .BambNrisc(i) = BambNrisc(i)
                .mBtr(i) = mBtr(i)
                .mPress(i) = mPress(i)
            Next
            .mLambdaTerra = mLambdaTerra
        End With
        Return Clima
    End Function

    ''' <summary>
    ''' Reads from the current row of a reader the caller has already positioned; it does not touch
    ''' condContorno. The two Try blocks are separate so that a missing column in the first group
    ''' does not stop the second group, but inside a block the first failure skips the remaining
    ''' assignments.
    ''' </summary>
    Public Sub Apri(ByVal DR As System.Data.IDataReader)
        Try
            IndMese = DR("indMese")
            mTest = DR("Test")
            mUrEst = DR("URest")
            Bdefault = DR("bCliDefault")
        Catch
        End Try
        Try
            ' These columns fill only slots 0 to 2; slot 3 keeps its current values.
            mTemper(0) = DR("Te")
            mTemper(1) = DR("Ti")
            mUR(0) = DR("URe")
            mUR(1) = DR("URi")
            mTemper(2) = DR("Ti2")
            mUR(2) = DR("URi2")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' If the ponti row does not exist, HasRows is false and the fields keep their current values.
    ''' The condContorno rows read afterwards overwrite the per-slot values taken from ponti.
    ''' </summary>
    Public Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM ponti WHERE ID=" & ID, cnn)
        Dim DR As OleDb.OleDbDataReader = cmd.ExecuteReader
        If DR.HasRows Then
            DR.Read()
            Try
                IndMese = DR("indMese")
                mTest = DR("Test")
                mUrEst = DR("URest")
                Bdefault = DR("bCliDefault")
            Catch ex As Exception

            End Try

            Try
                mTemper(0) = DR("Te")
                mTemper(1) = DR("Ti")
                mUR(0) = DR("URe")
                mUR(1) = DR("URi")
                mTemper(2) = DR("Ti2")
                mUR(2) = DR("URi2")
            Catch ex As Exception

            End Try
        End If
        DR.Close()

        ' The same command is run again, which is why the first reader is closed before this
        ' point.
        cmd.CommandText = "SELECT * FROM condContorno WHERE ID = " & ID & " ORDER BY nr"
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            ' If the query fails, for example because condContorno does not exist, the values read
            ' from ponti stand.
            Exit Sub
        End Try

        While DR.Read
            ' nr is used directly as the array index, so it must be between 0 and 3. This line is
            ' outside any Try, so an out-of-range value throws out of the method.
            Dim i As Integer = DR("nr")
            mBint(i) = DR("bInt")
            ' Codes are stored with 10 added in some rows: 11 is read as 1, so the slot is handled
            ' by TempNrisc, and 10 is read as 0.
            If mBint(i) >= 10 Then
                mBint(i) -= 10
            End If
            mTemper(i) = DR("temp")
            mUR(i) = DR("UR")
            ' These columns sit in their own Try so that a table without them still loads the
            ' other slot values.
            Try
                BambNrisc(i) = DR("bAmbNrisc")
                mBtr(i) = DR("btr")
            Catch ex As Exception

            End Try
        End While
        DR.Close()
    End Sub

    ''' <summary>
    ''' Each group of columns is updated on its own. If an update throws, the column is added with
    ''' its default, every row is set to that default, and the update for this ID is run again.
    ''' Exceptions raised on that retry path leave the method, in which case condContorno is not
    ''' written.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        Try
            cmd.CommandText = "UPDATE ponti SET indMese=" & IndMese & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE ponti ADD indMese INTEGER DEFAULT (0)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET indMese=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET indMese=" & IndMese & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = "UPDATE ponti SET bCliDefault=" & Bdefault & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE ponti ADD bCliDefault TINYINT DEFAULT (1)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET bCliDefault=1"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET bCliDefault=" & Bdefault & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = "UPDATE ponti SET Test=" & ZenvozoUtil.VirgPunto(mTest.ToString) & ", URest=" & ZenvozoUtil.VirgPunto(mUrEst.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Both columns are added one after the other; an exception from either ALTER is not
            ' caught here.
            cmd.CommandText = "ALTER TABLE ponti ADD Test DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE ponti ADD URest DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET Test=0, URest=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET Test=" & ZenvozoUtil.VirgPunto(mTest.ToString) & ", URest=" & ZenvozoUtil.VirgPunto(mUrEst.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try

        SalvaCondCont(cnn, ID)
    End Sub
    ''' <summary>
    ''' Inserts one row for every slot, whatever its mode code. No existing rows for this ID are
    ''' removed here, so each call adds four rows.
    ''' </summary>
    Private Sub SalvaCondCont(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        Dim k As Integer
        For k = 0 To 3
            cmd.CommandText = "INSERT INTO condContorno (ID, nr, bInt, temp, ur) VALUES (" & ID & ", " & k & ", " & mBint(k) & ", " & ZenvozoUtil.VirgPunto(mTemper(k).ToString) & ", " & ZenvozoUtil.VirgPunto(mUR(k).ToString) & ")"
            cmd.ExecuteNonQuery()
            ' Only slots with code 1 write bAmbNrisc and btr; the other rows keep the table
            ' defaults for those columns.
            If mBint(k) = 1 Then
                cmd.CommandText = "UPDATE condContorno SET bAmbNrisc=" & BambNrisc(k) & ", btr=" & ZenvozoUtil.VirgPunto(mBtr(k).ToString) & " WHERE ID=" & ID & " AND nr=" & k
                cmd.ExecuteNonQuery()
            End If
        Next
    End Sub
    ''' <summary>
    ''' SQLite version of the save. If the insert fails, it creates the table and retries the insert
    ''' once. Failures while adding or updating the extra columns are shown in message boxes instead
    ''' of being thrown.
    ''' </summary>
    Private Sub SalvaCondCont(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand("", cnn)
        Dim k As Integer
        For k = 0 To 3
            cmd.CommandText = "INSERT INTO condContorno (ID, nr, bInt, temp, ur) VALUES (" & ID & ", " & k & ", " & mBint(k) & ", " & ZenvozoUtil.VirgPunto(mTemper(k).ToString) & ", " & ZenvozoUtil.VirgPunto(mUR(k).ToString) & ")"
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If CreaTabella fails, it only shows a message, so the retried insert below can
                ' still throw.
                CreaTabella(cnn)
                cmd.ExecuteNonQuery()
            End Try

            If mBint(k) = 1 Then
                Try
                    cmd.CommandText = "UPDATE condContorno SET bAmbNrisc=" & BambNrisc(k) & ", btr=" & ZenvozoUtil.VirgPunto(mBtr(k).ToString) & " WHERE ID=" & ID & " AND nr=" & k
                    cmd.ExecuteNonQuery()
                Catch ex3 As Exception
                    Try
                        cmd.CommandText = "ALTER TABLE condContorno ADD bAmbNrisc INTEGER DEFAULT 0"
                        cmd.ExecuteNonQuery()
                    Catch ex4 As Exception
                        MessageBox.Show(ex4.ToString)
                    End Try
                    Try
                        cmd.CommandText = "ALTER TABLE condContorno ADD btr DOUBLE DEFAULT 0"
                        cmd.ExecuteNonQuery()
                    Catch ex5 As Exception
                        MessageBox.Show(ex5.ToString)
                    End Try
                    Try
                        ' Resets bAmbNrisc and btr on every row of the table, not just this ID,
                        ' before the row for this slot is written.
                        cmd.CommandText = "UPDATE condContorno SET bAmbNrisc=0, btr=0"
                        cmd.ExecuteNonQuery()
                    Catch ex5 As Exception
                        MessageBox.Show(ex5.ToString)
                    End Try
                    Try
                        cmd.CommandText = "UPDATE condContorno SET bAmbNrisc=" & BambNrisc(k) & ", btr=" & ZenvozoUtil.VirgPunto(mBtr(k).ToString) & " WHERE ID=" & ID & " AND nr=" & k
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString)
                    End Try
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the same column-by-column update and retry sequence as the OleDb Salva, and then
    ''' saves the slot rows.
    ''' </summary>
    Public Sub Salva(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand(cnn)
        Try
            cmd.CommandText = "UPDATE ponti SET indMese=" & IndMese & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE ponti ADD indMese INTEGER DEFAULT (0)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET indMese=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET indMese=" & IndMese & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = "UPDATE ponti SET bCliDefault=" & Bdefault & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE ponti ADD bCliDefault TINYINT DEFAULT (1)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET bCliDefault=1"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET bCliDefault=" & Bdefault & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = "UPDATE ponti SET Test=" & ZenvozoUtil.VirgPunto(mTest.ToString) & ", URest=" & ZenvozoUtil.VirgPunto(mUrEst.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE ponti ADD Test DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE ponti ADD URest DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET Test=0, URest=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponti SET Test=" & ZenvozoUtil.VirgPunto(mTest.ToString) & ", URest=" & ZenvozoUtil.VirgPunto(mUrEst.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try

        SalvaCondCont(cnn, ID)
    End Sub

    Private Sub CreaTabella(ByVal cnn As SQLite.SQLiteConnection)
        ' bInt defaults to -1, the code under which the Test setter updates only a slot's
        ' temperature.
        Dim SQL As String = "CREATE TABLE condContorno (
        ID INTEGER DEFAULT 0,
        nr TINYINT DEFAULT 0,
        bInt INTEGER DEFAULT -1,
        temp DOUBLE DEFAULT 0,
        ur DOUBLE DEFAULT 0,
        bAmbNrisc INTEGER DEFAULT 0,
        btr DOUBLE DEFAULT 0)"
        Dim cmd As New SQLite.SQLiteCommand(SQL, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the OleDb version, the result of Read is not checked. When no row exists, the column
    ''' reads fail inside the Try blocks and the current values remain.
    ''' </summary>
    Public Sub Apri(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM ponti WHERE ID=" & ID, cnn)
        Dim DR As SQLite.SQLiteDataReader = cmd.ExecuteReader
        DR.Read()
        Try
            IndMese = DR("indMese")
            mTest = DR("Test")
            mUrEst = DR("URest")
            Bdefault = DR("bCliDefault")
        Catch ex As Exception
        End Try
        Try
            mTemper(0) = DR("Te")
            mTemper(1) = DR("Ti")
            mUR(0) = DR("URe")
            mUR(1) = DR("URi")
            mTemper(2) = DR("Ti2")
            mUR(2) = DR("URi2")
        Catch ex As Exception
        End Try
        DR.Close()

        cmd.CommandText = "SELECT * FROM condContorno WHERE ID = " & ID & " ORDER BY nr"
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        While DR.Read
            Dim i As Integer = DR("nr")
            mBint(i) = DR("bInt")
            If mBint(i) >= 10 Then
                mBint(i) -= 10
            End If
            mTemper(i) = DR("temp")
            mUR(i) = DR("UR")
            Try
                BambNrisc(i) = DR("bAmbNrisc")
                mBtr(i) = DR("btr")
            Catch ex As Exception

            End Try
        End While
        DR.Close()
    End Sub


    ''' <summary>
    ''' Loads one condContorno row into the slot given by its nr; the caller advances the reader. It
    ''' decodes codes of 10 or more the same way Apri does.
    ''' </summary>
    Public Sub ApriCondCont(ByVal DR As System.Data.IDataReader)
        Dim i As Integer = DR("nr")
        mBint(i) = DR("bInt")
        If mBint(i) >= 10 Then
            mBint(i) -= 10
        End If
        mTemper(i) = DR("temp")
        mUR(i) = DR("UR")
        Try
            BambNrisc(i) = DR("bAmbNrisc")
            mBtr(i) = DR("btr")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads only the slot rows and leaves the ponti fields untouched.
    ''' </summary>
    Public Sub ApriCondCont(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand(String.Format("SELECT * FROM condContorno WHERE ID={0} ORDER BY nr", ID), cnn)
        Dim DR As OleDb.OleDbDataReader
        Try
            DR = cmd.ExecuteReader
        Catch
            Exit Sub
        End Try

        While DR.Read
            ApriCondCont(DR)
        End While

        DR.Close()
    End Sub
    Public Sub ApriCondCont(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand(String.Format("SELECT * FROM condContorno WHERE ID={0} ORDER BY nr", ID), cnn)
        Dim DR As SQLite.SQLiteDataReader
        Try
            DR = cmd.ExecuteReader
        Catch
            Exit Sub
        End Try

        While DR.Read
            ApriCondCont(DR)
        End While

        DR.Close()
    End Sub
    ''' <summary>
    ''' Slots with a code of 0 or less take Test as their temperature, but their pressure is not
    ''' recomputed here. Code-1 slots are recomputed by TempNrisc, which also reads mUrEst, so
    ''' setting UrEst after Test leaves those slots on the old value.
    ''' </summary>
    Public Property Test() As Double
        Get
            Return mTest
        End Get
        Set(ByVal Value As Double)
            mTest = Value
            For k As Integer = 0 To 3
                If mBint(k) <= 0 Then mTemper(k) = mTest
                If mBint(k) = 1 Then TempNrisc(k)
            Next
        End Set
    End Property
    ''' <summary>
    ''' Only slots with code 0 follow this value; negative codes follow the temperature alone.
    ''' </summary>
    Public Property UrEst() As Double
        Get
            Return mUrEst
        End Get
        Set(ByVal Value As Double)
            mUrEst = Value
            For k As Integer = 0 To 3
                If mBint(k) = 0 Then mUR(k) = mUrEst
            Next
        End Set
    End Property
    ''' <summary>
    ''' Computes the pressure as mUR times PressSat(T, 0). TemperSupMin100 is the inverse of that
    ''' pressure, and TemperSupMin80 is the inverse of the pressure divided by 0.8; for example,
    ''' 1000 gives 1250. A UR of 0 exits early and keeps the previous results.
    ''' </summary>
    Public Sub CalcTsiMin(ByVal Index As Integer)
        If Bcc >= 1 Then
            mTemperSupMin80 = 17.0
            mTemperSupMin100 = 12.6
            Exit Sub
        End If
        If mUR(Index) = 0 Then Exit Sub
        mPress(Index) = mUR(Index) * ZenvozoUtil.PressSat(mTemper(Index), 0)
        mTemperSupMin100 = ZenvozoUtil.InvPressSat(mPress(Index))
        Dim press80 As Double = mPress(Index) / 0.8
        mTemperSupMin80 = ZenvozoUtil.InvPressSat(press80)
    End Sub

    ''' <summary>
    ''' The getter returns the internal array itself, so changes made through it reach this
    ''' instance. The setter adopts the caller's array, which needs at least four elements because
    ''' every loop here indexes 0 to 3.
    ''' </summary>
    Public Property Bint() As Integer()
        Get
            Return mBint
        End Get
        Set(ByVal Value As Integer())
            mBint = Value
        End Set
    End Property
    ''' <summary>
    ''' A value above 1 is treated as a percentage, so 65 is stored as 0.65, while exactly 1 stays
    ''' 1. The pressure uses the slot's current temperature, so set Temper before UR to keep them
    ''' consistent.
    ''' </summary>
    Default Public Property UR(ByVal Index As Integer) As Double
        Get
            Return mUR(Index)
        End Get
        Set(ByVal Value As Double)
            mUR(Index) = Value
            If mUR(Index) > 1 Then mUR(Index) *= 0.01
            Dim press As Double = ZenvozoUtil.PressSat(mTemper(Index), 0)
            mPress(Index) = mUR(Index) * press
        End Set
    End Property
    ''' <summary>
    ''' Replaces the array and recomputes all four pressures from the current UR values.
    ''' </summary>
    Public Property Temper() As Double()
        Get
            Return mTemper
        End Get
        Set(ByVal Value As Double())
            mTemper = Value
            Dim pSat(3) As Double
            For I As Integer = 0 To 3
                pSat(I) = ZenvozoUtil.PressSat(mTemper(I), 0)
                mPress(I) = mUR(I) * pSat(I)
            Next
        End Set
    End Property
    ''' <summary>
    ''' For a code-1 slot, the new weight immediately recomputes the slot through TempNrisc.
    ''' </summary>
    Public Property Btr(ByVal Index As Integer) As Double
        Get
            Return mBtr(Index)
        End Get
        Set(ByVal Value As Double)
            mBtr(Index) = Value
            If mBint(Index) = 1 Then TempNrisc(Index)
        End Set
    End Property
    ''' <summary>
    ''' Mixes ambient and external values in a straight line by btr. For example, an ambient
    ''' temperature of 20, Test of -5 and btr of 0.5 give 7.5. The pressure is mixed the same way
    ''' between prAmb and PressSat(Test) times UrEst, and UR is then taken back from the new
    ''' temperature.
    ''' </summary>
    Public Sub TempNrisc(ByVal Index As Integer)
        Dim tAmb As Double = 20.0
        Dim prAmb As Double = ZenvozoUtil.PressSat(tAmb) * 0.65
        If IndMese < 13 Then
            tAmb = Prog.CondInt.Ti(IndMese)
            prAmb = Prog.CondInt(IndMese)
        End If
        mTemper(Index) = tAmb * (1 - mBtr(Index)) + mTest * mBtr(Index)
        mPress(Index) = prAmb * (1 - mBtr(Index)) + ZenvozoUtil.PressSat(mTest) * mUrEst * mBtr(Index)
        mUR(Index) = mPress(Index) / ZenvozoUtil.PressSat(mTemper(Index))
    End Sub
    Public Property LambdaTerra() As Double
        Get
            Return mLambdaTerra
        End Get
        Set(ByVal Value As Double)
            mLambdaTerra = Value
        End Set
    End Property
    Public ReadOnly Property TemperSupMin80() As Double
        Get
            Return mTemperSupMin80
        End Get
    End Property
    Public ReadOnly Property TemperSupMin100() As Double
        Get
            Return mTemperSupMin100
        End Get
    End Property
    Public ReadOnly Property Press() As Double()
        Get
            Return mPress
        End Get
    End Property

    ''' <summary>
    ''' Default slots: slot 0 starts at -5 and 0.9, and slots 1 to 3 start at 20 and 0.65, all with
    ''' btr 1. The codes are 0, 2, -1 and -1. Pressures are derived before Bcc is taken from
    ''' Prog.CondInt.
    ''' </summary>
    Public Sub New()
        mTemper(0) = -5
        mUR(0) = 0.9
        mBtr(0) = 1
        For i As Integer = 1 To 3
            mTemper(i) = 20
            mUR(i) = 0.65
            mBtr(i) = 1
        Next
        For i As Integer = 0 To 3
            mPress(i) = mUR(i) * ZenvozoUtil.PressSat(mTemper(i), 0)
        Next
        mBint(0) = 0
        mBint(1) = 2
        For i As Integer = 2 To 3
            mBint(i) = -1
        Next
        Bcc = Prog.CondInt.Bcc
    End Sub

End Class
