' Models one storage tank: it stores and reloads its settings in the accum table, keyed by plant,
' tank ID and service, and computes monthly standing losses. A load fills the fields, runs
' calcKboll for the loss coefficient, takes Btr from the linked unheated zone, fills the monthly
' ambient temperatures with calcThetaA and finally runs calcQl. That order matters because each
' step reads the previous one's result. Property setters recompute Kboll or the ambient
' temperatures but never the losses, so calcQl must run again after any change. Shared project
' state is read from Prog.Clima and Prog.edif.
Imports torvemex.base.ZenvozoUtil

Public Class ClsSerbatoio
    Public descr As String
    Private mSs As Double '[l]
    Private mDs As Double 'm coeff modifica Ks proporzionale a Ds [mm]
    Private mLambdaS As Double 'm coeff modifica KS proporzionale a spessore
    Private mBcalcKboll As Byte
    Private mQtest As Double
    Private mThetaTestS As Double
    Private mThetaTestA As Double
    Private mKboll As Double 'm
    Private mThetaS As Double
    Private mBubic As Byte
    ''' <summary>
    ''' Btr starts at 1 and is only replaced when IDnonRisc points to an existing zone.
    ''' </summary>
    Private mBtr As Double = 1.0R
    Private mIDnonRisc As Integer
    ''' <summary>
    ''' Monthly arrays are indexed 1 to 12; index 0 stays unused.
    ''' </summary>
    Private mThetaA(12) As Double

    Public bSempl As Byte

    Private mIndVol As Byte
    Private mFs As Double
    Private mFrh As Double
    Private mBservizio As Byte
    ''' <summary>
    ''' Active days per month, set from outside; a month with 0 days gives 0 loss.
    ''' </summary>
    Private mGiorniAtt(12) As Integer
    'Variabili calcolate
    Private mQl(12) As Double
    Private mQlTot As Double
    Private mQlrh(12) As Double
    Private mQlrhTot As Double

    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, IDimp As Integer, IDserb As Integer, BaccAssente As Byte)
        ' If the DELETE throws, the table is taken to be missing and is created. Errors from
        ' CreaTabella are swallowed, so a different failure surfaces at the INSERT below.
        Dim cmd As New OleDb.OleDbCommand("DELETE FROM accum WHERE IDimp=" & IDimp & " AND ID=" & IDserb & " AND bServizio=" & mBservizio, cnn)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try
        ' Numbers are placed in the SQL text after passing through VirgPunto. descr goes in as the
        ' one positional ? parameter, with Nothing stored as an empty string.
        cmd.CommandText = "INSERT INTO accum (IDimp, ID, descr, bServizio, bCalcKboll, Kboll, thetaS, bUbic) " & _
        "VALUES (" & IDimp & "," & IDserb & ", ?, " & mBservizio & ", " & mBcalcKboll & ", " & VirgPunto(mKboll.ToString) & ", " & _
        VirgPunto(mThetaS.ToString) & ", " & mBubic & ")"
        cmd.Parameters.AddWithValue("@descr", If(descr, String.Empty))
        cmd.ExecuteNonQuery()
        ' Parameters are cleared because the following statements have no placeholders and reuse
        ' the same command.
        cmd.Parameters.Clear()
        cmd.CommandText = "UPDATE accum SET IDnonRisc=" & mIDnonRisc.ToString & " WHERE IDimp=" & IDimp & " AND ID=" & IDserb & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()
        ' The Ss, ds and lambdaS columns are shared: mode 1 stores the geometry values there, mode
        ' 2 stores the test values, and Apri reads them back by the same mode. Modes 0 and 3 rely
        ' on the Kboll column alone.
        Select Case mBcalcKboll
            Case 1
                cmd.CommandText = "UPDATE accum SET Ss=" & VirgPunto(mSs.ToString) & ", ds=" & VirgPunto(mDs.ToString) & ", lambdaS= " & VirgPunto(mLambdaS.ToString) & _
                 " WHERE IDimp=" & IDimp & " AND ID=" & IDserb & " AND bServizio=" & mBservizio
                cmd.ExecuteNonQuery()
            Case 2
                cmd.CommandText = "UPDATE accum SET Ss=" & VirgPunto(mQtest.ToString) & ", ds=" & VirgPunto(mThetaTestS.ToString) & ", lambdaS= " & VirgPunto(mThetaTestA.ToString) & _
                 " WHERE IDimp=" & IDimp & " AND ID=" & IDserb & " AND bServizio=" & mBservizio
                cmd.ExecuteNonQuery()
        End Select
        ' A tank saved under an absent accumulator is stored with mode 3; on load, mode 3 reads
        ' Kboll just as mode 0 does.
        If BaccAssente = 1 Then
            cmd.CommandText = "UPDATE accum SET bCalcKboll=3 WHERE IDimp=" & IDimp & " AND ID=" & IDserb & " AND bServizio=" & mBservizio
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Reads the current row of a reader the caller has already positioned. Unlike the other Apri,
    ''' it does not turn mode 3 back into 0 or flag the accumulator.
    ''' </summary>
    Public Sub Apri(ByRef dr As OleDb.OleDbDataReader)
        descr = dr("descr").ToString
        mBcalcKboll = CType(dr("bCalcKboll"), Byte)
        Select Case mBcalcKboll
            Case 0, 3
                mKboll = CType(dr("Kboll"), Double)
            Case 1
                mSs = CType(dr("Ss"), Double)
                mDs = CType(dr("ds"), Double)
                mLambdaS = CType(dr("lambdaS"), Double)
            Case 2
                mQtest = CType(dr("Ss"), Double)
                mThetaTestS = CType(dr("ds"), Double)
                mThetaTestA = CType(dr("lambdaS"), Double)
        End Select
        mThetaS = CType(dr("thetaS"), Double)
        mBubic = CType(dr("bUbic"), Byte)
        ' The IDnonRisc column may be missing from the table; any read error is ignored and the
        ' field keeps its prior value.
        Try
            mIDnonRisc = CType(dr("IDnonRisc"), Integer)
        Catch ex As Exception

        End Try
        If bUbic = 3 Then
            mFrh = 1.0R
        Else
            mFrh = 0.0R
        End If
        calcKboll()
        ' IDnonRisc is 1-based into zoneU: a value of 2 reads zoneU(1).Btr after CalcBtr
        ' recomputes it. A value of 0 or out of range is reset to 0 and leaves Btr as it was.
        If mIDnonRisc > 0 And mIDnonRisc <= Prog.edif.zoneU.Count Then
            Prog.edif.CalcBtr(mIDnonRisc - 1)
            mBtr = Prog.edif.zoneU(mIDnonRisc - 1).Btr
        Else
            mIDnonRisc = 0
        End If
        calcThetaA()
        calcQl()
    End Sub
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, IDimp As Integer, IDserb As Integer)
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM accum WHERE IDimp=" & IDimp & " AND ID=" & IDserb & " AND bServizio=" & mBservizio, cnn)
        Dim dr As OleDb.OleDbDataReader
        dr = cmd.ExecuteReader
        ' With no matching row, the fields keep their constructor defaults, but the derived values
        ' below are still computed.
        If dr.HasRows Then
            dr.Read()
            descr = dr("descr").ToString
            mBcalcKboll = CType(dr("bCalcKboll"), Byte)
            Select Case mBcalcKboll
                Case 0, 3
                    mKboll = CType(dr("Kboll"), Double)
                Case 1
                    mSs = CType(dr("Ss"), Double)
                    mDs = CType(dr("ds"), Double)
                    mLambdaS = CType(dr("lambdaS"), Double)
                Case 2
                    mQtest = CType(dr("Ss"), Double)
                    mThetaTestS = CType(dr("ds"), Double)
                    mThetaTestA = CType(dr("lambdaS"), Double)
            End Select
            mThetaS = CType(dr("thetaS"), Double)
            mBubic = CType(dr("bUbic"), Byte)
            Try
                mIDnonRisc = CType(dr("IDnonRisc"), Integer)
            Catch ex As Exception

            End Try
        End If
        dr.Close()
        If bUbic = 3 Then
            mFrh = 1.0R
        Else
            mFrh = 0.0R
        End If
        calcKboll()
        If mIDnonRisc > 0 And mIDnonRisc <= Prog.edif.zoneU.Count Then
            Prog.edif.CalcBtr(mIDnonRisc - 1)
            mBtr = Prog.edif.zoneU(mIDnonRisc - 1).Btr
        Else
            mIDnonRisc = 0
        End If
        calcThetaA()
        'modifica 2.7.8 tabella C.5
        If mBservizio = 1 AndAlso mBcalcKboll = 3 Then
            mBcalcKboll = 0
            Prog.edif.impAcs(IDimp - 1).accumulo.Bassente = 1
        End If

        calcQl()
    End Sub

    ''' <summary>
    ''' The CREATE error is ignored, so an already existing table doesn't stop the save.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim com As String = "CREATE TABLE accum (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        descr TEXT,
        bServizio BYTE DEFAULT 0,
        bCalcKboll BYTE DEFAULT 0,
        Ss DOUBLE DEFAULT 0,
        ds DOUBLE DEFAULT 0,
        lambdaS DOUBLE DEFAULT 0,
        Kboll DOUBLE DEFAULT 0,
        thetaS DOUBLE DEFAULT 0,
        bUbic BYTE DEFAULT 0,
        IDnonRisc INTEGER DEFAULT 0)"
        Dim cmd As New OleDb.OleDbCommand(com, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Setters run in this order on purpose: BcalcKboll comes first so the Ss, Ds, LambdaS and test
    ''' setters can recompute Kboll, then Kboll is copied directly over that result. bUbic, bTr and
    ''' IDnonRisc each rebuild thetaA from the climate. Ql and Qlrh are not copied;
    ''' ClsAccumulo.CalcQin rebuilds them through calcQl.
    ''' </summary>
    Public Function Clone() As ClsSerbatoio
        Dim Clon As New ClsSerbatoio(mBservizio)
        With Clon
            .descr = descr
            .BcalcKboll = mBcalcKboll
            .Ss = mSs
            .Ds = mDs
            .LambdaS = mLambdaS
            .Qtest = mQtest
            .thetaTestS = mThetaTestS
            .thetaTestA = mThetaTestA
            .Kboll = mKboll
            .thetaS = mThetaS
            .bUbic = mBubic
            .bTr = mBtr
            .IDnonRisc = mIDnonRisc
            .indVol = mIndVol
            For i As Integer = 1 To 12
                .giorniAtt(i) = mGiorniAtt(i)
            Next
        End With
        Return Clon
    End Function
    Public Property Qtest As Double
        Get
            Return mQtest
        End Get
        Set(value As Double)
            mQtest = value
            calcKboll()
        End Set
    End Property
    Public Property thetaTestS As Double
        Get
            Return mThetaTestS
        End Get
        Set(value As Double)
            mThetaTestS = value
            calcKboll()
        End Set
    End Property
    Public Property thetaTestA As Double
        Get
            Return mThetaTestA
        End Get
        Set(value As Double)
            mThetaTestA = value
            calcKboll()
        End Set
    End Property
    Public Property bServizio As Byte
        Get
            Return mBservizio
        End Get
        Set(value As Byte)
            mBservizio = value
        End Set
    End Property
    Public Property BcalcKboll As Byte
        Get
            Return mBcalcKboll
        End Get
        Set(value As Byte)
            mBcalcKboll = value
            ' Setting mode 0 keeps the current Kboll, and mode 3 also leaves it, since calcKboll
            ' only acts on modes 1 and 2.
            If mBcalcKboll > 0 Then
                calcKboll()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mode 1 example: Ss 2, LambdaS 0.04 and Ds 0.05 give 2·0.04/0.05 = 1.6. Mode 2 example: Qtest
    ''' 1.2, thetaTestS 65 and thetaTestA 20 give 1.2/(0.024·45) ≈ 1.11. A zero or negative
    ''' denominator sets Kboll to 0 instead of dividing.
    ''' </summary>
    Private Sub calcKboll()
        If BcalcKboll = 1 Then
            If mDs > 0.0R Then
                mKboll = mSs * mLambdaS / mDs
            Else
                mKboll = 0
            End If
        ElseIf BcalcKboll = 2 Then
            If mThetaTestS - mThetaTestA > 0.0R Then
                mKboll = mQtest / (0.024 * (mThetaTestS - mThetaTestA))
            Else
                mKboll = 0.0R
            End If
        End If
    End Sub

    Public Sub calcQl()

        mQlTot = 0.0R
        mQlrhTot = 0.0R
        For i As Integer = 1 To 12
            ' For service 3 the sign is flipped (ambient minus tank); otherwise a loss is positive
            ' when the tank is warmer. Example: Kboll 1.5, thetaS 60, thetaA 20 and 30 days give
            ' 1.5·40·0.024·30 = 43.2.
            If mBservizio = 3 Then
                mQl(i) = mKboll * (mThetaA(i) - mThetaS) * 0.024 * mGiorniAtt(i)
                ' Frh is 1 only for bUbic 3, so Qlrh is either the whole loss or 0.
                mQlrh(i) = mKboll * (mThetaA(i) - mThetaS) * 0.024 * mGiorniAtt(i) * mFrh
            Else
                mQl(i) = mKboll * (mThetaS - mThetaA(i)) * 0.024 * mGiorniAtt(i)
                mQlrh(i) = mKboll * (mThetaS - mThetaA(i)) * 0.024 * mGiorniAtt(i) * mFrh
            End If
            mQlTot += mQl(i)
            mQlrhTot += mQlrh(i)
        Next

    End Sub
    Public ReadOnly Property Frh As Double
        Get
            Return mFrh
        End Get
    End Property
    Default Public ReadOnly Property Ql(Index As Integer) As Double
        Get
            Return mQl(Index)
        End Get
    End Property
    Public ReadOnly Property QlTot As Double
        Get
            Return mQlTot
        End Get
    End Property
    Public ReadOnly Property Qlrh(Index As Integer) As Double
        Get
            Return mQlrh(Index)
        End Get
    End Property
    Public ReadOnly Property QlrhTot As Double
        Get
            Return mQlrhTot
        End Get
    End Property
    Public ReadOnly Property fs As Double
        Get
            Return mFs
        End Get
    End Property
    Public Property indVol As Byte
        Get
            Return mIndVol
        End Get
        Set(value As Byte)
            mIndVol = value
            ' Values 1 to 5 pick fs from this table; any other value gives 0.
            Select Case mIndVol
                Case 1
                    mFs = 0.03
                Case 2
                    mFs = 0.06
                Case 3
                    mFs = 0.12
                Case 4
                    mFs = 0.5
                Case 5
                    mFs = 0.9
                Case Else
                    mFs = 0
            End Select
        End Set
    End Property

    Public Property Ss As Double
        Get
            Return mSs
        End Get
        Set(value As Double)
            mSs = value
            If mBcalcKboll = 1 Then
                calcKboll()
            End If
        End Set
    End Property
    Public Property bTr As Double
        Get
            Return mBtr
        End Get
        Set(value As Double)
            mBtr = value
            calcThetaA()
        End Set
    End Property

    Public Property IDnonRisc As Integer
        Get
            Return mIDnonRisc
        End Get
        Set(value As Integer)
            mIDnonRisc = value
            calcThetaA()
        End Set
    End Property
    Public Property bUbic As Byte
        Get
            Return mBubic
        End Get
        Set(value As Byte)
            mBubic = value
            calcThetaA()
            ' Frh follows the location: 1 only for bUbic 3, otherwise 0. It is set after
            ' calcThetaA, which does not read it.
            If bUbic = 3 Then
                mFrh = 1.0R
            Else
                mFrh = 0.0R
            End If
        End Set
    End Property
    Private Sub calcThetaA()
        ' Any bUbic outside 1 to 4 leaves thetaA unchanged.
        Select Case mBubic
            Case 1 'Esterno
                For i As Integer = 1 To 12
                    mThetaA(i) = Prog.Clima.Mesi(i).Te
                Next
            Case 2 'cantine
                For i As Integer = 1 To 12
                    mThetaA(i) = Prog.Clima.Mesi(i).Te + 5.0R
                Next
            Case 3 'Risc Di applicazione della temperatura interna
                For i As Integer = 1 To 12
                    If Prog.Clima.Risc(i) > 0 Then
                        mThetaA(i) = Prog.Clima.Tint
                    Else
                        mThetaA(i) = Prog.Clima.TintE
                    End If
                Next
            Case 4 'calcolato
                ' Example: Tint 20, Te 5 and Btr 0.6 give 20 − 0.6·15 = 11; service 3 uses TintE
                ' in place of Tint.
                For i As Integer = 1 To 12
                    If mBservizio = 3 Then
                        mThetaA(i) = Prog.Clima.TintE - mBtr * (Prog.Clima.TintE - Prog.Clima.Mesi(i).Te)
                    Else
                        mThetaA(i) = Prog.Clima.Tint - mBtr * (Prog.Clima.Tint - Prog.Clima.Mesi(i).Te)
                    End If
                Next
        End Select
    End Sub
    Public Property thetaA(Index As Integer) As Double
        Get
            Return mThetaA(Index)
        End Get
        Set(value As Double)
            mThetaA(Index) = value
        End Set
    End Property

    Public Property thetaS As Double
        Get
            Return mThetaS
        End Get
        Set(value As Double)
            mThetaS = value
        End Set
    End Property
    Public Property Kboll As Double
        Get
            Return mKboll
        End Get
        Set(value As Double)
            mKboll = value
        End Set
    End Property
    Public Property Ds As Double
        Get
            Return mDs
        End Get
        Set(value As Double)
            mDs = value
            If mBcalcKboll = 1 Then
                calcKboll()
            End If
        End Set
    End Property
    Public Property LambdaS As Double
        Get
            Return mLambdaS
        End Get
        Set(value As Double)
            mLambdaS = value
            If mBcalcKboll = 1 Then
                calcKboll()
            End If
        End Set
    End Property
    Public Property giorniAtt(Index As Integer) As Integer
        Get
            Return mGiorniAtt(Index)
        End Get
        Set(value As Integer)
            mGiorniAtt(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' Service 3 starts in mode 1 with Ss, Ds and LambdaS at 0, so Kboll stays 0 until they are
    ''' set; other services start with thetaS 60.
    ''' </summary>
    Public Sub New(bs As Byte)
        mBservizio = bs
        If mBservizio <> 3 Then
            mThetaS = 60
        Else
            mBcalcKboll = 1 'Valori di sperimentazione
        End If
    End Sub
End Class
