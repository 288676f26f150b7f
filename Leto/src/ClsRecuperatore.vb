' Holds seven rated efficiencies, a nominal flow Qn, two working flows Qimm and Qext and a
' data-level flag, and derives an effective efficiency mEta from them. Setting Qn, Qimm, Qext or
' any EtaN entry reruns CalcEta, so the derived value follows the last such change, while Bdati
' and Eta are stored without recalculation. Rows live in a recup table keyed by ID. The OleDb
' Salva/Apri pair writes and reads eta directly. The SQLite pair leaves eta out and lets the
' property setters rebuild it. Both Salva overloads create the table when their first statement
' fails.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports torvemex.base.ZenvozoUtil

Public Class ClsRecuperatore
    ''' <summary>
    ''' Eight slots, indices 0 to 7; Salva, Apri and CalcEta use indices 0 to 6, mapped one to one
    ''' onto columns etaN0 to etaN6.
    ''' </summary>
    Private mEtaN(7) As Double
    Private mQn As Double
    ''' <summary>
    ''' The default of 1 sends CalcEta down its simple branch; any other value selects the
    ''' interpolated branches over EtaN(1) to EtaN(6).
    ''' </summary>
    Private mBdati As Byte = 1
    Private mQimm As Double
    Private mQext As Double
    ''' <summary>
    ''' Stays 0 until EtaN(0) becomes non-zero, because CalcEta returns without touching it before
    ''' then.
    ''' </summary>
    Private mEta As Double = 0

    ''' <summary>
    ''' Writes in three stages: an INSERT of ID, Qn and bDati, then an UPDATE for Qext and Qimm,
    ''' then one UPDATE per etaN column. eta is never written, so that column keeps its default. No
    ''' DELETE runs first, so a second save with the same ID adds another row, and each later UPDATE
    ''' matches every row with that ID.
    ''' </summary>
    Public Sub Salva(ByRef cnn As SQLiteConnection, ByVal ID As Integer)
        Dim oleCommand As SQLiteCommand
        Dim i As Integer
        oleCommand = New SQLiteCommand(cnn)
        Try
            oleCommand.CommandText = "INSERT INTO recup (ID,Qn,bDati) VALUES (" & ID & "," & VirgPunto(mQn.ToString) & "," & mBdati & ")"
            oleCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed INSERT is taken to mean the table is missing, so CreaTabella creates it and
            ' the INSERT text still held by the command is run again. If either step fails, the
            ' save is abandoned with nothing written.
            Try
                CreaTabella(cnn)
                oleCommand.ExecuteNonQuery()
            Catch
                Exit Sub
            End Try
        End Try

        Try
            oleCommand.CommandText = "UPDATE recup SET Qext =" & VirgPunto(mQext.ToString) & ", Qimm =" & VirgPunto(mQimm.ToString) & " WHERE ID=" & ID
            oleCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed UPDATE is taken to mean an older table without Qext and Qimm. Both columns
            ' are added, every existing row is zeroed, and the UPDATE for this ID is repeated;
            ' errors in this recovery reach the caller.
            oleCommand.CommandText = "ALTER TABLE recup ADD Qext DOUBLE DEFAULT 0"
            oleCommand.ExecuteNonQuery()
            oleCommand.CommandText = "ALTER TABLE recup ADD Qimm DOUBLE DEFAULT 0"
            oleCommand.ExecuteNonQuery()
            oleCommand.CommandText = "UPDATE recup SET Qext =0, Qimm =0"
            oleCommand.ExecuteNonQuery()
            oleCommand.CommandText = "UPDATE recup SET Qext =" & VirgPunto(mQext.ToString) & ", Qimm =" & VirgPunto(mQimm.ToString) & " WHERE ID=" & ID
            oleCommand.ExecuteNonQuery()
        End Try

        For i = 0 To 6
            oleCommand.CommandText = "UPDATE recup SET etaN" & i & "=" & VirgPunto(mEtaN(i).ToString) & " WHERE ID=" & ID
            oleCommand.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Replaces the row for ID. The DELETE keeps one row per ID, and a failing DELETE is taken to
    ''' mean the table is missing. Unlike the SQLite overload this one also writes eta, so the OleDb
    ''' Apri can restore it without recalculating. Failures after the DELETE propagate.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDbConnection, ByVal ID As Integer)
        Dim oleCommand As OleDbCommand
        Dim i As Integer
        oleCommand = New OleDbCommand("DELETE FROM recup WHERE ID=" & ID, cnn)
        Try
            oleCommand.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)

        End Try

        oleCommand.CommandText = "INSERT INTO recup (ID,Qn,bDati) VALUES (" & ID & "," & VirgPunto(mQn.ToString) & "," & mBdati & ")"
        oleCommand.ExecuteNonQuery()
        oleCommand.CommandText = "UPDATE recup SET Qext =" & VirgPunto(mQext.ToString) & ", Qimm =" & VirgPunto(mQimm.ToString) & " WHERE ID=" & ID
        oleCommand.ExecuteNonQuery()
        oleCommand.CommandText = "UPDATE recup SET eta =" & VirgPunto(mEta.ToString) & " WHERE ID=" & ID
        oleCommand.ExecuteNonQuery()
        For i = 0 To 6
            oleCommand.CommandText = "UPDATE recup SET etaN" & i & "=" & VirgPunto(mEtaN(i).ToString) & " WHERE ID=" & ID
            oleCommand.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Only an error whose message matches the already-exists pattern is rethrown, and any other
    ''' error is swallowed. In Salva that rethrow lands in the inner Catch, which abandons the save.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLiteConnection)
        Dim strSql As String
        Dim oleCommand As SQLiteCommand

        strSql = "CREATE TABLE recup (
        ID INTEGER DEFAULT 0,
        Qn DOUBLE DEFAULT 0,
        Qext DOUBLE DEFAULT 0,
        Qimm DOUBLE DEFAULT 0,
        bDati TINYINT DEFAULT 0,
        eta DOUBLE DEFAULT 0,
        etaN0 DOUBLE DEFAULT 0,
        etaN1 DOUBLE DEFAULT 0,
        etaN2 DOUBLE DEFAULT 0,
        etaN3 DOUBLE DEFAULT 0,
        etaN4 DOUBLE DEFAULT 0,
        etaN5 DOUBLE DEFAULT 0,
        etaN6 DOUBLE DEFAULT 0)"

        oleCommand = New SQLiteCommand(strSql, cnn)
        Try
            oleCommand.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*already exists*" Then
                Throw
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Every error is swallowed, including one for an existing table. A table that still does not
    ''' exist then surfaces as an exception from the INSERT in Salva.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim strSql As String
        Dim oleCommand As OleDbCommand

        strSql = "CREATE TABLE recup (
        ID INTEGER DEFAULT 0,
        Qn DOUBLE DEFAULT 0,
        Qext DOUBLE DEFAULT 0,
        Qimm DOUBLE DEFAULT 0,
        bDati TINYINT DEFAULT 0,
        eta DOUBLE DEFAULT 0,        
        etaN0 DOUBLE DEFAULT 0,
        etaN1 DOUBLE DEFAULT 0,
        etaN2 DOUBLE DEFAULT 0,
        etaN3 DOUBLE DEFAULT 0,
        etaN4 DOUBLE DEFAULT 0,
        etaN5 DOUBLE DEFAULT 0,
        etaN6 DOUBLE DEFAULT 0)"

        oleCommand = New OleDbCommand(strSql, cnn)
        Try
            oleCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Fills the object at Prog.edif.impRisc(ID - 1).uta.rec rather than this instance, so ID is
    ''' treated as one-based and needs a matching entry. Values go through the setters, so CalcEta
    ''' reruns after each one, and after EtaN(6) mEta reflects the whole row. Any error, including a
    ''' missing row, is swallowed after closing the reader.
    ''' </summary>
    Public Sub Apri(ByRef cnn As SQLiteConnection, ByVal ID As Integer)
        Dim OleCommand As SQLiteCommand
        Dim DR As SQLiteDataReader
        Dim cREcu As ClsRecuperatore
        Dim i As Integer
        OleCommand = New SQLiteCommand("Select * FROM recup WHERE ID=" & ID, cnn)
        Try
            DR = OleCommand.ExecuteReader
            DR.Read()
            cREcu = Prog.edif.impRisc(ID - 1).uta.rec
            cREcu.Qn = DR!Qn
            cREcu.Bdati = DR!bDati
            ' Qimm and Qext share one Try, so in a table without these columns both keep their
            ' earlier values.
            Try
                cREcu.Qimm = DR!Qimm
                cREcu.Qext = DR!Qext
            Catch ex As Exception

            End Try
            For i = 0 To 6
                cREcu.EtaN(i) = DR("etaN" & i)
            Next
            DR.Close()
        Catch ex As Exception
            If DR IsNot Nothing Then DR.Close()
        End Try

    End Sub
    ''' <summary>
    ''' The caller must already have positioned the reader with Read. Fields are set directly, so
    ''' CalcEta does not run and the stored eta is kept as saved. Qn, bDati and every etaN column
    ''' must exist or the exception propagates.
    ''' </summary>
    Public Sub Apri(ByRef dr As OleDbDataReader)
        Dim i As Integer
        mQn = dr("Qn")
        mBdati = dr("bDati")
        Try
            mQimm = dr("Qimm")
            mQext = dr("Qext")
        Catch ex As Exception

        End Try
        Try
            mEta = dr("eta")
        Catch ex As Exception

        End Try
        For i = 0 To 6
            mEtaN(i) = dr("etaN" & i)
        Next
    End Sub
    ''' <summary>
    ''' Loads the row for ID into this instance, and with no row every field keeps its current
    ''' value. The reader is closed on both paths, but not when a required column read throws.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDbConnection, ByVal ID As Integer)
        Dim i As Integer
        Dim OleCommand As OleDbCommand
        Dim DR As OleDbDataReader

        OleCommand = New OleDbCommand("Select * FROM recup WHERE ID=" & ID, cnn)
        DR = OleCommand.ExecuteReader

        If DR.HasRows Then
            DR.Read()

            mQn = DR("Qn")
            mBdati = DR("bDati")
            Try
                mQimm = DR!Qimm
                mQext = DR!Qext
            Catch ex As Exception

            End Try
            Try
                mEta = DR!eta
            Catch ex As Exception

            End Try
            For i = 0 To 6
                mEtaN(i) = DR("etaN" & i)
            Next
        End If

        DR.Close()

    End Sub
    Private Sub CalcEta()
        Dim eta1 As Double
        Dim eta2 As Double
        If mEtaN(0) = 0 Then Exit Sub
        ' Simple case: the result is EtaN(0) when both flows equal Qn exactly, and 0.1 less
        ' otherwise. E.g. EtaN(0) = 0.8, Qn = 100, Qimm = 100 and Qext = 90 give 0.7.
        If mBdati = 1 Then
            If mQimm = mQn And mQext = mQn Then
                mEta = mEtaN(0)
            Else
                mEta = mEtaN(0) - 0.1
            End If
            Exit Sub
        End If
        'dati + precisi
        If Math.Abs(mQimm - mQext) < 1 Then
            If mQimm < mQn Then
                mEta = Interp(mQimm / mQn, 0.67, 1, mEtaN(1), mEtaN(0))
            Else
                mEta = Interp(mQimm / mQn, 1, 1.5, mEtaN(0), mEtaN(2))
            End If
            Exit Sub
        End If

        ' Unbalanced case: eta1 comes from Qimm/Qn and eta2 from Qext/Qn, and mEta is their mean.
        ' Each picks its EtaN pair by whether its flow is below Qn and which flow is larger. E.g.
        ' Qn = 100, Qimm = 80, Qext = 60: eta1 uses 0.8 with EtaN(3) and EtaN(4), and eta2 uses
        ' 0.6 with EtaN(4) and EtaN(6).
        If mQimm < mQn Then
            If mQext < mQimm Then
                eta1 = Interp(mQimm / mQn, 0.67, 1, mEtaN(3), mEtaN(4))
            Else
                eta1 = Interp(mQimm / mQn, 0.67, 1, mEtaN(3), mEtaN(5))
            End If
        Else
            'Qimm>qn
            If mQext < mQimm Then
                eta1 = Interp(mQimm / mQn, 1, 1.5, mEtaN(4), mEtaN(6))
            Else
                eta1 = Interp(mQimm / mQn, 1, 1.5, mEtaN(5), mEtaN(6))
            End If
        End If

        If mQext < mQn Then
            If mQimm < mQext Then
                eta2 = Interp(mQext / mQn, 0.67, 1, mEtaN(4), mEtaN(3))
            Else
                eta2 = Interp(mQext / mQn, 0.67, 1, mEtaN(4), mEtaN(6))
            End If
        Else
            'qext>qn
            If mQimm < mQext Then
                eta2 = Interp(mQext / mQn, 1, 1.5, mEtaN(3), mEtaN(5))
            Else
                eta2 = Interp(mQext / mQn, 1, 1.5, mEtaN(6), mEtaN(5))
            End If

        End If
        mEta = (eta1 + eta2) / 2

    End Sub
    ''' <summary>
    ''' A value set here is replaced by the next set of Qn, Qimm, Qext or EtaN whenever EtaN(0) is
    ''' non-zero.
    ''' </summary>
    Public Property Eta As Double
        Get
            Return mEta
        End Get
        Set(ByVal Value As Double)
            mEta = Value

        End Set
    End Property
    ''' <summary>
    ''' Default property, so an instance can be indexed directly as rec(i). Index must be 0 to 7 or
    ''' the array access throws.
    ''' </summary>
    Default Public Overloads Property EtaN(ByVal Index As Integer) As Double
        Get
            EtaN = mEtaN(Index)
        End Get
        Set(ByVal Value As Double)
            mEtaN(Index) = Value
            CalcEta()

        End Set
    End Property
    ''' <summary>
    ''' Changing the flag does not rerun CalcEta, so mEta reflects it only after the next set of Qn,
    ''' Qimm, Qext or EtaN.
    ''' </summary>
    Public Property Bdati As Byte
        Get
            Bdati = mBdati
        End Get
        Set(ByVal Value As Byte)
            mBdati = Value
        End Set
    End Property
    Public Property Qn As Double
        Get
            Qn = mQn
        End Get
        Set(ByVal Value As Double)
            mQn = Value
            CalcEta()
        End Set
    End Property

    Public Property Qimm As Double
        Get
            Qimm = mQimm
        End Get
        Set(ByVal Value As Double)
            mQimm = Value
            CalcEta()
        End Set
    End Property

    Public Property Qext As Double
        Get
            Qext = mQext
        End Get
        Set(ByVal Value As Double)
            mQext = Value
            CalcEta()
        End Set
    End Property
End Class
