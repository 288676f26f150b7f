' Holds the settings of one shading device (calculation mode, type, transmission class, external
' flag, Fshut, tau and rho) and stores them as one row of the finScherm table through either an
' OleDb or a SQLite connection. Apri loads a row into the fields through the shared IDataReader
' overload, which accepts older column names. Salva and Elimina write or remove the row, and their
' SQLite versions create the table or rename the IDfin column when a command fails. Reading Fshut,
' Tau and Rho derives a value from the two lookup tables when no explicit value is stored.
' Changing Tipo, Btrasm, Besterna or TipoCalc resets Fshut to 1, so the derivation starts over.
Imports System.Data.OleDb
Imports System.Data.SQLite
Public Class ClsScherm
    ' Fshut = 0 vetro chiaro
    ' Fshut = 1 vetro actreel
    '   tipo    type ( 1=cristallo, interno,
    '           2=veneziana ext., 3=veneziana int.,
    '           4=tenda interna, 5=tenda esterna, 7=tenda rientrante interna
    '   bTrasm  btype ( non trasmittente, selettivi 63%, neutrali 50%, bronzati
    '           ,bassa emissione)

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Raised by the Fshut getter only when TipoCalc is neither 0 nor 1, just before mFshut is
    ''' returned, so a handler can assign Fshut and have that value returned.
    ''' </summary>
    Public Event GetFshut()
    ' conservo qui il rapporto tra (?)q5/q2 e il q3 come da manuale di riferimento EN13363-1 A.2
    ' 1a dim = tipo
    ' 2a dim = bTrasm
    ' 3a dim = esterno/interno
    Private mFshut As Double = 1
    ''' <summary>
    ''' Only stored and returned; Salva, Apri and Clone don't touch it, so a clone starts with 1.
    ''' </summary>
    Private mFshutRif As Double = 1
    ''' <summary>
    ''' Indexed as (Tipo - 1, Btrasm - 1, Besterna Mod 2) by Fshut in mode 1; for example Tipo 1 and
    ''' Btrasm 2 give 0.3 with Besterna 0 and 0.15 with Besterna 1.
    ''' </summary>
    Private ReadOnly mRid(,,) As Double = {{{0.25, 0.1}, {0.3, 0.15}, {0.45, 0.35}},
    {{0.65, 0.55}, {0.8, 0.75}, {0.95, 0.95}},
    {{0.42, 0.17}, {0.57, 0.37}, {0.77, 0.57}},
    {{0.2, 0.08}, {0.2, 0.08}, {0.2, 0.08}}}

    '1a dim = bTrasm
    '2a dim = tipo
    '3a dim 1/2 = tau/rho
    Private ReadOnly mFattori(,,) As Double = {
                                {{0, 0.7}, {0, 0.5}, {0, 0.3}, {0, 0.1}},
                                {{0.2, 0.6}, {0.2, 0.4}, {0.2, 0.2}, {0.2, 0.1}},
                                {{0.4, 0.4}, {0.4, 0.3}, {0.4, 0.2}, {0.45, 0.1}}
                                }

    ''' <summary>
    ''' A value of zero or below means not set, and the Tau and Rho getters then fall back to
    ''' mFattori.
    ''' </summary>
    Dim mTau, mRho As Double
    Dim mTipoCalc, mTipo, mBtrasm, mBesterna As Byte

    ''' <summary>
    ''' The insert and its commit share one transaction, which is rolled back on any failure before
    ''' the exception is rethrown. Values come from the public properties, so Fshut, Tau and Rho are
    ''' saved as derived values, not as the raw fields.
    ''' </summary>
    Public Sub Salva(cnn As OleDbConnection, ID As Integer)
        Dim CommModificaFin As OleDbCommand
        Dim trans As OleDbTransaction

        trans = cnn.BeginTransaction()
        CommModificaFin = New OleDbCommand("", cnn, trans)
        CommModificaFin.CommandText = "INSERT INTO finScherm (ID, tipoCalc, tipo, bTrasm, bEsterna, Fshut, tau, rho) " &
            "VALUES (@ID, @tipoCalc, @tipo, @bTrasm, @bEsterna, @Fshut, @tau, @rho)"

        With CommModificaFin.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@tipoCalc", TipoCalc)
            .AddWithValue("@tipo", Tipo)
            .AddWithValue("@bTrasm", Btrasm)
            .AddWithValue("@bEsterna", Besterna)
            .AddWithValue("@Fshut", Fshut)
            .AddWithValue("@tau", Tau)
            .AddWithValue("@rho", Rho)
        End With

        Try
            CommModificaFin.ExecuteNonQuery()
            trans.Commit()
        Catch
            trans.Rollback()
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Like the OleDb overload, it saves the property values, but it runs without a transaction.
    ''' </summary>
    Public Sub Salva(cnn As SQLite.SQLiteConnection, ID As Integer)


        Dim CommModificaFin As New SQLite.SQLiteCommand("", cnn)


        CommModificaFin.CommandText = "INSERT INTO finScherm (ID, tipoCalc, tipo, bTrasm, bEsterna, Fshut, tau, rho) " &
            "VALUES (@ID, @tipoCalc, @tipo, @bTrasm, @bEsterna, @Fshut, @tau, @rho)"


        With CommModificaFin.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@tipoCalc", TipoCalc)
            .AddWithValue("@tipo", Tipo)
            .AddWithValue("@bTrasm", Btrasm)
            .AddWithValue("@bEsterna", Besterna)
            .AddWithValue("@Fshut", Fshut)
            .AddWithValue("@tau", Tau)
            .AddWithValue("@rho", Rho)
        End With

        Try
            CommModificaFin.ExecuteNonQuery()
        Catch ex As Exception
            ' The table is created here, and this insert is run again.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
                CommModificaFin.ExecuteNonQuery()
            Else
                ' The rename handles the old IDfin key. Any failure of the rename or of the retry
                ' is passed on to the caller.
                Try
                    Dim cmd As New SQLite.SQLiteCommand("ALTER TABLE finScherm RENAME COLUMN IDfin TO ID", cnn)
                    cmd.ExecuteNonQuery()
                    CommModificaFin.ExecuteNonQuery()
                Catch
                    Throw
                End Try
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Only the first matching row is read, and with no row the fields keep their current values.
    ''' Any error on the ID query, not only a wrong column name, leads to a retry on the IDfin
    ''' column, and a failure there propagates.
    ''' </summary>
    Public Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim recs As OleDbDataReader
        Dim CommCerca As New OleDbCommand("SELECT * FROM finScherm WHERE ID=@ID", cnn)
        CommCerca.Parameters.AddWithValue("@ID", ID)
        Try
            recs = CommCerca.ExecuteReader()
        Catch ex As Exception
            ' modificazione per analogia con SQLite dopo la 2.0.6.6
            CommCerca.CommandText = "SELECT * FROM finScherm WHERE IDfin=@ID"
            recs = CommCerca.ExecuteReader()
        End Try

        If recs.HasRows Then
            recs.Read()
            Apri(recs)
        End If
        recs.Close()
    End Sub
    ''' <summary>
    ''' Unlike the OleDb overload, a missing table leaves the object unchanged instead of raising an
    ''' error.
    ''' </summary>
    Public Sub Apri(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim recs As SQLite.SQLiteDataReader
        Dim CommCerca As New SQLite.SQLiteCommand
        Dim CommText As String = "SELECT * FROM finScherm WHERE ID=@ID"
        CommCerca.Connection = cnn
        CommCerca.CommandText = CommText
        CommCerca.Parameters.AddWithValue("@ID", ID)
        Try
            recs = CommCerca.ExecuteReader()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then Exit Sub

            ' modificazione per analogia con SQLite dopo la 2.0.6.6
            CommCerca.CommandText = CommText.Replace("ID=", "IDfin=")
            recs = CommCerca.ExecuteReader()
        End Try

        If recs.HasRows Then
            recs.Read()
            Apri(recs)
        End If
        recs.Close()
    End Sub
    ''' <summary>
    ''' Each field is read under its current column name and, if that column can't be read, under an
    ''' older name; bEsterna, tau and rho have no fallback. Values go straight into the fields,
    ''' bypassing the property setters and their resets, with implicit conversion to Byte or Double.
    ''' </summary>
    Public Sub Apri(DR As IDataReader)
        Try
            mTipoCalc = DR("tipoCalc")
        Catch ex As Exception
            mTipoCalc = DR("tipoCalcScherm")
        End Try
        Try
            mTipo = DR("tipo")
        Catch ex As Exception
            mTipo = DR("tipoTapp")
        End Try
        Try
            mBtrasm = DR("bTrasm")
        Catch ex As Exception
            mBtrasm = DR("trasm")
        End Try

        mBesterna = DR("bEsterna")
        Try
            mFshut = DR("Fshut")
        Catch ex As Exception
            mFshut = DR("rid")
        End Try
        mTau = DR("tau")
        mRho = DR("rho")
        ' A stored Fshut of 0 with Tipo 0 is turned into 1.
        If mTipo = 0 And mFshut = 0 Then mFshut = 1
    End Sub
    ''' <summary>
    ''' When the table is missing, it is created and nothing is deleted; any other error leads to
    ''' the IDfin rename and one more delete.
    ''' </summary>
    Public Sub Elimina(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim CommCerca As New SQLiteCommand("DELETE FROM finScherm WHERE ID=@ID", cnn)
        CommCerca.Parameters.AddWithValue("@ID", ID)
        Try
            CommCerca.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Try
                    Dim cmd As New SQLite.SQLiteCommand("ALTER TABLE finScherm RENAME COLUMN IDfin TO ID", cnn)
                    cmd.ExecuteNonQuery()
                    CommCerca.ExecuteNonQuery()
                Catch
                    Throw
                End Try
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Column defaults match the field initial values: Fshut is 1 and the rest are 0.
    ''' </summary>
    Public Sub CreaTabella(cnn As SQLite.SQLiteConnection)
        Dim cTable As String = "CREATE TABLE finScherm (
        ID INT DEFAULT 0,
        tipoCalc TINYINT DEFAULT 0,
        tipo TINYINT DEFAULT 0,
        bTrasm TINYINT DEFAULT 0,
        bEsterna TINYINT DEFAULT 0,
        Fshut DOUBLE DEFAULT 1,
        tau DOUBLE DEFAULT 0,
        rho DOUBLE DEFAULT 0)"

        Dim cmd As New SQLiteCommand(cTable, cnn)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Copies the seven persisted fields; mFshutRif and any GetFshut handlers aren't carried over.
    ''' </summary>
    Public Function Clone() As ClsScherm
        Return New ClsScherm With {.mTipoCalc = Me.mTipoCalc,
            .mTipo = Me.mTipo, .mBtrasm = Me.mBtrasm, .mBesterna = Me.mBesterna,
            .mFshut = Me.mFshut, .mTau = Me.mTau, .mRho = Me.mRho}
    End Function

    Property Tau As Double
        Get
            If mTau > 0 Then
                Return mTau
            Else
                ' The table is used only with Btrasm above 0 and Tipo from 0 to 3; for example,
                ' Btrasm 2 and Tipo 1 give mFattori(1, 1, 0) = 0.2, and Rho reads 0.4 from the
                ' same cell.
                Return If(Btrasm > 0 AndAlso Tipo < 4, mFattori(Btrasm - 1, Tipo, 0), 0)
            End If
        End Get

        Set(value As Double)
            mTau = value
        End Set
    End Property
    Property Rho As Double
        Get
            If mRho > 0 Then
                Return mRho
            Else
                Return If(Btrasm > 0 AndAlso Tipo < 4, mFattori(Btrasm - 1, Tipo, 1), 0)
            End If
        End Get

        Set(value As Double)
            mRho = value
        End Set
    End Property

    ''' <summary>
    ''' Derived on every read and never stored; with the example above, Alpha = 1 - 0.2 - 0.4 = 0.4.
    ''' </summary>
    Public ReadOnly Property Alpha As Double
        Get
            Return 1 - Tau - Rho
        End Get
    End Property
    Public Property Tipo As Byte
        Get
            Return mTipo
        End Get
        Set(value As Byte)
            ' Only a real change resets anything. In mode 2 the explicit tau and rho are cleared
            ' so the getters fall back to mFattori for the new type, and Fshut goes back to 1 in
            ' every mode.
            If mTipo <> value Then
                mTipo = value
                If TipoCalc = 2 Then
                    Tau = 0
                    Rho = 0
                End If

                Fshut = 1
            End If
        End Set
    End Property
    Public Property Btrasm As Byte
        Get
            Return mBtrasm
        End Get
        Set(value As Byte)
            ' A new transmission class gets the same reset as a new type.
            If mBtrasm <> value Then
                mBtrasm = value
                If TipoCalc = 2 Then
                    Tau = 0
                    Rho = 0
                End If
                Fshut = 1

            End If
        End Set
    End Property
    Public Property TipoCalc As Byte

        Get
            Return mTipoCalc
        End Get
        Set(value As Byte)
            ' A change of mode keeps tau and rho but resets Fshut to 1.
            If mTipoCalc <> value Then
                mTipoCalc = value
                Fshut = 1
            End If
        End Set
    End Property
    Public Property Besterna As Byte
        Get
            Return mBesterna
        End Get
        Set(value As Byte)
            If mBesterna <> value Then
                mBesterna = value
                ' A change of side gets the same reset as Tipo and Btrasm.
                If TipoCalc = 2 Then
                    Tau = 0
                    Rho = 0
                End If
                Fshut = 1
            End If

        End Set
    End Property

    Property Fshut As Double
        Get
            ' Mode 0 always yields 1, mode 1 uses mRid while mFshut is still 1, and any other mode
            ' lets GetFshut handlers supply the value.
            Select Case TipoCalc
                Case 0 ' normativo
                    Return 1
                Case 1 ' tabella
                    ' Any mFshut other than 1 is returned as is, and so is every case with Tipo
                    ' outside 1 to 4 or Btrasm 0.
                    If mFshut = 1 AndAlso Tipo > 0 And Tipo < 5 And Btrasm > 0 Then
                        Return mRid(Tipo - 1, Btrasm - 1, Besterna Mod 2)
                    Else
                        Return mFshut
                    End If

                Case Else
                    RaiseEvent GetFshut()
                    Return mFshut
            End Select

        End Get
        Set(value As Double)
            ' Sets only the raw field; in mode 1, assigning 1 brings back the table lookup.
            mFshut = value
        End Set
    End Property
    Property FshutRif As Double
        Get
            Return mFshutRif
        End Get
        Set(value As Double)
            mFshutRif = value
        End Set
    End Property


End Class
