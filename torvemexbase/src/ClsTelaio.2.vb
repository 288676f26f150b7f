''' <summary>
''' Holds the data of one window frame (material index, material type, data type, thickness, four
''' area values and a U value), stores it in and loads it from a finTelai table over OleDb or
''' SQLite, and works out U from the other fields when asked. The SQLite methods adjust the table as
''' they go: they create it, rename IDfin to ID, or add descr, tipoMat and tipoDato when a statement
''' fails. U is computed lazily: setting BcalcU marks it stale, and the next read of U runs CalcU.
''' The constructor fits the quadratic coefficients in be that CalcUmet and CalcUleg use.
''' </summary>
Public Class ClsTelaio
    Public Property Descr As String = ""
    Public Sub Salva(cnn As OleDb.OleDbConnection, ID As Integer)
        ' Only the INSERT runs inside this transaction. It is rolled back and the error is
        ' rethrown if the INSERT fails, and committed otherwise.
        Dim OleDbTrans As OleDb.OleDbTransaction = cnn.BeginTransaction()
        Dim OleDbCmd As New OleDb.OleDbCommand("", cnn, OleDbTrans)
        With OleDbCmd
            .CommandText = "INSERT INTO finTelai (ID, descr, mat, spess, AprE, AprI, AsvE, AsvI, Af, Uf, tipoMat, tipoDato)" +
                "VALUES (@ID, @descr, @mat, @spess, @AprE, @AprI, @AsvE, @AsvI, @Af, @Uf, @tipoMat, @tipoDato)"
            With .Parameters
                ' OleDb binds parameters by position, not by name, so these calls must stay in the
                ' same order as the VALUES list.
                .AddWithValue("@ID", ID)
                .AddWithValue("@descr", If(Descr, ""))
                .AddWithValue("@mat", IndMat)
                .AddWithValue("@spess", Spess)
                .AddWithValue("@AprE", Afe)
                .AddWithValue("@AprI", Afi)
                .AddWithValue("@AsvE", Afde)
                .AddWithValue("@AsvI", Afdi)
                .AddWithValue("@Af", Area)
                .AddWithValue("@Uf", U)
                .AddWithValue("@tipoMat", TipoMat)
                .AddWithValue("@tipoDato", TipoDato)
            End With
            Try
                .ExecuteNonQuery()
            Catch
                OleDbTrans.Rollback()
                Throw
            End Try
        End With
        OleDbTrans.Commit()
    End Sub
    Public Sub Salva(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand($"INSERT INTO finTelai (ID) VALUES ({ID})", cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A missing table is created and the INSERT runs again. Any other error is treated as
            ' an old table whose key column is still IDfin: the column is renamed and the INSERT
            ' is retried.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
                cmd.ExecuteNonQuery()
            Else
                'prima di aggiungere descr dovevo prima rinominare
                Dim cmdR As New SQLite.SQLiteCommand("ALTER TABLE finTelai RENAME COLUMN IDfin TO ID", cnn)
                cmdR.ExecuteNonQuery()
                cmd.ExecuteNonQuery()
            End If
        End Try
        ' This UPDATE fails on a table that has no descr column. In that case the column is added
        ' and the UPDATE runs again, with the @descr parameter already attached to cmd.
        Try
            cmd.CommandText = $"UPDATE finTelai SET descr=@descr WHERE ID={ID}"
            cmd.Parameters.AddWithValue("@descr", If(Descr, ""))
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = "ALTER TABLE finTelai ADD descr TEXT"
            cmd.ExecuteNonQuery()
            cmd.CommandText = $"UPDATE finTelai SET descr=@descr WHERE ID={ID}"
            cmd.ExecuteNonQuery()
        End Try
        ' Cleared so the parameter left over from the descr step does not ride along with the
        ' literal-only statements below.
        cmd.Parameters.Clear()
        With cmd
            ' Each Double is passed through VirgPunto before it is written into the SQL text.
            ' These columns must already exist, because no recovery path follows this statement.
            .CommandText = $"UPDATE finTelai SET mat={IndMat}, spess={VirgPunto(Spess.ToString)}, AprE={VirgPunto(Afe.ToString)}, " &
                $"AprI={VirgPunto(Afi.ToString)}, AsvE={VirgPunto(Afde.ToString)}, " &
                $"AsvI={VirgPunto(Afdi.ToString)}, Af={VirgPunto(Area.ToString)}, Uf={VirgPunto(U.ToString)} WHERE ID={ID}"
            .ExecuteNonQuery()
        End With
        Try
            cmd.CommandText = $"UPDATE finTelai SET tipoMat={TipoMat} WHERE ID={ID}"
            cmd.ExecuteNonQuery()
        Catch
            ' When the column has to be added, every existing row is set to 0 first, and then this
            ' row gets its own value. The tipoDato block below follows the same pattern.
            cmd.CommandText = "ALTER TABLE finTelai ADD tipoMat TINYINT DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finTelai SET tipoMat=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = $"UPDATE finTelai SET tipoMat={TipoMat} WHERE ID={ID}"
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = $"UPDATE finTelai SET tipoDato={TipoDato} WHERE ID={ID}"
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = "ALTER TABLE finTelai ADD tipoDato TINYINT DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finTelai SET tipoDato=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = $"UPDATE finTelai SET tipoDato={TipoDato} WHERE ID={ID}"
            cmd.ExecuteNonQuery()
        End Try
    End Sub
    ''' <summary>
    ''' Only descr, tipoMat and tipoDato are optional. If one of those columns is missing, its
    ''' current value is kept. Any other missing or null column throws. Values go straight into the
    ''' fields, so the Area setter does not fill in empty areas and the U setter raises no SetUcalc
    ''' event.
    ''' </summary>
    Public Sub Apri(DR As IDataReader)
        Try
            Descr = DR.Item("descr").ToString
        Catch
        End Try
        mIndMat = CByte(DR.Item("mat"))
        Try
            mTipoMat = CByte(DR.Item("tipoMat"))
        Catch
        End Try
        Try
            mTipoDato = CByte(DR.Item("tipoDato"))
        Catch
        End Try
        mSpess = CDbl(DR.Item("spess"))
        mArea = CDbl(DR.Item("Af"))
        mAfe = CDbl(DR.Item("AprE"))
        mAfi = CDbl(DR.Item("AprI"))
        mAfde = CDbl(DR.Item("AsvE"))
        mAfdi = CDbl(DR.Item("AsvI"))
        mU = CDbl(DR.Item("Uf"))
        ' Clearing the flag makes U return the stored Uf, not a recomputed value.
        _bCalcU = False
    End Sub
    Public Sub Apri(cnn As OleDb.OleDbConnection, ID As Integer)
        ' If the query fails, it is retried with the key column named IDfin. Replace is
        ' case-sensitive, so "finTelai" is left untouched, for example "WHERE ID=5" becomes "WHERE
        ' IDfin=5". When no row matches, every field keeps its value.
        Dim cmd As New OleDb.OleDbCommand($"SELECT * FROM finTelai WHERE ID={ID}", cnn)
        Dim DR As OleDb.OleDbDataReader
        Try
            DR = cmd.ExecuteReader()
        Catch
            cmd.CommandText = cmd.CommandText.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader()
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub
    ''' <summary>
    ''' Works the same way as the OleDb overload: it falls back to IDfin, and reads only the first
    ''' matching row.
    ''' </summary>
    Public Sub Apri(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand()
        Dim DR As SQLite.SQLiteDataReader
        Dim s = $"SELECT * FROM finTelai WHERE ID={ID}"
        cmd.Connection = cnn
        cmd.CommandText = s
        Try
            DR = cmd.ExecuteReader()
        Catch
            cmd.CommandText = s.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader()
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub
    Public Sub Elimina(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand($"DELETE FROM finTelai WHERE ID={ID}", cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' If the table is missing, it is created and nothing is deleted. Any other error
            ' triggers the IDfin-to-ID rename and one retry. If that also fails, the original
            ' exception is thrown, not the rename error.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Try
                    'prima di aggiungere descr dovevo prima rinominare
                    Dim cmdR As New SQLite.SQLiteCommand("ALTER TABLE finTelai RENAME COLUMN IDfin TO ID", cnn)
                    cmdR.ExecuteNonQuery()
                    cmd.ExecuteNonQuery()
                Catch
                    Throw ex
                End Try
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The table has every column that Salva and Apri use. This call throws if finTelai already
    ''' exists, so callers reach it only after a "no such table" error.
    ''' </summary>
    Public Sub CreaTabella(cnn As SQLite.SQLiteConnection)
        Dim s As String = "CREATE TABLE finTelai (
        ID INT DEFAULT 0,
        mat INT DEFAULT 0,
        spess DOUBLE DEFAULT 0,
        AprE DOUBLE DEFAULT 0,
        AprI DOUBLE DEFAULT 0,
        AsvE DOUBLE DEFAULT 0,
        AsvI DOUBLE DEFAULT 0,
        Af DOUBLE DEFAULT 0,
        Uf DOUBLE DEFAULT 0,
        descr VARCHAR(255),
        tipoMat TINYINT DEFAULT 0,
        tipoDato TINYINT DEFAULT 0)"
        Dim Cmd As New SQLite.SQLiteCommand(s, cnn)
        Cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' The copy gets its own mRsi, mRse and be from its constructor. Its U flag starts False, and
    ''' no event handlers are carried over.
    ''' </summary>
    Public Function Clone() As ClsTelaio
        Dim t As New ClsTelaio
        t.Descr = Descr
        t.mIndMat = mIndMat
        t.mTipoMat = mTipoMat
        t.mTipoDato = mTipoDato
        t.mSpess = mSpess
        t.mArea = mArea
        t.mAfe = mAfe
        t.mAfi = mAfi
        t.mAfde = mAfde
        t.mAfdi = mAfdi
        t.mU = mU
        Return t
    End Function
    Public Property TipoMat As Byte
        Get
            Return mTipoMat
        End Get
        Set(value As Byte)
            mTipoMat = value
        End Set
    End Property
    ''' <summary>
    ''' Reading U recomputes it once when BcalcU has been set. Writing U only has an effect when the
    ''' value changes: it then clears the pending recompute and raises SetUcalc.
    ''' </summary>
    Public Property U As Double
        Get
            If _bCalcU Then
                CalcU()
                _bCalcU = False
            End If
            Return mU
        End Get
        Set(value As Double)
            If mU <> value Then
                mU = value
                _bCalcU = False
                RaiseEvent SetUcalc()
            End If
        End Set
    End Property
    Dim _bCalcU As Boolean = False
    ''' <summary>
    ''' Unlike the U setter, this setter always raises SetUcalc, even if the flag does not change.
    ''' </summary>
    Public Property BcalcU As Boolean
        Get
            Return _bCalcU
        End Get
        Set(value As Boolean)
            _bCalcU = value
            RaiseEvent SetUcalc()
        End Set
    End Property
    ''' <summary>
    ''' When TipoDato is 2, the result depends only on IndMat. In every other case, IndMat 2 to 5
    ''' and 7 also depend on TipoMat. An IndMat outside 1 to 7 leaves mU unchanged, while a TipoMat
    ''' outside its table gives 0. For example, TipoDato 0, IndMat 4 and TipoMat 3 gives 1.9.
    ''' </summary>
    Private Sub CalcU()
        Select Case TipoDato
            Case 2
                Select Case IndMat
                    Case 1
                        mU = 2.8
                    Case 2
                        mU = 2.2
                    Case 3
                        mU = 2.0
                    Case 4, 5
                        mU = CalcUleg()
                    Case 6
                        ' This permanently sets Spess to 0, so CalcUmet's Rbe becomes just
                        ' be(3,0).
                        Spess = 0
                        mU = CalcUmet()
                    Case 7
                        mU = CalcUmet()
                End Select
            Case Else
                Select Case IndMat
                    Case 1
                        mU = 2.8
                    Case 2, 3
                        Select Case TipoMat
                            Case 1
                                mU = 2.2
                            Case 2
                                mU = 2.0
                            Case 3
                                mU = 1.2
                            Case 4
                                mU = 1.0
                            Case Else
                                mU = 0
                        End Select
                    Case 4
                        Select Case TipoMat
                            Case 1
                                mU = 2.2
                            Case 2
                                mU = 2.0
                            Case 3
                                mU = 1.9
                            Case 4
                                mU = 1.6
                            Case Else
                                mU = 0

                        End Select
                    Case 5
                        Select Case TipoMat
                            Case 1
                                mU = 2.0
                            Case 2
                                mU = 1.8
                            Case 3
                                mU = 1.6
                            Case 4
                                mU = 1.3
                            Case Else
                                mU = 0
                        End Select
                    Case 6
                        mU = 7.0
                    Case 7
                        Select Case TipoMat
                            Case 1
                                mU = 2.8
                            Case 2
                                mU = 2.5
                            Case 3
                                mU = 2.2
                            Case 4
                                mU = 1.6
                            Case 5
                                mU = 1.1
                            Case Else
                                mU = 0
                        End Select
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Rbe is the row-3 quadratic in Spess. Each fixed term is scaled by the ratio of its two areas
    ''' unless the divisor area is 0. For example, Afi=1.2 and Afdi=1.0 give Rsi = 0.13 × 1.2 =
    ''' 0.156. The result is 1 over the sum of the three terms.
    ''' </summary>
    Private Function CalcUmet() As Double
        Dim Rbe As Double
        Dim Rsi As Double
        Dim Rse As Double
        Rbe = be(3, 0) + be(3, 1) * Spess + be(3, 2) * Spess * Spess
        If Afdi = 0 Then
            Rsi = mRsi
        Else
            Rsi = mRsi * Afi / Afdi
        End If
        If Afde = 0 Then
            Rse = mRse
        Else
            Rse = mRse * Afe / Afde
        End If
        Return 1 / (Rsi + Rbe + Rse)
    End Function
    ''' <summary>
    ''' IndMat 4 evaluates the row-1 quadratic and any other value evaluates row 2. The sum is
    ''' returned without being inverted.
    ''' </summary>
    Private Function CalcUleg() As Double
        Dim Rbe As Double
        If IndMat = 4 Then
            Rbe = be(1, 0) + be(1, 1) * Spess + be(1, 2) * Spess * Spess
        Else
            Rbe = be(2, 0) + be(2, 1) * Spess + be(2, 2) * Spess * Spess
        End If
        Return Rbe
    End Function
    Public Property IndMat As Byte
        Get
            Return mIndMat
        End Get
        Set(value As Byte)
            mIndMat = value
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
    ''' <summary>
    ''' GetArea is raised before mArea is returned, so a handler can refresh Area just before it is
    ''' read.
    ''' </summary>
    Public Property Area As Double
        Get
            RaiseEvent GetArea()
            Return mArea
        End Get
        Set(value As Double)
            ' Only areas that are still 0 copy the new value. For example, on a new object, Area =
            ' 1.5 sets all four to 1.5, and a later Area = 2 leaves them at 1.5.
            mArea = value
            If Afe = 0 Then Afe = value
            If Afi = 0 Then Afi = value
            If Afde = 0 Then Afde = value
            If Afdi = 0 Then Afdi = value
        End Set
    End Property
    Public Property Afe As Double
        Get
            Return mAfe
        End Get
        Set(value As Double)
            mAfe = value
        End Set
    End Property
    Public Property Afi As Double
        Get
            Return mAfi
        End Get
        Set(value As Double)
            mAfi = value
        End Set
    End Property
    Public Property Afde As Double
        Get
            Return mAfde
        End Get
        Set(value As Double)
            mAfde = value
        End Set
    End Property
    Public Property Afdi As Double
        Get
            Return mAfdi
        End Get
        Set(value As Double)
            mAfdi = value
        End Set
    End Property
    Public Property TipoDato As Byte
        Get
            Return mTipoDato
        End Get
        Set(value As Byte)
            mTipoDato = value
        End Set
    End Property

    Private mRsi As Double
    Private mRse As Double
    ''' <summary>
    ''' Rows 1 to 3 hold the coefficients c0, c1 and c2 of c0 + c1·s + c2·s², filled by CalcBeta.
    ''' </summary>
    Private be(3, 2) As Double
    'PARAMETRI
    Public Event GetArea()
    Private mIndMat As Byte
    Private mTipoMat As Byte
    Private mSpess As Double
    'CONTROLLI E RISULTATI
    Private mArea As Double
    Private mAfi As Double
    Private mAfe As Double
    Private mAfdi As Double
    Private mAfde As Double
    Private mU As Double
    Private mTipoDato As Byte
    Public Event SetUcalc()
    ''' <summary>
    ''' mRsi and mRse are fixed here and never change afterwards. be is filled once per instance.
    ''' </summary>
    Public Sub New()
        mRsi = 0.13
        mRse = 0.04
        Call CalcBeta()
    End Sub
    ''' <summary>
    ''' Each row of m is [1, l, l²], so the three values Regr leaves in b(1..3) are used as the
    ''' coefficients of a quadratic in thickness. The 15-point le and us tables fill be rows 1 and
    ''' 2.
    ''' </summary>
    Private Sub CalcBeta()
        Dim b(3) As Double
        Const n = 15
        Dim l(n), us(n), m(n, 3) As Double
        l(1) = 0.03
        l(2) = 0.04
        l(3) = 0.05
        l(4) = 0.06
        l(5) = 0.07
        l(6) = 0.08
        l(7) = 0.09
        l(8) = 0.1
        l(9) = 0.11
        l(10) = 0.12
        l(11) = 0.13
        l(12) = 0.14
        l(13) = 0.15
        l(14) = 0.16
        l(15) = 0.17
        us(1) = 2.32
        us(2) = 2.159
        us(3) = 2.021
        us(4) = 1.894
        us(5) = 1.777
        us(6) = 1.667
        us(7) = 1.568
        us(8) = 1.475
        us(9) = 1.39
        us(10) = 1.309
        us(11) = 1.234
        us(12) = 1.166
        us(13) = 1.103
        us(14) = 1.045
        us(15) = 1
        Dim le(n) As Double
        le(1) = 2.708
        le(2) = 2.531
        le(3) = 2.375
        le(4) = 2.23
        le(5) = 2.095
        le(6) = 1.97
        le(7) = 1.853
        le(8) = 1.746
        le(9) = 1.646
        le(10) = 1.551
        le(11) = 1.464
        le(12) = 1.384
        le(13) = 1.314
        le(14) = 1.247
        le(15) = 1.2
        Dim i As Integer
        For i = 1 To n
            m(i, 1) = 1
            m(i, 2) = l(i)
            m(i, 3) = l(i) * l(i)
        Next
        Call Regr(le, m, b)
        For i = 0 To 2
            be(1, i) = b(i + 1)
        Next
        Call Regr(us, m, b)
        For i = 0 To 2
            be(2, i) = b(i + 1)
        Next
        Const nm = 10
        ' ReDim without Preserve clears the arrays before the 10-point table is loaded. b is
        ' reused, and its result is copied into be row 3.
        ReDim l(nm)
        ReDim us(nm)
        ReDim m(nm, 3)
        l(1) = 0
        l(2) = 0.004
        l(3) = 0.008
        l(4) = 0.012
        l(5) = 0.016
        l(6) = 0.02
        l(7) = 0.024
        l(8) = 0.028
        l(9) = 0.032
        l(10) = 0.036
        us(1) = 0
        us(2) = 0.06
        us(3) = 0.106
        us(4) = 0.142
        us(5) = 0.169
        us(6) = 0.191
        us(7) = 0.208
        us(8) = 0.219
        us(9) = 0.227
        us(10) = 0.231
        For i = 1 To nm
            m(i, 1) = 1
            m(i, 2) = l(i)
            m(i, 3) = l(i) * l(i)
        Next
        Call Regr(us, m, b)
        For i = 0 To 2
            be(3, i) = b(i + 1)
        Next
    End Sub
End Class
