' Models a biomass heat generator on top of ClsCaldaia: it stores extra columns in table biomasse
' and keeps an efficiency mEta that depends on the generator type and the load factors. mEta is
' mEtaBase plus 0.01 times a DeltaEta read from table etaGnBM. That DeltaEta is interpolated
' between two bracket values of the load ratio F1. Setters of F2–F7, PhiPn, TipoGen, EtaBase and
' BaccInerz all call CalcEta, so the efficiency follows every edit. Apri and Salva first run the
' matching ClsCaldaia overload and then read or write the biomasse row, for both OleDb and SQLite
' connections.
Imports torvemex.base.ZenvozoUtil

Public Class ClsBiomasse
    Inherits ClsCaldaia
    ''' <summary>
    ''' Base efficiency before the etaGnBM correction. The TipoGen and PhiPn setters overwrite it,
    ''' and Apri or the EtaBase property can replace it afterwards.
    ''' </summary>
    Private mEtaBase As Double
    ''' <summary>
    ''' Flag compared only against 1. Setting it to 1 forces F1 = 1 in CalcEta and selects the
    ''' higher quota values in CalcQuota.
    ''' </summary>
    Private mBaccInerz As Byte
    ''' <summary>
    ''' Written only by CalcQuota, so it keeps its old value when TipoGen falls outside cases 1 to
    ''' 6.
    ''' </summary>
    Private mQuota As Double

    Overrides Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        ' The shared ClsCaldaia row is saved first through the four-argument overload. The
        ' biomasse row is then updated with the same IDimp, IDgen and mBservizio keys.
        Salva(cnn, IDimp, IDgen, 1)
        ' Type-specific columns are persisted only when mTipoCalc is 1, matching the only case in
        ' which CalcEta uses them.
        If mTipoCalc = 1 Then
            'salvo i dati specifici
            Dim cmdCaldaia As New OleDb.OleDbCommand("UPDATE biomasse SET etaBase=" & VirgPunto(mEtaBase.ToString) & ", bSerbInerz=" & mBaccInerz & ", PhiPint=" & VirgPunto(mPhiPint.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
            cmdCaldaia.ExecuteNonQuery()
        End If
    End Sub
    Overrides Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        ' The base fields, including mTipoCalc and mBservizio, must be loaded first, because the
        ' query below filters on mBservizio.
        Apri(cnn, IDimp, IDgen, 1)
        If mTipoCalc = 1 Then
            Dim cmd As New OleDb.OleDbCommand("SELECT * FROM biomasse WHERE IDimp=" & IDimp & " AND ID  = " & IDgen & " AND bServizio=" & mBservizio, cnn)
            Dim DR As OleDb.OleDbDataReader
            Try 'serve per caricare dati dalla versione 4.2.1 alla 4.3
                DR = cmd.ExecuteReader
            Catch ex As Exception
                ' If the query on column bServizio throws, it is retried on a column named bServ.
                ' A second failure propagates to the caller.
                cmd.CommandText = "SELECT * FROM biomasse WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
                DR = cmd.ExecuteReader
            End Try

            Try
                ' When no row matches, mEtaBase, mBaccInerz and mPhiPint keep whatever values they
                ' had before the call.
                If DR.HasRows Then
                    DR.Read()
                    mEtaBase = DR("etaBase")
                    mBaccInerz = DR("bSerbInerz")
                    mPhiPint = DR("PhiPint")
                End If
            Finally
                DR.Close()
            End Try
        End If
        ' Runs even when mTipoCalc is not 1, so the loaded base data is always followed by
        ' CalcQin.
        CalcQin()
    End Sub
    Overrides Sub Salva(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        ' Same sequence as the OleDb overload: base save, then the biomasse update only for
        ' mTipoCalc 1.
        Salva(cnn, IDimp, IDgen, 1)
        If mTipoCalc = 1 Then
            'salvo i dati specifici
            Dim cmdCaldaia As New SQLite.SQLiteCommand("UPDATE biomasse SET etaBase=" & VirgPunto(mEtaBase.ToString) & ", bSerbInerz=" & mBaccInerz & ", PhiPint=" & VirgPunto(mPhiPint.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
            cmdCaldaia.ExecuteNonQuery()
        End If
    End Sub
    Overrides Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        Apri(cnn, IDimp, IDgen, 1)
        If mTipoCalc = 1 Then
            Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM biomasse WHERE IDimp=" & IDimp & " AND ID  = " & IDgen & " AND bServizio=" & mBservizio, cnn)
            Dim DR As SQLite.SQLiteDataReader
            Try 'serve per caricare dati dalla versione 4.2.1 alla 4.3
                DR = cmd.ExecuteReader
            Catch ex As Exception
                ' Same column fallback as the OleDb version. The reader is closed in the Finally
                ' block below whether or not a row is read.
                cmd.CommandText = "SELECT * FROM biomasse WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
                DR = cmd.ExecuteReader
            End Try

            Try
                If DR.HasRows Then
                    DR.Read()
                    mEtaBase = DR("etaBase")
                    mBaccInerz = DR("bSerbInerz")
                    mPhiPint = DR("PhiPint")
                End If
            Finally
                DR.Close()
            End Try
        End If
        ' Called after the reader is closed, on both the loaded and the default path.
        CalcQin()
    End Sub

    ''' <summary>
    ''' Copies the state through property setters, and several of them run CalcEta as they go. The
    ''' TipoGen setter also rewrites mEtaBase from the type, so EtaBase is assigned after it to
    ''' restore the source's value, and BaccInerz last to recompute the quota.
    ''' </summary>
    Function Clone() As ClsBiomasse
        ' The constructor already sets mCatGen, mIndCombust and the energy factors, so those are
        ' not copied.
        Dim NuovaB As New ClsBiomasse(Me.mBservizio)
        'caldaia
        With NuovaB
            .descr = Me.descr
            .IndCombust = Me.mIndCombust
            .Bservizio = Me.mBservizio
            .PhiPn = Me.mPhiPn
            .PhiPnTot = Me.mPhiPnTot
            .Anno = Me.mAnno
            .Catasto = Me.catasto
            .TipoCalc = Me.mTipoCalc
            .TipoGen = Me.mTipoGen
            .ThetaAcs = Me.mThetaAcs
            .F2 = Me.mF2
            .F3 = Me.mF3
            .F4 = Me.mF4
            .F5 = Me.mF5
            .F6 = Me.mF6
            .F7 = Me.mF7
            .Dt = Me.mdt
            .PhiProg = Me.mPhiProg
            .BcalcPhiProg = Me.mBcalcPhiProg
            .PhiPint = Me.mPhiPint
            .EtaPn = Me.mEtaPn
            .EtaPint = Me.mEtaPint
            .PhiLP0 = Me.mPhiLP0
            .WauxPn = Me.mWauxPn
            .WauxPint = Me.mWauxPint
            .WauxP0 = Me.mWauxP0
            .TipoAria = Me.mTipoAria
            .TipoCam = Me.mTipoCam
            .Bubic = Me.mBubic
            .IndMgn = Me.mIndMgn
            .BcircPerm = Me.mBcircPerm
            .IndIsol = Me.mIndIsol
            .P1chOn = Me.mP1chOn
            .P1chOff = Me.mP1chOff
            .P1gnEnv = Me.mP1gnEnv
            .KgnEnv = Me.mKgnEnv
            .Wbr = Me.mWbr
            .Waf = Me.mWaf
            .Bmult = Me.mBmult
            .Bcond = Me.mBcond

            ' Condensing and multi-stage fields are copied only when their flags equal 1.
            ' Otherwise the clone keeps the constructor's defaults for them.
            If .Bcond = 1 Then
                .HUMair = Me.mHUMair
                .HUMfl = Me.mHUMfl
                .BetaPn = Me.mBetaPn
                .DeltaThetaWfl = Me.mDeltaThetaWfl
                .O2flDry = Me.mO2flDry
                If .Bmult = 1 Then
                    .BmodGas = Me.mBmodGas
                    .BetaPmin = Me.mBetaPmin
                    .DeltaThetaWflmin = Me.mDeltaThetaWflMin
                    .O2flDryMin = Me.mO2flDryMin
                End If
            End If
            If .Bmult = 1 Then
                .Brisc = Me.mBrisc
                .PhiCnMin = Me.mPhiCnMin
                .P1chOnMin = Me.mP1chOnMin
                .WbrMin = Me.mWbrMin
            End If
            .Bmod = Me.mBmod
            If .Bmod = 1 Then
                .TipoMod = Me.mTipoMod
                .Nt = Me.mNt
                .PhiMaxMod = Me.mPhiMaxMod
                .PhiMinMod = Me.mPhiMinMod
            End If


            ' Monthly arrays are indexed from 1 to 12, and index 0 is not copied.
            For j As Integer = 1 To 12
                .ThetaWavg(j) = Me.mThetaWavg(j)
                .ThetaWr(j) = Me.mThetaWr(j)
                .QWout(j) = Me.mQWout(j)
            Next
        End With
        'biomasse
        NuovaB.EtaBase = Me.mEtaBase
        NuovaB.BaccInerz = Me.BaccInerz
        Return NuovaB
    End Function
    ''' <summary>
    ''' Read-only: the value changes only through the BaccInerz and TipoGen setters, which call
    ''' CalcQuota.
    ''' </summary>
    ReadOnly Property Quota() As Double
        Get
            Return mQuota
        End Get
    End Property
    Property BaccInerz() As Byte
        Get
            Return mBaccInerz
        End Get
        Set(ByVal Value As Byte)
            mBaccInerz = Value
            ' Both recomputations are needed, because the flag feeds F1 in CalcEta and the quota
            ' branches in CalcQuota.
            CalcEta()
            CalcQuota()
        End Set
    End Property
    ''' <summary>
    ''' Each F-factor setter writes the base field directly and then calls CalcEta, because these
    ''' factors appear in the etaGnBM filters.
    ''' </summary>
    Overrides Property F2() As Byte
        Get
            Return MyBase.F2
        End Get
        Set(ByVal Value As Byte)
            mF2 = Value
            CalcEta()
        End Set
    End Property
    Overrides Property F3() As Byte
        Get
            Return MyBase.F3
        End Get
        Set(ByVal Value As Byte)
            mF3 = Value
            CalcEta()
        End Set
    End Property
    Overrides Property F4() As Byte
        Get
            Return MyBase.F4
        End Get
        Set(ByVal Value As Byte)
            mF4 = Value
            CalcEta()
        End Set
    End Property
    Overrides Property F5() As Byte
        Get
            Return MyBase.F5
        End Get
        Set(ByVal Value As Byte)
            mF5 = Value
            CalcEta()
        End Set
    End Property
    Overrides Property F6() As Byte
        Get
            Return MyBase.F6
        End Get
        Set(ByVal Value As Byte)
            mF6 = Value
            CalcEta()
        End Set
    End Property
    Overrides Property F7() As Byte
        Get
            Return MyBase.F7
        End Get
        Set(ByVal Value As Byte)
            mF7 = Value
            CalcEta()
        End Set
    End Property
    Overrides Property PhiPn() As Double
        Get
            Return MyBase.PhiPn
        End Get
        Set(ByVal Value As Double)
            MyBase.PhiPn = Value
            ' For type 2 the base efficiency scales with nominal power, for example PhiPn = 100
            ' gives 0.47 + 0.06·log10(100) = 0.59. A PhiPn of zero or less leaves it at 0.47,
            ' which avoids the logarithm of a non-positive number.
            If mTipoGen = 2 Then
                'caso eta bm in ingresso
                mEtaBase = 0.47
                If mPhiPn > 0 Then
                    mEtaBase += 0.06 * Math.Log10(mPhiPn)
                End If
            End If
            CalcEta()

        End Set
    End Property
    Overrides Property TipoGen() As Byte
        Get
            Return MyBase.TipoGen
        End Get
        Set(ByVal Value As Byte)
            MyBase.TipoGen = Value
            ' Any type not listed, such as 0, leaves mEtaBase unchanged. For type 0, CalcEta then
            ' sets mEta to 0.
            Select Case mTipoGen
                Case 1, 5
                    'impianto actq
                    mEtaBase = 0.5
                Case 2
                    'caso eta bm in ingresso
                    'ntc 08
                    mEtaBase = 0.47
                    If mPhiPn > 0 Then
                        mEtaBase += 0.06 * Math.Log10(mPhiPn)
                    End If
                Case 3, 4, 6
                    mEtaBase = 0.75
            End Select
            CalcEta()
            CalcQuota()

        End Set
    End Property
    Property EtaBase() As Double
        Get
            Return mEtaBase
        End Get
        Set(ByVal Value As Double)
            mEtaBase = Value
            CalcEta()

        End Set
    End Property
    ''' <summary>
    ''' Quota depends on the type, and for types 1 and 2 also on mBservizio and mBaccInerz. For
    ''' example, type 2 with mBservizio 0 and BaccInerz 1 gives 0.75.
    ''' </summary>
    Private Sub CalcQuota()
        Select Case mTipoGen
            Case 1
                If mBservizio = 1 Then
                    mQuota = 0.5
                Else
                    If mBaccInerz = 1 Then
                        mQuota = 0.55
                    Else
                        mQuota = 0.4
                    End If
                End If
            Case 2 'igbb
                If mBservizio = 1 Then
                    mQuota = 0.5
                Else
                    If mBaccInerz = 1 Then
                        mQuota = 0.75
                    Else
                        mQuota = 0.65
                    End If
                End If

            Case 3, 4 'gti
                mQuota = 0.9
            Case 5
                mQuota = 0.3
            Case 6

                mQuota = 0.5
        End Select
    End Sub
    ''' <summary>
    ''' The correction table is queried through connLeto with OleDb, whatever connection Apri or
    ''' Salva used.
    ''' </summary>
    Protected Overrides Sub CalcEta()
        Dim strSel1, strSel2 As String
        Dim f11, f11flu As Double
        Dim cmd As OleDb.OleDbCommand
        Dim DeltaEta1, DeltaEta2 As Double

        'pdc 2012 calcolo rendimento per partenze a freddo e default
        If mTipoCalc = 1 Then
            If mTipoGen = 0 Then
                mEta = 0
                Exit Sub
            End If

            ' Both queries start identical. Each type adds the same filters to each, and only the
            ' F1 bracket value differs.
            strSel1 = "SELECT DeltaEta FROM etaGnBM WHERE tipo = " & mTipoGen
            strSel2 = "SELECT DeltaEta FROM etaGnBM WHERE tipo = " & mTipoGen


            ' Average generator power is the total output spread over the heating days of 24
            ' hours. When mBcalcPhiProg is 1, it is also divided by the climate's FC to give the
            ' design power.
            mPhiGnAvg = mQoutTot / (24 * Prog.Clima.Drisc)
            If mBcalcPhiProg = 1 Then mPhiProg = mPhiGnAvg / Prog.Clima.FC

            ' F1 is the ratio of nominal power to design power. For example, PhiPn 30 with PhiProg
            ' 20 gives 1.5. It is forced to 1 with the BaccInerz flag, with mBservizio 1, or when
            ' PhiProg is not positive.
            If mBaccInerz = 1 Then
                mF1 = 1
            ElseIf mBservizio = 1 Then
                mF1 = 1
            Else
                If mPhiProg > 0 Then
                    mF1 = mPhiPn / mPhiProg
                Else : mF1 = 1
                End If
            End If

            Select Case mTipoGen

                Case 1, 5 'AC classico legna e pellets
                    ' Picks the tabulated F1 points around the actual ratio. F1 = 0.8 gives 1 and
                    ' 1 (no interpolation), and F1 = 1.5 gives 1 and 2. Boundary values such as 1
                    ' take the first matching branch, and ratios above 4 or below 0 fall to the
                    ' final branch.
                    If mF1 >= 0 And mF1 <= 1 Then
                        f11flu = 1 : f11 = 1
                    ElseIf mF1 >= 1 And mF1 <= 2 Then
                        f11flu = 1 : f11 = 2
                    ElseIf mF1 >= 2 And mF1 <= 4 Then
                        f11flu = 2 : f11 = 4
                    Else
                        f11flu = 4
                        f11 = 4
                    End If

                    ' For types 1 and 5, only F1 and F3 take part in the lookup, so F2, F4, F5, F6
                    ' and F7 do not affect mEta.
                    strSel1 &= " AND F1 = " & f11flu & " AND F3 = " & mF3
                    strSel2 &= " AND F1 = " & f11 & " AND F3 = " & mF3

                Case 2 'IGBB
                    If mF1 >= 0 And mF1 <= 1 Then
                        f11flu = 1 : f11 = 1
                    ElseIf mF1 >= 1 And mF1 <= 2 Then
                        f11flu = 1 : f11 = 2
                    ElseIf mF1 >= 2 And mF1 <= 4 Then
                        f11flu = 2 : f11 = 4
                    Else
                        f11flu = 4
                        f11 = 4
                    End If

                    strSel1 &= " AND F1 = " & f11flu & " AND F2 = " & mF2 & " AND F3 = " & mF3 & " AND F4 = " & mF4
                    strSel2 &= " AND F1 = " & f11 & " AND F2 = " & mF2 & " AND F3 = " & mF3 & " AND F4 = " & mF4

                Case 3 'generatore d'aria caldo classico
                    ' Types 3, 4 and 6 use finer F1 steps capped at 2. For example, F1 = 1.2
                    ' brackets to 1 and 1.5, and those fractional values go through VirgPunto
                    ' before being placed into the SQL.
                    If mF1 >= 0 And mF1 <= 1 Then
                        f11flu = 1 : f11 = 1
                    ElseIf mF1 >= 1 And mF1 <= 1.5 Then
                        f11flu = 1 : f11 = 1.5
                    ElseIf mF1 >= 1.5 And mF1 <= 2 Then
                        f11flu = 1.5 : f11 = 2
                    Else
                        f11flu = 2
                        f11 = 2
                    End If
                    strSel1 &= " AND F1 = " & VirgPunto(f11flu.ToString) & " AND F2 = " & mF2 & " AND F4 = " & mF4 & " AND F5 = " & mF5 & " AND F6 = " & mF6
                    strSel2 &= " AND F1 = " & VirgPunto(f11.ToString) & " AND F2 = " & mF2 & " AND F4 = " & mF4 & " AND F5 = " & mF5 & " AND F6 = " & mF6

                Case 4 'generatore d'aria calda a condensazione
                    If mF1 >= 0 And mF1 <= 1 Then
                        f11flu = 1 : f11 = 1
                    ElseIf mF1 >= 1 And mF1 <= 1.5 Then
                        f11flu = 1 : f11 = 1.5
                    ElseIf mF1 >= 1.5 And mF1 <= 2 Then
                        f11flu = 1.5 : f11 = 2
                    Else
                        f11flu = 2
                        f11 = 2
                    End If

                    strSel1 &= " AND F1 = " & VirgPunto(f11flu.ToString) & " AND F2 = " & mF2 & " AND F5 = " & mF5 & " AND F6 = " & mF6 & " AND F7 = " & mF7
                    strSel2 &= " AND F1 = " & VirgPunto(f11.ToString) & " AND F2 = " & mF2 & " AND F5 = " & mF5 & " AND F6 = " & mF6 & " AND F7 = " & mF7

                Case 6 'BM gasogeno
                    If mF1 >= 0 And mF1 <= 1 Then
                        f11flu = 1 : f11 = 1
                    ElseIf mF1 >= 1 And mF1 <= 1.5 Then
                        f11flu = 1 : f11 = 1.5
                    ElseIf mF1 >= 1.5 And mF1 <= 2 Then
                        f11flu = 1.5 : f11 = 2
                    Else
                        f11flu = 2 : f11 = 2
                    End If
                    ' Type 6 filters only on F1, so its correction ignores the F2–F7 factors.
                    strSel1 &= " AND F1 = " & VirgPunto(f11flu.ToString)
                    strSel2 &= " AND F1 = " & VirgPunto(f11.ToString)

            End Select

            cmd = New OleDb.OleDbCommand(strSel1, connLeto)
            DeltaEta1 = cmd.ExecuteScalar

            ' Equal strings mean F1 fell in a range whose bracket ends coincide, so the single
            ' DeltaEta is used directly. Otherwise a second query fetches the upper-point value
            ' and Interp combines them with F1.
            If strSel2 = strSel1 Then
                mEta = mEtaBase + 0.01 * DeltaEta1
            Else
                cmd.CommandText = strSel2
                DeltaEta2 = cmd.ExecuteScalar
                'devo interpolare
                mEta = mEtaBase + 0.01 * Interp(mF1, f11flu, f11, DeltaEta1, DeltaEta2)
            End If

        End If

    End Sub
    ''' <summary>
    ''' The service flag is passed to ClsCaldaia, and the category, fuel index and renewable and
    ''' non-renewable shares are fixed for every biomass instance.
    ''' </summary>
    Public Sub New(ByVal bs As Byte)
        ' Call the parent class's constructor.
        MyBase.New(bs)
        mCatGen = 3
        mIndCombust = 6
        mFpNren = 0.3 : mFpRen = 0.7
    End Sub
End Class
