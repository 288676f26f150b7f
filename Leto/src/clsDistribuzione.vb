' Stores one distribution subsystem: its water and air circuits and its water and air auxiliary
' units, saved to and loaded from the OLE DB tables distrib, circuiti and auxDistr. From these it
' computes monthly losses, auxiliary energy, input energy and efficiencies. Apri or the
' constructor fills the lists, and setters such as TipoImp, Piani, BcalcSempl and DeltaThetaDes
' refresh derived values at once. CalcQin reads the monthly output mQout held in the base class,
' so that must be filled first. CalcQin then runs CalcQaux and CalcQl and writes totals and
' efficiencies back into shared base-class fields.
Imports System.Data.OleDb
Imports torvemex.base
Public Class ClsDistribuzione
    Inherits ClsSistema

    ''' <summary>
    ''' Set only by the constructor. Values above 2 seed one default water and one default air
    ''' circuit. Value 4 enables the auxiliary lists and the PhiSc/bAssente columns, and value 1
    ''' stores the simplified-calculation columns.
    ''' </summary>
    Private mTipoDistr As Byte

    ''' <summary>
    ''' When 1, water losses come from the table efficiency in CalcEtaSempl instead of per-circuit
    ''' losses; for service 1 it also picks mFrh.
    ''' </summary>
    Private mBcalcSempl As Byte
    Private mDeltaThetaDes As Double
    Public thetaAcsUte As Double = 48
    Public circAcqua As New List(Of ClsCircuito)
    Public circAria As New List(Of ClsCircuito)
    Public auxW As New List(Of ClsAuxDistr)
    Public auxA As New List(Of ClsAuxDistr)
    ''' <summary>
    ''' Monthly arrays are sized 13 and used at indices 1 to 12, leaving index 0 unused.
    ''' </summary>
    Private mQla(12) As Double
    Private mQlaTot As Double
    Private mQlw(12) As Double
    Private mQlwTot As Double
    Private mEtaA As Double
    Private mEtaW As Double
    Private mTipoImp As Byte
    Private mPiani As Byte
    Private mPosiz As Byte
    Private mIsol As String = ""
    ''' <summary>
    ''' Caps the air-auxiliary factor for BACS units at 1; its setter recomputes all auxiliary
    ''' energy.
    ''' </summary>
    Private mFve As Double = 1
    Private mQauxW(12) As Double
    Private mQauxA(12) As Double
    Private mQauxWtot As Double
    Private mQauxAtot As Double
    ''' <summary>
    ''' When 1, CalcQin sets every monthly loss to zero but still computes auxiliaries and totals.
    ''' </summary>
    Public Bassente As Byte = 0
    ''' <summary>
    ''' Rewrites the row keyed by plant, service and distribution type: delete, then insert, then
    ''' update the optional columns, then save children.
    ''' </summary>
    Public Overloads Sub Salva(ByRef cnn As OleDb.OleDbConnection, IDimp As Integer)

        Dim strSql As String
        strSql = "DELETE FROM distrib WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio & " AND tipoDistr=" & mTipoDistr

        Dim cmd As New OleDbCommand(strSql, cnn)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Any failure of the DELETE leads here, so a first save on a database without distrib
            ' builds the table before the INSERT below runs.
            CreaTabella(cnn)
        End Try

        cmd.CommandText = "INSERT INTO distrib (IDimp,bServizio,tipoDistr) VALUES (" & IDimp & "," & mBservizio & "," & mTipoDistr & ")"
        cmd.ExecuteNonQuery()

        If mTipoDistr = 1 And mBcalcSempl = 1 Then
            cmd.CommandText = "UPDATE distrib SET bCalcSempl=1, tipoImp=" & mTipoImp & ", piani=" & mPiani & " WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio & " AND tipoDistr=1"
            cmd.ExecuteNonQuery()
        End If

        If mBservizio = 1 And mTipoDistr = 4 Then
            ' PhiPn goes through ZenvozoUtil.VirgPunto before being concatenated, so the number's
            ' text is in the form the SQL literal needs.
            cmd.CommandText = "UPDATE distrib SET PhiSc=" & ZenvozoUtil.VirgPunto(mPhiPn.ToString) & " WHERE IDimp=" & IDimp & " AND tipoDistr=4 AND bServizio=1"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "UPDATE distrib SET bAssente=" & Bassente & " WHERE IDimp=" & IDimp & " AND tipoDistr=4 AND bServizio=1"
            cmd.ExecuteNonQuery()

        End If

        ' Auxiliaries share one running number: water units first, then air units continue from
        ' there. For example, two water units and one air unit save as 1, 2, 3. Service 1 saves no
        ' air units.
        Dim i As Integer, Naux As Integer
        If mTipoDistr = 4 Then
            Naux = 0
            For Each ad As ClsAuxDistr In auxW
                Naux = Naux + 1
                ad.Salva(cnn, IDimp, Naux, mBservizio)
            Next

            If mBservizio <> 1 Then
                For Each aA As ClsAuxDistr In auxA
                    Naux = Naux + 1
                    aA.Salva(cnn, IDimp, Naux, mBservizio)
                Next
            End If

        End If

        ' Circuits are numbered from 1 in list order, with a separate sequence for water and for
        ' air.
        For i = 1 To circAcqua.Count
            circAcqua(i - 1).Salva(cnn, IDimp, i, mBservizio, mTipoDistr)
        Next

        For i = 1 To circAria.Count
            circAria(i - 1).Salva(cnn, IDimp, i, mBservizio, mTipoDistr)
        Next


    End Sub
    ''' <summary>
    ''' Loads header fields from a reader already positioned on a distrib row. A missing column
    ''' throws inside the Try blocks, which leaves the current value in place. Posiz and isol are
    ''' read only for service 0.
    ''' </summary>
    Public Overloads Sub Apri(ByRef dr As OleDbDataReader)

        Try
            mBcalcSempl = dr("bCalcSempl")
            If mBcalcSempl = 1 Then
                mTipoImp = dr("tipoImp")
                mPiani = dr("piani")
                If mBservizio = 0 Then
                    Try
                        mPosiz = dr("posiz")
                        mIsol = dr("isol").ToString
                    Catch

                    End Try
                End If
            End If
        Catch

        End Try

        ' For service 1 mFrh is 0.5 in simplified mode and 0.8 otherwise. CalcEtaSempl runs next
        ' and overrides it when mTipoImp is 1, 2 or 3, so this order decides the final value.
        If mBservizio = 1 Then
            If mBcalcSempl = 1 Then
                mFrh = 0.5
            Else
                mFrh = 0.8
            End If
        End If

        CalcEtaSempl()

        Try
            Bassente = dr("bAssente")
        Catch ex As Exception

        End Try


        Try
            mPhiPn = dr("PhiSc")
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Derives the simplified water efficiency. For service 1 the chosen value is a loss fraction
    ''' and mEtaW = 1/(1+eta); for example, type 1 gives 1/1.12 ≈ 0.893. A type outside 1 to 3
    ''' leaves eta at 0, so mEtaW is 1. For service 3 a table by type and floors applies: type 1
    ''' with 2 floors gives 0.98, and type 2 with 5 floors gives 0.99. Other services leave mEtaW
    ''' untouched.
    ''' </summary>
    Private Sub CalcEtaSempl()

        Dim eta As Double
        Select Case mBservizio
            Case 1
                Select Case mTipoImp
                    Case 1
                        eta = 0.12
                        mFrh = 0.5 'solare
                    Case 2
                        eta = 0.08
                        mFrh = 0.5 'solare
                    Case 3
                        eta = 0.08
                        mFrh = 0.9
                End Select
                mEtaW = 1 / (1 + eta)
            Case 3
                If mTipoImp = 2 Then
                    Select Case mPiani
                        Case 1 To 3
                            mEtaW = 0.98
                        Case Else
                            mEtaW = 0.99
                    End Select
                Else
                    Select Case mPiani
                        Case 1
                            mEtaW = 0.975
                        Case 2
                            mEtaW = 0.98
                        Case 3
                            mEtaW = 0.985
                        Case Else
                            mEtaW = 0.99
                    End Select
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Reads the header row for the current service and type, then replaces the circuit lists and,
    ''' for type 4, the auxiliary lists. If no row matches, Read returns False, the field reads
    ''' throw inside their Try blocks and the header fields keep their values.
    ''' </summary>
    Public Overloads Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer)

        Dim cmd As New OleDbCommand("SELECT * FROM distrib WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio & " AND tipoDistr=" & mTipoDistr, cnn)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        dr.Read()

        Try
            mBcalcSempl = dr("bCalcSempl")
            If mBcalcSempl = 1 Then
                mTipoImp = dr("tipoImp")
                mPiani = dr("piani")
            End If
        Catch ex As Exception

        End Try

        If mBservizio = 1 Then
            If mBcalcSempl = 1 Then
                mFrh = 0.5
            Else
                mFrh = 0.8
            End If
        End If

        CalcEtaSempl()

        Try
            Bassente = dr("bAssente")
        Catch ex As Exception

        End Try


        Try
            mPhiPn = dr("PhiSc")
        Catch ex As Exception

        End Try

        dr.Close()

        ' Clearing first means repeated loads do not duplicate circuits and the constructor's
        ' default circuits are dropped.
        circAcqua.Clear()
        cmd.CommandText = "SELECT * FROM circuiti  WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio & " AND bDistr=" & mTipoDistr & " AND bAria=0 ORDER BY IDcirc"
        dr = cmd.ExecuteReader
        While dr.Read
            ' Constructor argument 0 builds a water circuit and 1 an air circuit, matching the
            ' bAria filter of each query.
            Dim circ As New ClsCircuito(0)
            circ.Apri(cnn, IDimp, dr("IDcirc"), mBservizio, mTipoDistr)
            circAcqua.Add(circ)
        End While
        dr.Close()

        circAria.Clear()
        cmd.CommandText = "SELECT * FROM circuiti  WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio & " AND bDistr=" & mTipoDistr & " AND bAria=1 ORDER BY IDcirc"
        dr = cmd.ExecuteReader
        While dr.Read
            Dim circ As New ClsCircuito(1)
            circ.Apri(cnn, IDimp, dr("IDcirc"), mBservizio, mTipoDistr)
            circAria.Add(circ)
        End While
        dr.Close()

        If mTipoDistr = 4 Then
            auxW.Clear()
            auxA.Clear()


            ' This query is not filtered by distribution type. Each row is routed to auxA or auxW
            ' by its bAria value.
            cmd.CommandText = "SELECT * FROM auxDistr WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio & " ORDER BY IDaux"
            dr = cmd.ExecuteReader
            While dr.Read
                Dim idaux As Integer = dr("IDaux")
                Dim bAria As Byte = dr("bAria")
                Dim aD As New ClsAuxDistr(bAria)
                aD.Apri(cnn, IDimp, idaux, mBservizio)
                If bAria = 1 Then
                    auxA.Add(aD)
                Else
                    auxW.Add(aD)
                End If

            End While
            dr.Close()
        End If

    End Sub


    ''' <summary>
    ''' Creates distrib with every column Salva and Apri use. Errors are shown in a message box and
    ''' not rethrown, so Salva goes on to its INSERT.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)

        Dim strSql As String
        strSql = "CREATE TABLE distrib (
        IDimp INTEGER DEFAULT 0,
        bServizio BYTE DEFAULT 0,
        tipoDistr BYTE DEFAULT 0,
        PhiSc DOUBLE DEFAULT 0,

        bCalcSempl BYTE DEFAULT 0,
        TipoImp BYTE DEFAULT 0,
        posiz BYTE DEFAULT 0,
        Piani BYTE DEFAULT 0,
        isol TEXT,

        bAssente BYTE DEFAULT 0)"


        Dim cmd As New OleDbCommand(strSql, cnn)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Setting the type or the floor count recomputes mEtaW at once through CalcEtaSempl.
    ''' </summary>
    Public Property TipoImp As Byte
        Get
            Return mTipoImp
        End Get
        Set(ByVal value As Byte)
            mTipoImp = value
            CalcEtaSempl()
        End Set
    End Property

    Public Property Piani As Byte
        Get
            Return mPiani
        End Get
        Set(ByVal value As Byte)
            mPiani = value
            CalcEtaSempl()
        End Set
    End Property


    Public ReadOnly Property Posiz As Byte
        Get
            Return mPosiz
        End Get
    End Property

    Public ReadOnly Property Isol As String
        Get
            Return mIsol
        End Get
    End Property


    ''' <summary>
    ''' Builds the copy through the constructor, which may add default circuits, so the circuit
    ''' lists are cleared before copying. DeltaThetaDes is set while the copy holds only those
    ''' default circuits, so the copied circuits keep what their own Clone gives them. The auxiliary
    ''' lists start empty and are filled directly. Fve is set last, so its CalcQaux sees the copied
    ''' auxiliaries.
    ''' </summary>
    Public Overloads Function Clone() As ClsDistribuzione
        Dim distr As New ClsDistribuzione(mBservizio, mTipoDistr)
        With distr
            .BcalcSempl = mBcalcSempl
            .Eta = mEta
            .TipoImp = mTipoImp

            .Piani = mPiani
            .DeltaThetaDes = mDeltaThetaDes


            .Bfunz = mBfunz

            .PhiPn = mPhiPn
            .Waux = mWaux


            Dim circ As ClsCircuito
            .circAcqua.Clear()
            .circAria.Clear()
            For Each c As ClsCircuito In circAcqua
                circ = c.Clone
                .circAcqua.Add(circ)
            Next

            For Each c As ClsCircuito In circAria
                circ = c.Clone
                .circAria.Add(circ)
            Next

            Dim ad As ClsAuxDistr
            For Each c As ClsAuxDistr In auxW
                ad = c.Clone
                .auxW.Add(ad)
            Next
            For Each c As ClsAuxDistr In auxA
                ad = c.Clone
                .auxA.Add(ad)
            Next

            .Fve = mFve
        End With

        Clone = distr

    End Function

    Public ReadOnly Property EtaA As Double
        Get
            Return mEtaA
        End Get
    End Property

    Public ReadOnly Property EtaW As Double
        Get
            Return mEtaW
        End Get
    End Property


    ''' <summary>
    ''' Default indexer: obj(i) returns the water auxiliary energy of month i.
    ''' </summary>
    Default Public ReadOnly Property QauxW(ByVal Index As Integer) As Double
        Get
            Return mQauxW(Index)
        End Get
    End Property

    Public ReadOnly Property QauxWtot As Double
        Get
            Return mQauxWtot
        End Get
    End Property

    Public ReadOnly Property QauxA(ByVal Index As Integer) As Double
        Get
            Return mQauxA(Index)
        End Get
    End Property

    Public ReadOnly Property QauxAtot As Double
        Get
            Return mQauxAtot
        End Get
    End Property
    Public Property Qlw(ByVal Index As Integer) As Double
        Get
            Return mQlw(Index)
        End Get
        Set(ByVal value As Double)
            mQlw(Index) = value
        End Set
    End Property

    Public ReadOnly Property QlwTot As Double
        Get
            Return mQlwTot
        End Get
    End Property

    Public ReadOnly Property Qla(ByVal Index As Integer) As Double
        Get
            Return mQla(Index)
        End Get
    End Property


    Public ReadOnly Property QlaTot As Double
        Get
            Return mQlaTot
        End Get
    End Property

    Public Property Fve As Double
        Get
            Return mFve
        End Get
        Set(ByVal value As Double)
            mFve = value
            CalcQaux()
        End Set
    End Property

    ''' <summary>
    ''' For service 1 this forces mFrh to 0.5 whatever BcalcSempl holds; other services keep their
    ''' current mFrh.
    ''' </summary>
    Public Overloads Overrides Property Bservizio As Byte
        Get
            Return MyBase.Bservizio
        End Get
        Set(ByVal value As Byte)
            MyBase.Bservizio = value
            If mBservizio = 1 Then
                mFrh = 0.5
            End If
        End Set
    End Property

    Public ReadOnly Property TipoDistr As Byte
        Get
            Return mTipoDistr
        End Get
    End Property

    ''' <summary>
    ''' Maps the design temperature difference to a correction Phi through linear segments and
    ''' assigns it to every water circuit present now; circuits added later are not updated. Select
    ''' Case takes the first matching range, so 12.5 uses the 10–12.5 segment. Values from 0 up to
    ''' 10 also use that segment. Negative values and values above 50 give Phi = 1. For example,
    ''' 22.5 falls in 20 To 25 and is interpolated between 0.62 and 0.69.
    ''' </summary>
    Public Property DeltaThetaDes As Double
        Get
            Return mDeltaThetaDes
        End Get
        Set(ByVal value As Double)
            mDeltaThetaDes = value
            Dim Phi As Double

            Select Case mDeltaThetaDes
                Case 0 To 12.5
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 10, 12.5, 0.47, 0.51)
                Case 12.5 To 15
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 12.5, 15, 0.51, 0.55)
                Case 15 To 20
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 15, 20, 0.55, 0.62)
                Case 20 To 25
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 20, 25, 0.62, 0.69)
                Case 25 To 30
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 25, 30, 0.69, 0.77)
                Case 30 To 35
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 30, 35, 0.77, 0.82)
                Case 35 To 40
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 35, 40, 0.82, 0.89)
                Case 40 To 42.5
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 40, 42.5, 0.89, 0.92)
                Case 42.5 To 45
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 42.5, 45, 0.92, 0.94)
                Case 45 To 50
                    Phi = ZenvozoUtil.Interp(mDeltaThetaDes, 45, 50, 0.94, 1.0)
                Case Else
                    Phi = 1
            End Select

            For Each circ As ClsCircuito In circAcqua
                circ.Corr = Phi
            Next

        End Set
    End Property

    Public Property BcalcSempl As Byte
        Get
            Return mBcalcSempl
        End Get
        Set(ByVal value As Byte)
            mBcalcSempl = value
            If mBservizio = 1 Then
                If mBcalcSempl = 1 Then
                    mFrh = 0.5
                Else
                    mFrh = 0.8
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' In simplified mode water losses are not recomputed here, so the values CalcQin just wrote
    ''' survive. Air losses are always rebuilt from the circuits.
    ''' </summary>
    Protected Overrides Sub CalcQl()

        If mBcalcSempl = 0 Then
            CalcQlw()
        End If

        CalcQla()

        For i = 1 To 12
            mQl(i) = mQlw(i) + mQla(i)
        Next

    End Sub


    Private Sub CalcQla()

        For i = 1 To 12
            mQla(i) = 0
        Next

        For Each circ As ClsCircuito In circAria
            With circ
                .CalcPhiL(mBservizio, mTipoDistr)
                For i = 1 To 12
                    ' Each air circuit adds its monthly loss PhiL, scaled by its own Fve, fixed
                    ' constants and the active days of the month.
                    mQla(i) += 1200 * 0.0001114824 * .PhiL(i) * .Fve * 0.024 * mGiorniAtt(i)
                Next

            End With
        Next

    End Sub

    Private Sub CalcQlw()

        For i = 1 To 12
            mQlw(i) = 0
            mQlRh(i) = 0
        Next

        For Each circ As ClsCircuito In circAcqua
            With circ
                .CalcPhiL(mBservizio, mTipoDistr)
                For i = 1 To 12
                    mQlw(i) += .PhiL(i) * 0.024 * mGiorniAtt(i)
                    ' The recoverable part is scaled by mFrh, so service 1 recovers 0.5 or 0.8 of
                    ' PhiLrh, depending on mode and type.
                    mQlRh(i) += .PhiLrh(i) * mFrh * 0.024 * mGiorniAtt(i)
                Next

            End With
        Next

    End Sub

    ''' <summary>
    ''' Totals are reset first because the loop below only adds to them. Auxiliary energy is
    ''' computed before losses because the input formula subtracts the water auxiliary share.
    ''' </summary>
    Public Overloads Overrides Sub CalcQin()

        mQoutTot = 0
        mQlTot = 0
        mQlaTot = 0
        mQlwTot = 0
        mQlRhTot = 0
        mQinTot = 0

        CalcQaux()

        If Bassente = 1 Then
            For i = 1 To 12
                mQl(i) = 0
            Next
        Else
            ' The simplified path derives water loss from efficiency: Qlw = Qout·(1−η)/η. With
            ' Qout 100 and η 0.98 this gives about 2.04. A zero efficiency exits early, leaving
            ' all totals at zero.
            If (mBservizio = 1 Or mBservizio = 3) And mBcalcSempl = 1 Then
                If mEtaW = 0 Then
                    Exit Sub
                End If
                For i = 1 To 12
                    mQlw(i) = mQout(i) * (1 - mEtaW) / mEtaW
                    mQlRh(i) = 0
                    mQl(i) = mQlw(i) + mQla(i)
                Next
            End If

            ' CalcQl adds air losses and sums mQl; in simplified mode it keeps the water losses
            ' set just above.
            CalcQl()
        End If

        ' Recovery and the auxiliary credit are dropped for simplified mode or service 1.
        ' Otherwise 85% of the water auxiliary energy is credited against input.
        If mBcalcSempl = 1 Or mBservizio = 1 Then
            mKaux = 0
            For i = 1 To 12
                mQlRh(i) = 0
            Next
        Else
            mKaux = 0.85
        End If


        For i = 1 To 12
            ' Services 1 and 3 charge all losses, air included, to input. Other services charge
            ' only water losses, minus the recovered part and the auxiliary credit.
            If mBservizio = 1 Or mBservizio = 3 Then
                mQin(i) = mQout(i) + mQl(i)
            Else
                mQin(i) = mQout(i) + mQlw(i) - mQlRh(i) - mKaux * mQauxW(i)
            End If

            mQoutTot += mQout(i)
            mQlTot += mQl(i)
            mQlaTot += mQla(i)
            mQlwTot += mQlw(i)
            mQlRhTot += mQlRh(i)
            mQinTot += mQin(i)
        Next

        ' mEtaW is overwritten with the computed ratio, replacing the table value, so a later
        ' simplified CalcQin uses this result unless TipoImp or Piani is set again.
        If mQinTot > 0 Then
            mEta = mQoutTot / mQinTot
            mEtaW = mQoutTot / (mQoutTot + mQlwTot - mQlRhTot)
        End If
        mEtaA = mQoutTot / (mQoutTot + mQlaTot)


    End Sub

    Public ReadOnly Property Kaux As Double
        Get
            Return mKaux
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds monthly auxiliary energy. CalcFC(i) fills mFC for each month before the factors
    ''' below read it. Water units use a factor by operating mode: 1 always; mFC capped at 1; 0.5;
    ''' 0.2; or, for mode 4, the unit's monthly value over PhiSc·0.024·days, which stays 1 when
    ''' PhiSc or days is zero. Air units use mFve capped at 1 in place of mFC and have no mode 4, so
    ''' mode 4 keeps 1. For example, Waux 50, factor 0.5 and 30 days add 18.
    ''' </summary>
    Protected Overrides Sub CalcQaux()


        For i = 1 To 12
            mQauxA(i) = 0
            mQauxW(i) = 0
            mQaux(i) = 0
            CalcFC(i)
        Next

        mQauxTot = 0
        mQauxAtot = 0
        mQauxWtot = 0

        Dim Fc As Double = 1

        For i = 1 To 12
            For Each aD As ClsAuxDistr In auxW
                Fc = 1
                Select Case aD.bFunz
                    Case 0 'sempre
                        Fc = 1
                    Case 1 'BACS
                        Fc = mFC(i)
                        If Fc > 1 Then
                            Fc = 1
                        End If
                    Case 2 'Teorica al 50%
                        Fc = 0.5
                    Case 3 'teorica al 20%
                        Fc = 0.2
                    Case 4 'reale
                        If aD.PhiSc > 0 AndAlso mGiorniAtt(i) > 0 Then
                            Fc = (aD(i) / (aD.PhiSc * 0.024 * mGiorniAtt(i)))
                        End If
                End Select
                mQauxW(i) += aD.Waux * Fc * 0.024 * mGiorniAtt(i)
            Next
        Next

        For i = 1 To 12
            For Each aA As ClsAuxDistr In auxA


                Fc = 1
                Select Case aA.bFunz
                    Case 0 'sempre
                        Fc = 1
                    Case 1 'BACS
                        Fc = mFve
                        If Fc > 1 Then
                            Fc = 1
                        End If
                    Case 2 'Teorica al 50%
                        Fc = 0.5
                    Case 3 'teorica al 20%
                        Fc = 0.2
                End Select

                mQauxA(i) += aA.Waux * Fc * 0.024 * mGiorniAtt(i)
            Next
        Next

        For i = 1 To 12
            mQauxAtot += mQauxA(i)
            mQauxWtot += mQauxW(i)
            mQaux(i) = mQauxA(i) + mQauxW(i)
        Next

        mQauxTot = mQauxAtot + mQauxWtot

    End Sub

    ''' <summary>
    ''' Types above 2 start with one default water and one default air circuit. mFrh is set to 0.8
    ''' after MyBase.New, so this value replaces any mFrh the base constructor set.
    ''' </summary>
    Public Sub New(ByVal servizio As Byte, ByVal tipoDistribuzione As Byte)
        MyBase.new(servizio)

        mTipoDistr = tipoDistribuzione

        If mTipoDistr > 2 Then
            Dim circ As New ClsCircuito(0)
            circAcqua.Add(circ)

            circ = New ClsCircuito(1)
            circAria.Add(circ)

        End If

        mFrh = 0.8

    End Sub

End Class
