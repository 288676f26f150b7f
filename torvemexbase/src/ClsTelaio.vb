Imports System.Data.OleDb
Imports System.Data.SQLite
''' <summary>
''' Holds one window or door frame's description, material index, material subtype, thickness,
''' projected and developed areas on each side, and its transmittance U, and moves these to and from
''' the finTelai table. Salva and Apri save and load through either OLE DB or SQLite. The SQLite
''' paths repair older tables as they go by creating the table, renaming IDfin to ID or adding
''' missing columns. U is either a stored number or, once BcalcU is set, recomputed lazily by CalcU
''' on the next read from fixed lookup values or from quadratic curves in be. The constructor fits
''' those curves once, so be is ready before any U is computed.
''' </summary>
Public Class ClsTelaio
    Public Property Descr As String = ""
    Private mArea As Double
    Private mAfi As Double
    Private mAfe As Double
    Private mAfdi As Double
    Private mAfde As Double
    Private mU As Double
    Private mRsi As Double
    Private mRse As Double
    ''' <summary>
    ''' Regression coefficients: row 1 serves IndMat 4, row 2 the other CalcUleg case, and row 3
    ''' CalcUmet. Column k multiplies thickness to the power k. Row 0 is never filled.
    ''' </summary>
    Private be(3, 2) As Double
    Private mIndMat As Byte
    Private mTipoMat As Byte
    Private mSpess As Double
    Private mTipoDato As Byte
    ''' <summary>
    ''' When True, the next read of U recomputes mU through CalcU instead of returning the stored
    ''' value.
    ''' </summary>
    Private _bCalcU As Boolean = False

    Public Sub Salva(cnn As OleDbConnection, ID As Integer)
        Dim trn = cnn.BeginTransaction
        Dim q = "INSERT INTO finTelai (ID, descr, mat, spess, AprE, AprI, AsvE, AsvI, Af, Uf, tipoMat, tipoDato)" &
            "VALUES (@ID, @descr, @mat, @spess, @AprE, @AprI, @AsvE, @AsvI, @Af, @Uf, @tipoMat, @tipoDato)"
        Dim cmd = New OleDbCommand(q, cnn, trn)
        ' The OLE DB provider binds parameters by position, so these AddWithValue calls must stay
        ' in the same order as the columns in the VALUES list.
        With cmd.Parameters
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
            cmd.ExecuteNonQuery()
            trn.Commit()
        Catch
            trn.Rollback()
            Throw
        End Try
    End Sub

    Public Sub Salva(cnn As SQLiteConnection, ID As Integer)

        ' Only ID is inserted here, and every other column is written by a separate UPDATE below,
        ' so each optional column can be added on its own when an older table lacks it. Each call
        ' inserts a row, and the UPDATEs then target every row with that ID.
        Dim q = "INSERT INTO finTelai (ID) VALUES (" & ID & ")"
        Dim cmd = New SQLiteCommand(q, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A missing table is created with the full schema and the insert retried. Any other
            ' failure is taken to mean the old column name IDfin, which is renamed before
            ' retrying; if the rename also fails, its exception leaves Salva.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
                cmd.ExecuteNonQuery()
            Else
                Call New SQLiteCommand("ALTER TABLE finTelai RENAME COLUMN IDfin TO ID", cnn).ExecuteNonQuery()
                cmd.ExecuteNonQuery()
            End If
        End Try
        Try
            cmd.CommandText = "UPDATE finTelai SET descr=@descr WHERE ID=" & ID
            cmd.Parameters.AddWithValue("@descr", If(Descr, ""))
            cmd.ExecuteNonQuery()

        Catch
            ' Any failure of the descr update is treated as a missing column: the column is added,
            ' and the parameters are cleared first because the ALTER statement takes none.
            cmd.CommandText = "ALTER TABLE finTelai ADD descr TEXT"
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finTelai SET descr=@descr WHERE ID=" & ID
            cmd.Parameters.AddWithValue("@descr", If(Descr, ""))
            cmd.ExecuteNonQuery()
        End Try
        ' Parameters are cleared because the remaining statements are built as plain text with the
        ' values concatenated in.
        cmd.Parameters.Clear()
        ' Each Double goes through VirgPunto before being embedded as a literal. These columns are
        ' assumed to exist in every table version, so this update has no recovery. Reading U here
        ' may trigger CalcU.
        cmd.CommandText = "UPDATE finTelai SET mat=" & IndMat & ", spess=" & ZenvozoUtil.VirgPunto(Spess.ToString) &
                    ", AprE=" & ZenvozoUtil.VirgPunto(Afe.ToString) & ", AprI=" & ZenvozoUtil.VirgPunto(Afi.ToString) &
                    ", AsvE=" & ZenvozoUtil.VirgPunto(Afde.ToString) & ", AsvI=" & ZenvozoUtil.VirgPunto(Afdi.ToString) &
                    ", Af=" & ZenvozoUtil.VirgPunto(Area.ToString) & ", Uf=" & ZenvozoUtil.VirgPunto(U.ToString) &
                    " WHERE ID=" & ID
        cmd.ExecuteNonQuery()

        Try
            cmd.CommandText = "UPDATE finTelai SET tipoMat=" & TipoMat & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch
            'campo tipoMat NON ESISTE
            cmd.CommandText = "ALTER TABLE finTelai ADD tipoMat TINYINT DEFAULT 0"
            ' The column is added with default 0, and the next UPDATE sets every existing row to 0
            ' explicitly before this row gets its real TipoMat.
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finTelai SET tipoMat=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finTelai SET tipoMat=" & TipoMat & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try


        Try
            cmd.CommandText = "UPDATE finTelai SET tipoDato=" & TipoDato & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch
            'campo tipoDato NON ESISTE
            cmd.CommandText = "ALTER TABLE finTelai ADD tipoDato TINYINT DEFAULT 0"
            ' Same repair as for tipoMat.
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finTelai SET tipoDato=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finTelai SET tipoDato=" & TipoDato & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the fields from the current row of any reader. descr, tipoMat and tipoDato may be
    ''' absent in older tables, so their read failures are ignored and those fields keep their
    ''' previous values; the other columns must exist. Values are converted implicitly to Byte and
    ''' Double.
    ''' </summary>
    Public Sub Apri(DR As IDataReader)
        Try
            Descr = DR("descr").ToString
        Catch
            'campo descr può non esistere
        End Try
        mIndMat = DR("mat")
        Try
            mTipoMat = DR("tipoMat")
        Catch
            'Campo tipoMat non esistente
        End Try
        Try
            mTipoDato = DR("tipoDato")
        Catch
            'Campo tipoDato non esistente
        End Try
        mSpess = DR("spess")
        mArea = DR("Af")
        mAfe = DR("AprE")
        mAfi = DR("AprI")
        mAfde = DR("AsvE")
        mAfdi = DR("AsvI")
        mU = DR("Uf")
        ' The loaded Uf is final, so a later read of U won't replace it with a computed value.
        _bCalcU = False
    End Sub
    'ora carica anche descr
    Public Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim q = "SELECT * FROM finTelai WHERE ID=" & ID
        Dim cmd = New OleDbCommand(q, cnn)
        Dim DR As OleDbDataReader
        ' If the query fails, it is retried with every "ID" in the text replaced by "IDfin",
        ' giving WHERE IDfin=<ID>. A second failure propagates.
        Try
            DR = cmd.ExecuteReader
        Catch
            'campi cambiati di nome in automazioni nel vecchio database --> IDfin
            cmd.CommandText = cmd.CommandText.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try
        ' With no matching row the object is left unchanged; otherwise only the first matching row
        ' is read.
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub

    Public Sub Apri(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand
        Dim DR As SQLiteDataReader
        Dim q = "SELECT * FROM finTelai WHERE ID=" & ID
        cmd.Connection = cnn
        cmd.CommandText = q
        ' Same flow as the OLE DB overload, except that the retry rebuilds its text from q.
        Try
            DR = cmd.ExecuteReader
        Catch
            'campi cambiati di nome in automazioni nel vecchio database --> IDfin
            cmd.CommandText = q.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Apri(DR)
        End If
        DR.Close()
    End Sub
    'non eliminare se usata
    Public Sub Elimina(cnn As SQLiteConnection, ID As Integer)
        ' A missing table is created empty, leaving nothing to delete. Any other failure tries the
        ' IDfin rename and a retry, and if that attempt fails the original error is rethrown.
        Dim q = "DELETE FROM finTelai WHERE ID=" & ID
        Dim cmd = New SQLiteCommand(q, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Try
                    Call New SQLiteCommand("ALTER TABLE finTelai RENAME COLUMN IDfin TO ID", cnn).ExecuteNonQuery()

                    cmd.ExecuteNonQuery()
                Catch
                    Throw ex
                End Try

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Creates the table with every column Salva writes and Apri reads, so a new table never enters
    ''' the migration branches. No uniqueness is declared on ID.
    ''' </summary>
    Public Sub CreaTabella(cnn As SQLiteConnection)
        Dim Q = "CREATE TABLE finTelai (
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

        Dim cmd = New SQLiteCommand(Q, cnn)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Copies the stored values only. The new instance gets be from its own constructor, starts
    ''' with BcalcU False and has no event handlers attached.
    ''' </summary>
    Public Function Clone() As ClsTelaio
        Dim MyClone As New ClsTelaio

        With MyClone
            .Descr = Descr
            .mIndMat = mIndMat
            .mTipoMat = mTipoMat
            .mTipoDato = mTipoDato
            .mSpess = mSpess
            .mArea = mArea
            .mAfe = mAfe
            .mAfi = mAfi
            .mAfde = mAfde
            .mAfdi = mAfdi
            .mU = mU
        End With
        Return MyClone
    End Function

    ''' <summary>
    ''' Raised on each read of Area before mArea is returned, so whatever a handler assigns to Area
    ''' is what the read gives back. A handler that reads Area itself would raise the event again.
    ''' </summary>
    Public Event GetArea()
    ''' <summary>
    ''' Raised when U is set to a new value, and whenever BcalcU is assigned, even to its current
    ''' value.
    ''' </summary>
    Public Event SetUcalc()
    Public Property TipoMat As Byte
        Get
            Return mTipoMat
        End Get
        Set(value As Byte)
            mTipoMat = value
        End Set
    End Property
    Public Property U As Double
        Get
            ' Recomputation happens only on a read and only once per BcalcU set. The flag is then
            ' cleared, so later reads return the cached mU.
            If _bCalcU Then
                CalcU()
                _bCalcU = False
            End If
            Return mU
        End Get
        Set(value As Double)
            ' Assigning the current value does nothing: it doesn't clear the pending recompute
            ' flag or raise SetUcalc.
            If mU = value Then Exit Property
            mU = value
            _bCalcU = False
            RaiseEvent SetUcalc()
        End Set
    End Property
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
    ''' With TipoDato 2, U comes from a fixed value per IndMat or from the regression curves;
    ''' otherwise it is looked up by IndMat and TipoMat. For example, TipoDato 1, IndMat 5 and
    ''' TipoMat 3 give 1.6. An unlisted TipoMat gives 0, and an IndMat outside 1 to 7 leaves mU
    ''' unchanged.
    ''' </summary>
    Private Sub CalcU()
        If TipoDato = 2 Then
            Select Case IndMat
                Case 1 : mU = 2.8
                Case 2 : mU = 2.2 'valori presi da UNI/TS 11300-1:2014
                Case 3 : mU = 2 'valori presi da UNI/TS 11300-1:2014
                Case 4, 5
                    mU = CalcUleg()
                ' For IndMat 6 the thickness is set to zero first, so CalcUmet evaluates the curve
                ' at its constant term be(3,0). This changes Spess on the object, and Salva then
                ' stores that value.
                Case 6 : Spess = 0 : mU = CalcUmet()
                Case 7 : mU = CalcUmet()
            End Select
        Else
            Select Case IndMat
                Case 1 : mU = 2.8
                Case 2, 3
                    Select Case TipoMat
                        Case 1 : mU = 2.2
                        Case 2 : mU = 2
                        Case 3 : mU = 1.2
                        Case 4 : mU = 1
                        Case Else : mU = 0
                    End Select
                Case 4
                    Select Case TipoMat
                        Case 1 : mU = 2.2
                        Case 2 : mU = 2
                        Case 3 : mU = 1.9
                        Case 4 : mU = 1.6
                        Case Else : mU = 0
                    End Select
                Case 5
                    Select Case TipoMat
                        Case 1 : mU = 2
                        Case 2 : mU = 1.8
                        Case 3 : mU = 1.6
                        Case 4 : mU = 1.3
                        Case Else : mU = 0
                    End Select
                Case 6 : mU = 7
                Case 7
                    Select Case TipoMat
                        Case 1 : mU = 2.8
                        Case 2 : mU = 2.5
                        Case 3 : mU = 2.2
                        Case 4 : mU = 1.6
                        Case 5 : mU = 1.1
                        Case Else : mU = 0
                    End Select

            End Select
        End If

    End Sub
    ''' <summary>
    ''' R follows the row 3 quadratic in Spess. Each surface resistance is scaled by the ratio of
    ''' projected to developed area on its side, and left unscaled when the developed area is zero.
    ''' For example, Afi 1.2 and Afdi 1.0 give RsiEff = 0.13 × 1.2 = 0.156.
    ''' </summary>
    Private Function CalcUmet() As Double
        Dim RsiEff, RseEff As Double
        Dim R = be(3, 0) + be(3, 1) * Spess + be(3, 2) * Spess * Spess
        If Afdi = 0 Then RsiEff = mRsi Else RsiEff = mRsi * Afi / Afdi
        If Afde = 0 Then RseEff = mRse Else RseEff = mRse * Afe / Afde
        CalcUmet = 1 / (RsiEff + R + RseEff)
    End Function
    ''' <summary>
    ''' IndMat 4 uses row 1; every other value uses row 2, and CalcU only reaches this with 5.
    ''' </summary>
    Private Function CalcUleg() As Double
        If IndMat = 4 Then
            CalcUleg = be(1, 0) + be(1, 1) * Spess + be(1, 2) * Spess * Spess
        Else
            CalcUleg = be(2, 0) + be(2, 1) * Spess + be(2, 2) * Spess * Spess
        End If
    End Function

    'sarebbe meglio usare l enum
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

    Public Property Area As Double
        Get
            RaiseEvent GetArea()
            Return mArea
        End Get
        Set(value As Double)
            ' Setting Area also fills each of the four side areas that is still zero. For example,
            ' Area 1.5 with Afe 0 and Afi 0.8 sets Afe to 1.5 and leaves Afi at 0.8.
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

    ''' <summary>
    ''' CalcBeta runs here, so every instance has its regression coefficients before CalcU can use
    ''' them.
    ''' </summary>
    Public Sub New()
        mRsi = 0.13
        mRse = 0.04
        CalcBeta()
    End Sub

    ''' <summary>
    ''' Fits three quadratics with Regr, each against a design matrix with columns 1, x and x
    ''' squared. The arrays are used from index 1, and index 0 stays zero. Regr's results b(1) to
    ''' b(3) are copied into be(row,0) to be(row,2).
    ''' </summary>
    Private Sub CalcBeta()
        Dim b(3) As Double
        Dim N As Integer

        N = 15
        Dim s(N), lambda(N), rbc(N), c(N, 3) As Double
        s(1) = 0.03 : s(2) = 0.04 : s(3) = 0.05 : s(4) = 0.06 : s(5) = 0.07
        s(6) = 0.08 : s(7) = 0.09 : s(8) = 0.1 : s(9) = 0.11 : s(10) = 0.12
        s(11) = 0.13 : s(12) = 0.14 : s(13) = 0.15 : s(14) = 0.16 : s(15) = 0.17

        rbc(1) = 2.32 : rbc(2) = 2.159 : rbc(3) = 2.021 : rbc(4) = 1.894 : rbc(5) = 1.777
        rbc(6) = 1.667 : rbc(7) = 1.568 : rbc(8) = 1.475 : rbc(9) = 1.39 : rbc(10) = 1.309
        rbc(11) = 1.234 : rbc(12) = 1.166 : rbc(13) = 1.103 : rbc(14) = 1.045 : rbc(15) = 1

        lambda(1) = 2.708 : lambda(2) = 2.531 : lambda(3) = 2.375 : lambda(4) = 2.23 : lambda(5) = 2.095
        lambda(6) = 1.97 : lambda(7) = 1.853 : lambda(8) = 1.746 : lambda(9) = 1.646 : lambda(10) = 1.551
        lambda(11) = 1.464 : lambda(12) = 1.384 : lambda(13) = 1.314 : lambda(14) = 1.247 : lambda(15) = 1.2

        Dim i As Integer
        For i = 1 To N
            c(i, 1) = 1
            c(i, 2) = s(i)
            c(i, 3) = s(i) * s(i)
        Next

        ' The lambda and rbc fits share the design matrix c because both tables use the same
        ' thickness points s. b is overwritten by each fit, so each result is copied out before
        ' the next call.
        ZenvozoUtil.Regr(lambda, c, b)
        For i = 0 To 2
            be(1, i) = b(i + 1)
        Next
        ZenvozoUtil.Regr(rbc, c, b)
        For i = 0 To 2
            be(2, i) = b(i + 1)
        Next
        ' The third fit uses its own ten thickness points Sp and its own matrix a.
        Dim Sp(10), Rsv(10), a(10, 3) As Double
        N = 10
        Sp(1) = 0 : Sp(2) = 0.004 : Sp(3) = 0.008 : Sp(4) = 0.012 : Sp(5) = 0.016
        Sp(6) = 0.02 : Sp(7) = 0.024 : Sp(8) = 0.028 : Sp(9) = 0.032 : Sp(10) = 0.036

        Rsv(1) = 0 : Rsv(2) = 0.06 : Rsv(3) = 0.106 : Rsv(4) = 0.142 : Rsv(5) = 0.169
        Rsv(6) = 0.191 : Rsv(7) = 0.208 : Rsv(8) = 0.219 : Rsv(9) = 0.227 : Rsv(10) = 0.231

        For i = 1 To N
            a(i, 1) = 1
            a(i, 2) = Sp(i)
            a(i, 3) = Sp(i) * Sp(i)
        Next

        ZenvozoUtil.Regr(Rsv, a, b)
        For i = 0 To 2
            be(3, i) = b(i + 1)
        Next
    End Sub

End Class
