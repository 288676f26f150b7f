' Models a biomass generator on top of the base boiler class. It stores three extra values (base
' efficiency, storage flag, PhiPint) in the biomasse table through OleDb or SQLite, after the base
' class has done its own save or load. It derives the efficiency mEta as mEtaBase plus a
' correction read from the etaGnBM table. That table is keyed by generator type, the F factors and
' a bracketed load ratio. It also derives a share mQuota from type, service and storage flag. Most
' setters recompute one or both values at once, so whatever sets TipoGen, PhiPn or BaccInerz
' decides what EtaBase and Quota hold afterwards.
Imports zenvozo = torvemex.base

Public Class ClsBiomasse
    Inherits ClsCaldaia

#Region "Attributi"
    ''' <summary>
    ''' Starting efficiency to which CalcEta adds the table correction. It is written by the TipoGen
    ''' and PhiPn setters, by the EtaBase property and by Apri.
    ''' </summary>
    Private mEtaBase As Double
    ''' <summary>
    ''' A value of 1 forces mF1 to 1 in CalcEta and raises mQuota for types 1 and 2 in CalcQuota.
    ''' </summary>
    Private mBaccInerz As Byte
    ''' <summary>
    ''' Written only by CalcQuota, which only the BaccInerz and TipoGen setters call.
    ''' </summary>
    Private mQuota As Double
#End Region

