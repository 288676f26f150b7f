' Stores and computes monthly figures for a district-heating generator and for a second system
' type. ClsTelerisc writes its own fields to a telerisc table keyed by plant ID, generator ID and
' service byte, after the base class has saved its part. The table is created the first time a
' delete on it fails. Apri reads the same row back and then recomputes ThetaA and the monthly
' losses, input energies and efficiency through CalcQin. ClsSttSistST derives monthly reference
' temperatures when it is built and an average power from its monthly outputs.
Imports torvemex.base

Public Class ClsTelerisc
    Inherits Leto.ClsGeneratore
    ''' <summary>
    ''' Chooses the loss model in CalcQin: 0 uses the nominal-power formula, and any other value
    ''' uses the Kss coefficient.
    ''' </summary>
    Private mBKss As Byte
    Private mKss As Double
    Private mThetaW As Double
    Private mBsurr As Byte
    Public bCertifEP As Byte
    Public protocollo As String

    Public Overrides Sub Salva(ByRef cnn As OleDb.OleDbConnection, IDimp As Integer, IDgen As Integer)
        MyBase.Salva(cnn, IDimp, IDgen)
        ' Salva replaces rather than edits: any existing row for this plant, generator and service
        ' triple is deleted first.
        Dim cmd As New OleDb.OleDbCommand("DELETE FROM telerisc WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ=" & mBservizio, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed delete is taken to mean the table is missing, so it is created and saving
            ' goes on; any other cause will surface on the insert below.
            CreaTabella(cnn)
        End Try
        ' Only the key is inserted, so the other columns start at their table defaults until the
        ' two updates below fill them.
        cmd.CommandText = "INSERT INTO telerisc (IDimp,ID,bServ) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ")"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE telerisc SET bKss=" & mBKss & ",Kss=" & ZenvozoUtil.VirgPunto(mKss.ToString) & ",fpNren=" & ZenvozoUtil.VirgPunto(mFpNren.ToString) & ",fpRen=" & ZenvozoUtil.VirgPunto(mFpRen.ToString) & ",bSurr=" & mBsurr & ",thetaW=" & ZenvozoUtil.VirgPunto(mThetaW.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE telerisc SET bCertifEP=" & bCertifEP & ", protocollo='" & ZenvozoUtil.Apo2(protocollo) & "' WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ=" & mBservizio
        cmd.ExecuteNonQuery()


    End Sub

    ''' <summary>
    ''' Same delete, create, insert and update sequence as the OleDb overload, against SQLite.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As SQLite.SQLiteConnection, IDimp As Integer, IDgen As Integer)
        MyBase.Salva(cnn, IDimp, IDgen)
        Dim cmd As New SQLite.SQLiteCommand("DELETE FROM telerisc WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ=" & mBservizio, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try
        cmd.CommandText = "INSERT INTO telerisc (IDimp,ID,bServ) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ")"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE telerisc SET bKss=" & mBKss & ",Kss=" & ZenvozoUtil.VirgPunto(mKss.ToString) & ",fpNren=" & ZenvozoUtil.VirgPunto(mFpNren.ToString) & ",fpRen=" & ZenvozoUtil.VirgPunto(mFpRen.ToString) & ",bSurr=" & mBsurr & ",thetaW=" & ZenvozoUtil.VirgPunto(mThetaW.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE telerisc SET bCertifEP=" & bCertifEP & ", protocollo='" & ZenvozoUtil.Apo2(protocollo) & "' WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ=" & mBservizio
        cmd.ExecuteNonQuery()


    End Sub

    ''' <summary>
    ''' When no row matches, the fields keep the values set by the constructor or setters, and the
    ''' recalculation at the end still runs.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As OleDb.OleDbConnection, IDimp As Integer, IDgen As Integer)
        MyBase.Apri(cnn, IDimp, IDgen)
        Dim sql As String = "Select * FROM telerisc WHERE IDimp=" & IDimp & " And ID = " & IDgen & " AND bServ=" & mBservizio
        Dim cmd As New OleDb.OleDbCommand(sql, cnn)
        Dim rst As OleDb.OleDbDataReader
        rst = cmd.ExecuteReader

        If rst.HasRows = True Then
            rst.Read()
            mBKss = rst.Item("bKss")
            mKss = rst.Item("Kss")
            mFpNren = rst.Item("fpNren")
            mFpRen = rst.Item("fpRen")
            mBsurr = rst.Item("bSurr")
            mThetaW = rst.Item("thetaW")
            ' Errors on these two columns are swallowed and the current values are kept, whereas a
            ' failure on any earlier column propagates.
            Try
                bCertifEP = rst.Item("bCertifEP")
                protocollo = rst.Item("protocollo").ToString
            Catch ex As Exception

            End Try
        End If
        rst.Close()

        ' ThetaA must be computed before CalcQin, because the monthly losses use ThetaA(m).
        CalcThetaA()
        CalcQin()

    End Sub

    ''' <summary>
    ''' Mirrors the OleDb overload of Apri, including the tolerant read of bCertifEP and protocollo
    ''' and the recalculation afterwards.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As SQLite.SQLiteConnection, IDimp As Integer, IDgen As Integer)
        MyBase.Apri(cnn, IDimp, IDgen)
        Dim sql As String = "Select * FROM telerisc WHERE IDimp=" & IDimp & " And ID = " & IDgen & " AND bServ=" & mBservizio
        Dim cmd As New SQLite.SQLiteCommand(sql, cnn)
        Dim rst As SQLite.SQLiteDataReader
        rst = cmd.ExecuteReader

        If rst.HasRows = True Then
            rst.Read()
            mBKss = rst.Item("bKss")
            mKss = rst.Item("Kss")
            mFpNren = rst.Item("fpNren")
            mFpRen = rst.Item("fpRen")
            mBsurr = rst.Item("bSurr")
            mThetaW = rst.Item("thetaW")
            Try
                bCertifEP = rst.Item("bCertifEP")
                protocollo = rst.Item("protocollo").ToString
            Catch ex As Exception

            End Try
        End If
        rst.Close()

        CalcThetaA()
        CalcQin()

    End Sub


    ''' <summary>
    ''' The columns match those written by Salva and read by Apri; any error, such as the table
    ''' already existing, is ignored.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection)
        Dim ssql As String = "CREATE TABLE telerisc (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bKss BYTE DEFAULT 0,
        Kss DOUBLE DEFAULT 0,
        fpNren DOUBLE DEFAULT 0,
        fpRen DOUBLE DEFAULT 0,
        bSurr BYTE DEFAULT 0,
        thetaW DOUBLE DEFAULT 0,
        bCertifEP BYTE DEFAULT 0,
        protocollo TEXT,
        bServ BYTE DEFAULT 0)"

        Dim cmd As New SQLite.SQLiteCommand(ssql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim ssql As String = "CREATE TABLE telerisc (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bKss BYTE DEFAULT 0,
        Kss DOUBLE DEFAULT 0,
        fpNren DOUBLE DEFAULT 0,
        fpRen DOUBLE DEFAULT 0,
        bSurr BYTE DEFAULT 0,
        thetaW DOUBLE DEFAULT 0,
        bCertifEP BYTE DEFAULT 0,
        protocollo TEXT,
        bServ BYTE DEFAULT 0)"

        Dim cmd As New OleDb.OleDbCommand(ssql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    Property Bkss As Byte
        Get
            Return mBKss
        End Get
        Set(value As Byte)
            mBKss = value
        End Set
    End Property

    Property ThetaW As Double
        Get
            Return mThetaW
        End Get
        Set(value As Double)
            mThetaW = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new instance for the same service byte and copies the base settings, this class's
    ''' fields and the monthly QWout values.
    ''' </summary>
    Public Function Clone() As Leto.ClsTelerisc
        Dim telerisc As New ClsTelerisc(mBservizio)
        With telerisc
            .descr = descr
            .PhiPn = mPhiPn
            .PhiPnTot = mPhiPnTot
            .ThetaAcs = mThetaAcs
            .Anno = mAnno
            .Catasto = catasto
            .TipoCalc = mTipoCalc
            .TipoGen = mTipoGen
            .Bubic = mBubic

            .Bkss = mBKss
            .Kss = mKss
            .FpNren = mFpNren
            .FpRen = mFpRen
            ' Bsurr must be assigned before ThetaW, because its setter overwrites ThetaW with 90
            ' or 70; the next line then restores the copied value.
            .Bsurr = mBsurr
            .ThetaW = mThetaW
            .bCertifEP = bCertifEP
            .protocollo = protocollo

            ' Only months 1 to 12 are copied, so index 0 keeps the new object's default.
            For m As Integer = 1 To 12
                .QWout(m) = mQWout(m)
            Next
        End With
        Return telerisc
    End Function

    Property Kss As Double
        Get
            Return mKss
        End Get
        Set(value As Double)
            mKss = value
        End Set
    End Property

    Property Bsurr As Byte
        Get
            Return mBsurr
        End Get
        Set(value As Byte)
            ' Setting Bsurr also resets ThetaW: 1 gives 90 and any other value gives 70, which
            ' discards any ThetaW assigned earlier.
            mBsurr = value
            If Bsurr = 1 Then
                For m As Integer = 1 To 12
                    mThetaW = 90
                Next
            Else
                For m As Integer = 1 To 12
                    mThetaW = 70
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Builds monthly losses Ql, load factor FC, input Qin and residual Qres from ThetaW, ThetaA
    ''' and Qout. It then sums them, derives mEta and runs the primary-energy and hot-water
    ''' follow-ups.
    ''' </summary>
    Public Overrides Sub CalcQin()
        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim QL As Double
        Dim H As Double '[m]
        Dim FC As Double

        B = 2.24
        C = 0.57
        H = 65

        ' A is computed only for the nominal-power model, with PhiPnTot capped at 3000. For
        ' example, PhiPnTot 1000 gives 2.24 − 0.57·3 = 0.53, and 5000 is treated as 3000, giving
        ' about 0.258.
        If mBKss = 0 Then
            If mPhiPn = 0 Then
                A = 0
            Else
                If mPhiPnTot > 3000 Then
                    A = B - C * Math.Log10(3000)
                Else
                    A = B - C * Math.Log10(mPhiPnTot)
                End If
            End If
        End If

        mQinTot = 0
        mQoutTot = 0
        mQresTot = 0
        For m As Integer = 1 To 12
            If mBKss = 0 Then
                ' With the Kss model, Kss 500, ThetaW 70 and ThetaA 20 give QL = 500·50/1000 = 25.
                ' That hourly value is multiplied by 24 and by the heating days or the calendar
                ' days of the month.
                QL = mPhiPn * A * (mThetaW - mThetaA(m)) / (100 * H)
            Else
                QL = mKss * (mThetaW - mThetaA(m)) / 1000
            End If
            If mBservizio = enumServ.risc Then
                mQl(m) = QL * 24 * Prog.Clima.Risc(m)
            Else
                mQl(m) = QL * 24 * ZenvozoUtil.GiorniMese(m)
            End If

            ' FC is the month's output divided by full-load output at PhiPn for the same days, and
            ' a zero output or zero days gives FC 0.
            If mBservizio = enumServ.risc Then
                If Prog.Clima.Risc(m) = 0 OrElse mQout(m) = 0 Then
                    FC = 0
                Else
                    FC = mQout(m) / (24 * mPhiPn * Prog.Clima.Risc(m))
                End If
                mFC(m) = FC
            Else
                If mQout(m) = 0 Then
                    FC = 0
                Else
                    FC = mQout(m) / (24 * mPhiPn * ZenvozoUtil.GiorniMese(m))
                End If
                mFC(m) = FC
            End If

            ' Above full load, input is capped at full-load output and the excess becomes Qres.
            ' For example, Qout 1200, PhiPn 10 and 4 days give FC 1200/960 = 1.25, Qin 960 plus
            ' losses, and Qres 240.
            If FC < 1 Then
                mQin(m) = mQout(m) + (1 - mFrh) * mQl(m)
                mQres(m) = 0
            Else
                mQin(m) = mQout(m) / FC + (1 - mFrh) * mQl(m)
                mQres(m) = mQout(m) * (1 - 1 / FC)

            End If
            mQoutTot += mQout(m)
            mQinTot += mQin(m)
            mQresTot += mQres(m)
        Next

        If mQinTot = 0 Then
            mEta = 0
        Else
            ' Efficiency counts only the output actually delivered (Qout minus Qres) against input
            ' plus weighted auxiliary energy, and it is set to 0 when there is no input.
            mEta = (mQoutTot - mQresTot) / (mQinTot + (fPr(0) + fPnr(0)) * mQauxTot)
        End If

        ' These follow-ups run only after the monthly arrays and totals above are complete.
        CalcQp()
        CalcQHW()
    End Sub

    ''' <summary>
    ''' Sets the defaults that Apri keeps when no stored row exists; ThetaW 70 matches the value the
    ''' Bsurr setter gives for any value other than 1.
    ''' </summary>
    Public Sub New(bs As Byte)
        MyBase.New(bs)
        mThetaW = 70
        protocollo = ""
        mCatGen = EnumCatGen.Telerisc
        mFpNren = 1.5
        mFpRen = 0
        etaRif = 0.97
        mIndCombust = 9
    End Sub