#Region "Metodi Pubblici"
    ''' <summary>
    ''' Builds the base object for service bs, then sets the category and fixed factors; the two
    ''' factors mFPnren and mFPren sum to 1.
    ''' </summary>
    Public Sub New(ByVal bs As Byte)
        MyBase.New(bs)
        mcatGen = EnumCatGen.biomasse
        mIndCombust = 6
        mFPnren = 0.3
        mFPren = 0.7


    End Sub
    Public Overrides Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        ' The base save runs first with the extra argument 1. The biomass row is touched only when
        ' mTipoCalc is 1.
        Salva(cnn, IDimp, IDgen, 1)
        If mTipoCalc = 1 Then
            Dim cmd As OleDb.OleDbCommand
            cmd = New OleDb.OleDbCommand("UPDATE biomasse SET etaBase=?" & _
                                         ", bSerbInerz=?" & _
                                         ", PhiPint=?" & _
                                         " WHERE IDimp=?" & _
                                         " AND ID=?" & _
                                         " AND bServizio=?", cnn)
            ' OleDb binds ? placeholders by position, so these AddWithValue calls must stay in the
            ' same order as the placeholders in the SQL text.
            cmd.Parameters.AddWithValue("etaBase", mEtaBase)
            cmd.Parameters.AddWithValue("bSerbInerz", mBaccInerz)
            cmd.Parameters.AddWithValue("PhiPint", mPhiPint)
            cmd.Parameters.AddWithValue("IDimp", IDimp)
            cmd.Parameters.AddWithValue("ID", IDgen)
            cmd.Parameters.AddWithValue("bServizio", mBservizio)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    Public Overrides Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        Dim rec As OleDb.OleDbDataReader
        ' The base load runs before the check, so mTipoCalc and mBservizio hold whatever that load
        ' set when they are used below.
        Apri(cnn, IDimp, IDgen, 1)
        If mTipoCalc = 1 Then
            Dim cmd As New OleDb.OleDbCommand("SELECT * FROM biomasse " & _
                                                  "WHERE IDimp=?" & _
                                                  " AND ID  = ?" & _
                                                  " AND bServizio=?", cnn)
            cmd.Parameters.AddWithValue("IDimp", IDimp)
            cmd.Parameters.AddWithValue("ID", IDgen)
            cmd.Parameters.AddWithValue("bServizio", mBservizio)
            Try
                rec = cmd.ExecuteReader
            Catch ex As Exception
                cmd.CommandText = "SELECT * FROM biomasse " & _
                                                  "WHERE IDimp=?" & _
                                                  " AND ID=?" & _
                                                  " AND bServ =?"
                rec = cmd.ExecuteReader
            End Try
            Try
                ' With no matching row the three fields keep their current values, and only the
                ' first row is read. The fields are written directly, so neither CalcEta nor
                ' CalcQuota runs here.
                If rec.HasRows Then
                    rec.Read()
                    mEtaBase = rec.Item("etaBase")
                    mBaccInerz = rec.Item("bSerbInerz")
                    mPhiPint = rec.Item("PhiPint")
                End If
            Finally
                rec.Close()
            End Try
        End If
        ' Runs whether or not the biomass row was read.
        CalcQin()
    End Sub
    Public Overrides Sub Salva(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        Salva(cnn, IDimp, IDgen, 1)
        If mTipoCalc = 1 Then
            Dim cmd As SQLite.SQLiteCommand
            cmd = New SQLite.SQLiteCommand("UPDATE biomasse SET etaBase=@etaBase" & _
                                         ", bSerbInerz=@bSerbInerz" & _
                                         ", PhiPint=@PhiPint" & _
                                         " WHERE IDimp=@IDimp" & _
                                         " AND ID=@ID" & _
                                         " AND bServizio=@bServizio", cnn)
            ' Here the parameters are named, so their order does not have to match the SQL text as
            ' it does in the OleDb overload.
            cmd.Parameters.AddWithValue("@etaBase", mEtaBase)
            cmd.Parameters.AddWithValue("@bSerbInerz", mBaccInerz)
            cmd.Parameters.AddWithValue("@PhiPint", mPhiPint)
            cmd.Parameters.AddWithValue("@IDimp", IDimp)
            cmd.Parameters.AddWithValue("@ID", IDgen)
            cmd.Parameters.AddWithValue("@bServizio", mBservizio)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    Public Overrides Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        Dim rec As SQLite.SQLiteDataReader
        ' Mirrors the OleDb Apri, with the same retry on bServ and the same handling of a missing
        ' row.
        Apri(cnn, IDimp, IDgen, 1)
        If mTipoCalc = 1 Then
            Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM biomasse " & _
                                                  "WHERE IDimp=@IDimp" & _
                                                  " AND ID  = @ID" & _
                                                  " AND bServizio=@bServizio", cnn)
            cmd.Parameters.AddWithValue("@IDimp", IDimp)
            cmd.Parameters.AddWithValue("@ID", IDgen)
            cmd.Parameters.AddWithValue("@bServizio", mBservizio)
            Try
                rec = cmd.ExecuteReader
            Catch ex As Exception
                cmd.CommandText = "SELECT * FROM biomasse " & _
                                                  "WHERE IDimp=@IDimp" & _
                                                  " AND ID=@ID" & _
                                                  " AND bServ =@bServizio"
                rec = cmd.ExecuteReader
            End Try
            Try
                If rec.HasRows Then
                    rec.Read()
                    mEtaBase = rec.Item("etaBase")
                    mBaccInerz = rec.Item("bSerbInerz")
                    mPhiPint = rec.Item("PhiPint")
                End If
            Finally
                rec.Close()
            End Try
        End If
        CalcQin()
    End Sub

    ''' <summary>
    ''' Copies through property setters, so each F2 to F7, PhiPn and TipoGen assignment reruns
    ''' CalcEta, and TipoGen resets mEtaBase for the type. Condensing, multi-stage and modulation
    ''' fields are copied only when Bcond, Bmult or Bmod is 1. Otherwise the clone keeps the values
    ''' the constructor left.
    ''' </summary>
    Public Function Clone() As ClsBiomasse
        Dim bm As New ClsBiomasse(mBservizio)
        With bm
            .descr = descr
            .IndCombust = mIndCombust
            .Bservizio = mBservizio
            .PhiPn = mPhiPn
            .PhiPnTot = mPhiPnTot
            .Anno = mAnno
            .catasto = catasto
            .TipoCalc = mTipoCalc
            .TipoGen = mTipoGen
            .ThetaAcs = mThetaAcs
            .F2 = mF2
            .F3 = mF3
            .F4 = mF4
            .F5 = mF5
            .F6 = mF6
            .F7 = mF7
            .Dt = mdt
            .PhiProg = mPhiProg
            .BcalcPhiProg = mBcalcPhiProg
            .PhiPint = mPhiPint
            .EtaPn = mEtaPn
            .EtaPint = mEtaPint
            .PhiLP0 = mPhiLP0
            .WauxPn = mWauxPn
            .WauxPint = mWauxPint
            .WauxP0 = mWauxP0
            .TipoAria = mTipoAria
            .TipoCam = mTipoCam
            .Bubic = mBubic
            .IndMgn = mIndMgn
            .BcircPerm = mBcircPerm
            .IndIsol = mIndIsol
            .P1chOn = mP1chOn
            .P1chOff = mP1chOff
            .P1gnEnv = mP1gnEnv
            .KgnEnv = mKgnEnv
            .Wbr = mWbr
            .Waf = mWaf
            .Bmult = mBmult
            .Bcond = mBcond
            If .Bcond = 1 Then
                .HUMair = mHUMair
                .HUMfl = mHUMfl
                .BetaPn = mBetaPn
                .DeltaThetaWfl = mDeltaThetaWfl
                .O2flDry = mO2flDry
                If .Bmult = 1 Then
                    .BmodGas = mBmodGas
                    .BetaPmin = mBetaPmin
                    .DeltaThetaWflmin = mDeltaThetaWflMin
                    .O2flDryMin = mO2flDryMin
                End If
            End If
            If .Bmult = 1 Then
                .Brisc = mBrisc
                .PhiCnMin = mPhiCnMin
                .P1chOnMin = mP1chOnMin
                .WbrMin = mWbrMin
            End If
            .Bmod = mBmod
            If .Bmod = 1 Then
                .TipoMod = mTipoMod
                .Nt = mNt
                .PhiMaxMod = mPhiMaxMod
                .PhiMinMod = mPhiMinMod
            End If
            Dim i As Integer
            ' Monthly arrays are indexed 1 to 12, and index 0 is not copied.
            For i = 1 To 12
                .ThetaWavg(i) = mThetaWavg(i)
                .ThetaWr(i) = mThetaWr(i)
                .QWout(i) = mQWout(i)
            Next
        End With
        ' Assigned after the With block so the source's base efficiency overwrites whatever the
        ' TipoGen and PhiPn setters computed. BaccInerz is set last, and its setter then
        ' recomputes mEta and mQuota.
        bm.EtaBase = mEtaBase
        bm.BaccInerz = mBaccInerz
        Return bm
    End Function