End Class

Public Class ClsSttSistST
    Inherits Leto.ClsSistema
    Private mP(12) As Double
    Private mThetaRef(12) As Double
    ''' <summary>
    ''' The initializer runs after the base constructor and before the body of New, so the reference
    ''' temperatures there use 40.
    ''' </summary>
    Private mThetaW As Double = 40
    Public X(12) As Double
    Public Y(12) As Double
    Private mVnom As Double
    Private mVbu As Double

    ''' <summary>
    ''' Indexed by month 1 to 12; index 0 is never set and reads 0.
    ''' </summary>
    Default Public ReadOnly Property ThetaRef(Index As Integer) As Double
        Get
            Return mThetaRef(Index)
        End Get
    End Property

    Property Vbu As Double
        Get
            Return mVbu
        End Get
        Set(value As Double)
            mVbu = value
        End Set
    End Property

    Property Vnom As Double
        Get
            Return mVnom
        End Get
        Set(value As Double)
            mVnom = value
        End Set
    End Property
    ''' <summary>
    ''' Sums monthly Qout and the matching days, heating days when mBservizio is 0 and calendar days
    ''' otherwise, then sets PhiPn to the average hourly output.
    ''' </summary>
    Public Sub CalcQoutTot()
        mQoutTot = 0
        Dim gg As Integer
        For m As Integer = 1 To 12
            mQoutTot += mQout(m)
            If mBservizio = 0 Then
                gg += Prog.Clima.Risc(m)
            Else
                gg += ZenvozoUtil.GiorniMese(m)
            End If
        Next
        ' For example, QoutTot 2400 over 100 days gives 2400/(100·24) = 1.
        mPhiPn = mQoutTot / (gg * 24)
    End Sub

    Public Sub New(bS As Byte)
        MyBase.New(bS)
        If mBservizio = 1 Then
            For m As Integer = 1 To 12
                ' With ThetaW 40, Tme 15 and a monthly Te of 10, ThetaRef = 11.6 + 47.2 + 57.9 −
                ' 13.2 = 103.5; for any other service, every month is fixed at 100.
                mThetaRef(m) = 11.6 + 1.18 * mThetaW + 3.86 * Prog.Clima.Tme - 1.32 * Prog.Clima.Mesi(m).Te
            Next
        Else
            For m As Integer = 1 To 12
                mThetaRef(m) = 100
            Next
        End If

    End Sub
End Class