#End Region

#Region "Proprietà Pubbliche"
    ''' <summary>
    ''' Has no setter. The value changes only when BaccInerz or TipoGen is assigned.
    ''' </summary>
    Public ReadOnly Property Quota() As Double
        Get
            Return mQuota
        End Get
    End Property
    Public Property BaccInerz() As Byte
        Get
            Return mBaccInerz
        End Get
        Set(ByVal value As Byte)
            mBaccInerz = value
            CalcEta()
            CalcQuota()
        End Set
    End Property
    Public Overrides Property F2() As Byte
        Get
            Return MyBase.F2
        End Get
        Set(ByVal Value As Byte)
            mF2 = Value
            CalcEta()
        End Set
    End Property
    Public Overrides Property F3() As Byte
        Get
            Return MyBase.F3
        End Get
        Set(ByVal Value As Byte)
            mF3 = Value
            CalcEta()
        End Set
    End Property
    Public Overrides Property F4() As Byte
        Get
            Return MyBase.F4
        End Get
        Set(ByVal Value As Byte)
            mF4 = Value
            CalcEta()
        End Set
    End Property
    Public Overrides Property F5() As Byte
        Get
            Return MyBase.F5
        End Get
        Set(ByVal Value As Byte)
            mF5 = Value
            CalcEta()
        End Set
    End Property
    Public Overrides Property F6() As Byte
        Get
            Return MyBase.F6
        End Get
        Set(ByVal Value As Byte)
            mF6 = Value
            CalcEta()
        End Set
    End Property
    Public Overrides Property F7() As Byte
        Get
            Return MyBase.F7
        End Get
        Set(ByVal Value As Byte)
            mF7 = Value
            CalcEta()
        End Set
    End Property
    Public Overrides Property PhiPn() As Double
        Get
            Return MyBase.PhiPn
        End Get
        Set(ByVal value As Double)
            ' For type 2 only, the base efficiency depends on output: 0.47 + 0.06·log10(PhiPn).
            ' For example, PhiPn = 100 gives 0.47 + 0.06·2 = 0.59. A zero or negative PhiPn skips
            ' the log term and leaves 0.47.
            MyBase.PhiPn = value
            If mTipoGen = 2 Then      'Caldaia a legna
                mEtaBase = 0.47
                If mPhiPn > 0 Then
                    mEtaBase += 0.06 * Math.Log10(mPhiPn)
                End If
            End If
            CalcEta()
        End Set
    End Property
    Public Overrides Property TipoGen() As Byte
        Get
            Return MyBase.TipoGen
        End Get
        Set(ByVal value As Byte)
            ' Replaces any EtaBase set earlier with the value for the new type. Types outside 1 to
            ' 6 leave mEtaBase unchanged. Type 2 uses the current PhiPn, so setting PhiPn first
            ' matters.
            MyBase.TipoGen = value
            Select Case mTipoGen
                Case 1, 5   'Caldaia a pellets o analoga
                    mEtaBase = 0.5
                Case 2      'Caldaia a legna
                    mEtaBase = 0.47
                    If mPhiPn > 0 Then
                        mEtaBase += 0.06 * Math.Log10(mPhiPn)
                    End If
                Case 3, 4, 6   'Stufa a pellets
                    mEtaBase = 0.75
            End Select
            CalcEta()
            CalcQuota()
        End Set
    End Property
    Public Property EtaBase() As Double
        Get
            Return mEtaBase
        End Get
        Set(ByVal value As Double)
            ' Recomputes mEta only. mQuota does not depend on the base efficiency.
            mEtaBase = value
            CalcEta()
        End Set
    End Property
#End Region

#Region "Metodi privati"
    Private Sub CalcQuota()
        ' Types not listed, 0 among them, leave mQuota unchanged. For types 1 and 2 the share
        ' depends on service and storage. For example, type 2 for heating with BaccInerz = 1 gives
        ' 0.75, and type 2 for acs gives 0.5 whatever the flag.
        Select Case mTipoGen
            Case 1        'Caldaia a pellets
                If mBservizio = enumServ.acs Then
                    mQuota = 0.5
                Else
                    If mBaccInerz = 1 Then
                        mQuota = 0.55
                    Else
                        mQuota = 0.4
                    End If
                End If
            Case 2      'Caldaia a legna
                If mBservizio = enumServ.acs Then
                    mQuota = 0.5
                Else
                    If mBaccInerz = 1 Then
                        mQuota = 0.75
                    Else
                        mQuota = 0.65
                    End If
                End If
            Case 3, 4      'Stufa a pellets
                mQuota = 0.9
            Case 5      'Caldaia a pellets automatizzata
                mQuota = 0.3
            Case 6      'Stufe canalizzabili a pellets
                mQuota = 0.5
        End Select

    End Sub
    Protected Overrides Sub CalcEta()
        Dim sel As String
        Dim selCum As String
        Dim f1 As Double
        Dim f1Alt As Double
        ' Does nothing unless mTipoCalc is 1, so mEta keeps its previous value.
        If mTipoCalc <> 1 Then
            Return
        End If
        If mTipoGen = 0 Then
            mEta = 0
        Else
            ' Both queries start the same. They differ only if the two F1 bracket bounds differ,
            ' which is how a single or double lookup is decided below.
            sel = "SELECT DeltaEta FROM etaGnBM WHERE tipo = " & mTipoGen
            selCum = "SELECT DeltaEta FROM etaGnBM WHERE tipo = " & mTipoGen
            mPhiGnAvg = mQoutTot / (24 * Prog.Clima.Drisc)
            ' When BcalcPhiProg is 1, the design output is derived from the average load: total
            ' output over 24 times Drisc, divided by the climate FC.
            If mBcalcPhiProg = 1 Then
                mPhiProg = mPhiGnAvg / Prog.Clima.FC
            End If
            ' mF1 is forced to 1 with storage, for acs service, or when mPhiProg is not positive.
            ' Otherwise it is PhiPn / PhiProg. For example, 30 / 12 gives 2.5.
            If mBaccInerz = 1 Then
                mF1 = 1
            ElseIf mBservizio = enumServ.acs Then
                mF1 = 1
            ElseIf mPhiProg > 0 Then
                mF1 = mPhiPn / mPhiProg
            Else
                mF1 = 1
            End If

            ' Select Case takes the first matching range, so a boundary value such as 1 or 2 falls
            ' in the lower bracket. For types 1 and 2, mF1 = 2.5 gives f1 = 2 and f1Alt = 4.
            ' Values above the last bound, and negative ones, go to Case Else, and both bounds
            ' become the top value. Each type filters on its own set of F columns.
            Select Case mTipoGen
                Case 1, 5  'Caldaia a pellets
                    Select Case mF1
                        Case 0 To 1
                            f1 = 1
                            f1Alt = 1
                        Case 1 To 2
                            f1 = 1
                            f1Alt = 2
                        Case 2 To 4
                            f1 = 2
                            f1Alt = 4
                        Case Else
                            f1 = 4
                            f1Alt = 4
                    End Select
                    sel &= " AND F1 = " & f1 & " AND F3 = " & mF3
                    selCum &= " AND F1 = " & f1Alt & " AND F3 = " & mF3

                Case 2  'Caldaia a legna
                    Select Case mF1
                        Case 0 To 1
                            f1 = 1
                            f1Alt = 1
                        Case 1 To 2
                            f1 = 1
                            f1Alt = 2
                        Case 2 To 4
                            f1 = 2
                            f1Alt = 4
                        Case Else
                            f1 = 4
                            f1Alt = 4
                    End Select
                    sel &= " AND F1 = " & f1 & " AND F2 = " & mF2 & " AND F3 = " & mF3 & " AND F4 = " & mF4
                    selCum &= " AND F1 = " & f1Alt & " AND F2 = " & mF2 & " AND F3 = " & mF3 & " AND F4 = " & mF4

                Case 3  'Stufa a pellets
                    Select Case mF1
                        Case 0 To 1
                            f1 = 1
                            f1Alt = 1
                        Case 1 To 1.5
                            f1 = 1
                            f1Alt = 1.5
                        Case 1.5 To 2
                            f1 = 1.5
                            f1Alt = 2
                        Case Else
                            f1 = 2
                            f1Alt = 2
                    End Select
                    ' Types 3, 4 and 6 can give the non-integer bound 1.5, and its text passes
                    ' through VirgPunto before it goes into the SQL.
                    sel &= " AND F1 = " & zenvozo.ZenvozoUtil.VirgPunto(f1.ToString) & " AND F2 = " & mF2 & " AND F4 = " & mF4 & " AND F5 = " & mF5 & " AND F6 = " & mF6
                    selCum &= " AND F1 = " & zenvozo.ZenvozoUtil.VirgPunto(f1Alt.ToString) & " AND F2 = " & mF2 & " AND F4 = " & mF4 & " AND F5 = " & mF5 & " AND F6 = " & mF6

                Case 4  'Stufa a pellets
                    Select Case mF1
                        Case 0 To 1
                            f1 = 1
                            f1Alt = 1
                        Case 1 To 1.5
                            f1 = 1
                            f1Alt = 1.5
                        Case 1.5 To 2
                            f1 = 1.5
                            f1Alt = 2
                        Case Else
                            f1 = 2
                            f1Alt = 2
                    End Select
                    sel &= " AND F1 = " & zenvozo.ZenvozoUtil.VirgPunto(f1.ToString) & " AND F2 = " & mF2 & " AND F5 = " & mF5 & " AND F6 = " & mF6 & " AND F7 = " & mF7
                    selCum &= " AND F1 = " & zenvozo.ZenvozoUtil.VirgPunto(f1Alt.ToString) & " AND F2 = " & mF2 & " AND F5 = " & mF5 & " AND F6 = " & mF6 & " AND F7 = " & mF7
                Case 6  'Stufa canalizzabile
                    Select Case mF1
                        Case 0 To 1
                            f1 = 1
                            f1Alt = 1
                        Case 1 To 1.5
                            f1 = 1
                            f1Alt = 1.5
                        Case 1.5 To 2
                            f1 = 1.5
                            f1Alt = 2
                        Case Else
                            f1 = 2
                            f1Alt = 2
                    End Select
                    sel &= " AND F1 = " & zenvozo.ZenvozoUtil.VirgPunto(f1.ToString)
                    selCum &= " AND F1 = " & zenvozo.ZenvozoUtil.VirgPunto(f1Alt.ToString)


            End Select
            ' Always queries through connLeto with OleDb, whichever connection Apri or Salva used.
            ' A type with no branch here has no F filters, so sel equals selCum.
            Dim cmd As New OleDb.OleDbCommand(sel, connLeto)
            Dim deltaEta As Double
            deltaEta = cmd.ExecuteScalar

            ' Equal strings mean mF1 sits on a single bound, for example type 3 with mF1 = 2.5
            ' giving f1 = f1Alt = 2. Then one table value is used. Otherwise the second value is
            ' fetched, and Interp is given mF1, both bounds and both values. Its result, times
            ' 0.01, is added to mEtaBase.
            If selCum = sel Then
                mEta = mEtaBase + 0.01 * deltaEta
            Else
                cmd.CommandText = selCum
                Dim deltaetaAlt As Double
                deltaetaAlt = cmd.ExecuteScalar
                mEta = mEtaBase + 0.01 * zenvozo.ZenvozoUtil.Interp(mF1, f1, f1Alt, deltaEta, deltaetaAlt)
            End If

        End If
    End Sub
#End Region

End Class
