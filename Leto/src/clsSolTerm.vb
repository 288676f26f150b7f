' Estimates, for each month 1..12, how much of a heat demand (mQout, with mQHout as the heating
' part) a collector area covers, split between two subsystems, sttSistH and sttSistW. It also
' saves and loads its parameters in a solTerm table through OleDb or SQLite, using the same SQL
' for both. Apri loads a row, rebuilds the polynomial coefficients a..f and mXfaux from the loaded
' values, then calls CalcQin. CalcQin fills each subsystem's monthly output, calls CalcQaux for
' auxiliary energy, then derives losses, input, residual demand, solar fractions, primary energy
' (CalcQp, CalcQHW) and mEta. The Area, Eta0, IAM, EtaLoop, TipoColl and Bbu setters rerun
' CalcQin; other setters don't, so their effect shows only at the next recalculation.
Imports System.Data.OleDb
Imports torvemex.base

Public Class ClsSolTerm
    Inherits ClsGeneratore

    ''' <summary>
    ''' Subsystem objects built with arguments 0 and 1. H takes the mPh share of each month's demand
    ''' and W the mPw share. Their Vnom and Vbu are stored as vol1/vol2 and vol1bu/vol2bu.
    ''' </summary>
    Public sttSistH As New ClsSttSistST(0)
    Public sttSistW As New ClsSttSistST(1)

    Private mArea As Double
    Private mA1 As Double
    Private mA2 As Double
    Private mIAM As Double
    ''' <summary>
    ''' These defaults hold until TipoColl, Apri or the Ust setter (through CalcEtaLoop) overwrites
    ''' them.
    ''' </summary>
    Private mEta0 As Double = 0.6
    Private mEtaLoop As Double = 0.8
    Private mUst As Double
    Private mTipoColl As Byte
    ''' <summary>
    ''' Starts at 1, which matches the non-zero coefficient set that New assigns to a..f.
    ''' </summary>
    Private mNrAcc As Byte = 1
    ''' <summary>
    ''' Fraction of the backup volume Vbu taken off Vnom when CalcQin builds Vequ. It is set only
    ''' from mBbu: 0, 0.3, 0.7 or 1.
    ''' </summary>
    Private mXfaux As Double

    Private mBtubIso As Byte

    Private mBaux As Byte
    Private mBcalcAux As Byte

    ''' <summary>
    ''' Coefficients of the cubic in Y and X that CalcQin uses for etaSol. There are two sets,
    ''' chosen by whether mNrAcc is zero. Whenever mNrAcc changes they must be reset, which New, the
    ''' NrAcc setter and both Apri versions do.
    ''' </summary>
    Private a As Double
    Private b As Double
    Private c As Double
    Private d As Double
    Private e As Double
    Private f As Double

    Private mBbu As Byte
    ''' <summary>
    ''' Thirteen slots, but only indices 1..12 (months) are written by CalcQin. Slot 0 keeps its
    ''' initial 0.
    ''' </summary>
    Private mFsol() As Double = New Double(12) {}
    Private mFsolTot As Double

    Public pannello As New ClsSupIncl
    ''' <summary>
    ''' Monthly shares of demand for W and H, written only by CalcQin. CalcQaux, CalcQinRif and Pw
    ''' read whatever the last CalcQin left here.
    ''' </summary>
    Private mPw() As Double = New Double(12) {}
    Private mPh() As Double = New Double(12) {}


    ''' <summary>
    ''' Rebuilds the row keyed by IDimp, ID and bServizio. It deletes it, inserts the bare key, then
    ''' fills the columns through five UPDATEs. Doubles pass through ZenvozoUtil.VirgPunto before
    ''' being concatenated into the SQL text.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)

        Dim cmd As OleDbCommand
        Dim s As String

        MyBase.Salva(cnn, IDimp, IDgen)

        cmd = New OleDbCommand("DELETE FROM solTerm WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Any DELETE failure is treated as a missing table, so the table is created and the
            ' INSERT below runs against it.
            CreaTabella(cnn)
        End Try

        ' The inserted row starts with the schema defaults (0). If an UPDATE below throws, the
        ' columns it and the later UPDATEs would set stay at 0.
        cmd.CommandText = "INSERT INTO solTerm (IDimp,ID,bServizio) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ")"
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET tipoColl=" & mTipoColl & ",a1=" & ZenvozoUtil.VirgPunto(mA1.ToString) & ",a2=" & ZenvozoUtil.VirgPunto(mA2.ToString) & ",eta0=" & ZenvozoUtil.VirgPunto(mEta0.ToString) & ",etaLoop=" & ZenvozoUtil.VirgPunto(mEtaLoop.ToString) & ",IAM= " & ZenvozoUtil.VirgPunto(mIAM.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET area=" & ZenvozoUtil.VirgPunto(mArea.ToString) & ", beta=" & ZenvozoUtil.VirgPunto(pannello.Beta.ToString) & ", gamma=" & ZenvozoUtil.VirgPunto(pannello.Gamma.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET nrAcc=" & mNrAcc & ", vol1=" & ZenvozoUtil.VirgPunto(sttSistH.Vnom.ToString) & ", vol2=" & ZenvozoUtil.VirgPunto(sttSistW.Vnom.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET bBu=" & mBbu & ", vol1bu=" & ZenvozoUtil.VirgPunto(sttSistH.Vbu.ToString) & ", vol2bu=" & ZenvozoUtil.VirgPunto(sttSistW.Vbu.ToString) & ", bTubIso=" & mBtubIso & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET bAux=" & mBaux & ", bCalcAux=" & mBcalcAux & ", Waux=" & ZenvozoUtil.VirgPunto(mWaux.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Loads the row for the same key that Salva writes. If the query throws, it is retried with
    ''' the column name bServ. With no matching row every field keeps its current value, but the
    ''' coefficients and CalcQin still run.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)

        Dim cmd As OleDbCommand
        Dim rec As OleDbDataReader

        MyBase.Apri(cnn, IDimp, IDgen)

        cmd = New OleDbCommand("SELECT * FROM solTerm WHERE IDimp=" & IDimp & " And ID=" & IDgen & " And bServizio=" & mBservizio, cnn)

        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM solTerm WHERE IDimp=" & IDimp & " And ID=" & IDgen & " And bServ =" & mBservizio
            rec = cmd.ExecuteReader
        End Try

        If rec.HasRows Then
            rec.Read()

            ' tipoColl is read and SelColl applied before a1, a2, eta0 and IAM, so the stored
            ' values replace the defaults for the collector type.
            mTipoColl = rec("tipoColl")
            SelColl()
            mA1 = rec("a1")
            mA2 = rec("a2")
            mEta0 = rec("eta0")
            mEtaLoop = rec("etaLoop")
            mIAM = rec("IAM")

            mArea = rec("area")
            pannello.Beta = rec("beta")
            pannello.Gamma = rec("gamma")

            mNrAcc = rec("nrAcc")
            sttSistH.Vnom = rec("vol1")
            sttSistW.Vnom = rec("vol2")

            mBbu = rec("bBu")
            sttSistH.Vbu = rec("vol1bu")
            sttSistW.Vbu = rec("vol2bu")

            mBtubIso = rec("bTubIso")
            mBaux = rec("bAux")
            mBcalcAux = rec("bCalcAux")
            mWaux = rec("Waux")

        End If

        rec.Close()

        ' Fields were read directly, bypassing the NrAcc and Bbu setters, so the values those
        ' setters derive are rebuilt here from the loaded data.
        If mNrAcc = 0 Then
            a = 0.863
            b = -0.147
            c = -0.263
            d = 0.008
            e = 0.029
            f = 0.025
        Else
            a = 1.029
            b = -0.065
            c = -0.245
            d = 0.0018
            e = 0.0215
            f = 0
        End If

        ' A bBu outside 0..3 leaves mXfaux at its previous value.
        Select Case mBbu
            Case 0
                mXfaux = 0
            Case 1
                mXfaux = 0.3
            Case 2
                mXfaux = 0.7
            Case 3
                mXfaux = 1
        End Select

        CalcQin()

    End Sub


    ''' <summary>
    ''' The exception is swallowed, so calling this when solTerm already exists changes nothing.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim cmd As OleDbCommand
        Dim s As String

        s = "CREATE TABLE solTerm (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        tipoColl BYTE DEFAULT 0,
        a1 DOUBLE DEFAULT 0,
        a2 DOUBLE DEFAULT 0,
        eta0 DOUBLE DEFAULT 0,
        etaLoop DOUBLE DEFAULT 0,
        IAM DOUBLE DEFAULT 0,
        area DOUBLE DEFAULT 0,
        beta DOUBLE DEFAULT 0,
        gamma DOUBLE DEFAULT 0,
        nrAcc BYTE DEFAULT 0,
        vol1 DOUBLE DEFAULT 0,
        vol2 DOUBLE DEFAULT 0,
        bBu BYTE DEFAULT 0,
        vol1bu DOUBLE DEFAULT 0,
        vol2bu DOUBLE DEFAULT 0,
        bTubIso BYTE DEFAULT 0,
        bAux INTEGER DEFAULT 0,
        bCalcAux INTEGER DEFAULT 0,
        Waux DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)"

        cmd = New OleDbCommand(s, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Matches the OleDb Salva statement for statement. A column added to one must be added to the
    ''' other, and to both CreaTabella versions.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)

        Dim cmd As SQLite.SQLiteCommand
        Dim s As String

        MyBase.Salva(cnn, IDimp, IDgen)

        cmd = New SQLite.SQLiteCommand("DELETE FROM solTerm WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        cmd.CommandText = "INSERT INTO solTerm (IDimp,ID,bServizio) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ")"
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET tipoColl=" & mTipoColl & ",a1=" & ZenvozoUtil.VirgPunto(mA1.ToString) & ",a2=" & ZenvozoUtil.VirgPunto(mA2.ToString) & ",eta0=" & ZenvozoUtil.VirgPunto(mEta0.ToString) & ",etaLoop=" & ZenvozoUtil.VirgPunto(mEtaLoop.ToString) & ",IAM= " & ZenvozoUtil.VirgPunto(mIAM.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET area=" & ZenvozoUtil.VirgPunto(mArea.ToString) & ", beta=" & ZenvozoUtil.VirgPunto(pannello.Beta.ToString) & ", gamma=" & ZenvozoUtil.VirgPunto(pannello.Gamma.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET nrAcc=" & mNrAcc & ", vol1=" & ZenvozoUtil.VirgPunto(sttSistH.Vnom.ToString) & ", vol2=" & ZenvozoUtil.VirgPunto(sttSistW.Vnom.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET bBu=" & mBbu & ", vol1bu=" & ZenvozoUtil.VirgPunto(sttSistH.Vbu.ToString) & ", vol2bu=" & ZenvozoUtil.VirgPunto(sttSistW.Vbu.ToString) & ", bTubIso=" & mBtubIso & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

        s = "UPDATE solTerm SET bAux=" & mBaux & ", bCalcAux=" & mBcalcAux & ", Waux=" & ZenvozoUtil.VirgPunto(mWaux.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.CommandText = s
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' SQLite twin of the OleDb Apri, with the same read order, the same bServ fallback and the
    ''' same post-load derivations.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)

        Dim cmd As SQLite.SQLiteCommand
        Dim rec As SQLite.SQLiteDataReader

        MyBase.Apri(cnn, IDimp, IDgen)

        cmd = New SQLite.SQLiteCommand("SELECT * FROM solTerm WHERE IDimp=" & IDimp & " And ID=" & IDgen & " And bServizio=" & mBservizio, cnn)

        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM solTerm WHERE IDimp=" & IDimp & " And ID=" & IDgen & " And bServ =" & mBservizio
            rec = cmd.ExecuteReader
        End Try

        If rec.HasRows Then
            rec.Read()

            mTipoColl = rec("tipoColl")
            SelColl()
            mA1 = rec("a1")
            mA2 = rec("a2")
            mEta0 = rec("eta0")
            mEtaLoop = rec("etaLoop")
            mIAM = rec("IAM")

            mArea = rec("area")
            pannello.Beta = rec("beta")
            pannello.Gamma = rec("gamma")

            mNrAcc = rec("nrAcc")
            sttSistH.Vnom = rec("vol1")
            sttSistW.Vnom = rec("vol2")

            mBbu = rec("bBu")
            sttSistH.Vbu = rec("vol1bu")
            sttSistW.Vbu = rec("vol2bu")

            mBtubIso = rec("bTubIso")
            mBaux = rec("bAux")
            mBcalcAux = rec("bCalcAux")
            mWaux = rec("Waux")

        End If

        rec.Close()

        If mNrAcc = 0 Then
            a = 0.863
            b = -0.147
            c = -0.263
            d = 0.008
            e = 0.029
            f = 0.025
        Else
            a = 1.029
            b = -0.065
            c = -0.245
            d = 0.0018
            e = 0.0215
            f = 0
        End If

        Select Case mBbu
            Case 0
                mXfaux = 0
            Case 1
                mXfaux = 0.3
            Case 2
                mXfaux = 0.7
            Case 3
                mXfaux = 1
        End Select


        CalcQin()

    End Sub

    ''' <summary>
    ''' Same schema text as the OleDb version. SQLite accepts the BYTE and DOUBLE type names through
    ''' its type affinity rules.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection)
        Dim cmd As SQLite.SQLiteCommand
        Dim s As String

        s = "CREATE TABLE solTerm (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        tipoColl BYTE DEFAULT 0,
        a1 DOUBLE DEFAULT 0,
        a2 DOUBLE DEFAULT 0,
        eta0 DOUBLE DEFAULT 0,
        etaLoop DOUBLE DEFAULT 0,
        IAM DOUBLE DEFAULT 0,
        area DOUBLE DEFAULT 0,
        beta DOUBLE DEFAULT 0,
        gamma DOUBLE DEFAULT 0,
        nrAcc BYTE DEFAULT 0,
        vol1 DOUBLE DEFAULT 0,
        vol2 DOUBLE DEFAULT 0,
        bBu BYTE DEFAULT 0,
        vol1bu DOUBLE DEFAULT 0,
        vol2bu DOUBLE DEFAULT 0,
        bTubIso BYTE DEFAULT 0,
        bAux INTEGER DEFAULT 0,
        bCalcAux INTEGER DEFAULT 0,
        Waux DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)"

        cmd = New SQLite.SQLiteCommand(s, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    '----------------------------------------------------------------------------
    Default Public ReadOnly Property Fsol(ByVal Index As Integer) As Double
        Get
            ' Months are 1..12. Index 0 returns the untouched slot, and an index outside 0..12
            ' throws IndexOutOfRangeException.
            Return mFsol(Index)
        End Get

    End Property


    Public ReadOnly Property FsolTot() As Double
        Get
            ' Annual solar fraction as left by the last CalcQin.
            Return mFsolTot

        End Get
    End Property

    '----------------------------------------------------------------------------
    Public Property Ust() As Double
        Get
            Ust = mUst
        End Get
        Set(ByVal Value As Double)
            ' Recomputes mEtaLoop only. Results stay stale until something calls CalcQin, which
            ' the EtaLoop setter would do, for example.
            mUst = Value
            CalcEtaLoop()
        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Property NrAcc() As Byte
        Get
            NrAcc = mNrAcc
        End Get
        Set(ByVal Value As Byte)

            ' Only the coefficients change here. Monthly results keep the old set until the next
            ' CalcQin.
            mNrAcc = Value

            If mNrAcc = 0 Then
                a = 0.863
                b = -0.147
                c = -0.263
                d = 0.008
                e = 0.029
                f = 0.025
            Else
                a = 1.029
                b = -0.065
                c = -0.245
                d = 0.0018
                e = 0.0215
                f = 0
            End If

        End Set


    End Property

    '----------------------------------------------------------------------------
    Public Property IAM() As Double
        Get
            IAM = mIAM
        End Get
        Set(ByVal Value As Double)
            ' Recalculates because mIAM scales Y in CalcQin.
            mIAM = Value
            CalcQin()
        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Property EtaLoop() As Double
        Get
            EtaLoop = mEtaLoop
        End Get
        Set(ByVal Value As Double)
            mEtaLoop = Value
            CalcQin()
        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Property Baux() As Byte
        Get
            Return mBaux
        End Get

        Set(ByVal Value As Byte)
            ' Runs only CalcQaux, which uses the mPh/mPw from the last CalcQin. mQaux and mQauxTot
            ' update, but mQin, mFsol and mEta don't.
            mBaux = Value
            CalcQaux()
        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Property BcalcAux() As Byte              '1=auto, 0=manuale
        Get
            Return mBcalcAux
        End Get
        Set(ByVal Value As Byte)
            mBcalcAux = Value

            ' In automatic mode Waux follows the area. For example, area 10 gives 50 + 50 = 100.
            ' Value 0 leaves Waux as it was.
            If mBcalcAux = 1 Then
                mWaux = 50 + 5 * mArea
            End If

        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Property BtubIso() As Byte               '1=si, 0=no
        Get
            Return mBtubIso
        End Get
        Set(ByVal Value As Byte)
            ' Affects only the loss factor chosen in CalcQin, and only at its next run.
            mBtubIso = Value

        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Property Bbu() As Byte

        Get
            Return mBbu
        End Get

        Set(ByVal Value As Byte)
            mBbu = Value

            ' Any other value keeps the previous mXfaux. CalcQin still runs, because mBbu also
            ' selects etaPerd.
            Select Case mBbu
                Case 0  'zona prot volume di preriscaldo: nulla
                    mXfaux = 0
                Case 1
                    mXfaux = 0.3
                Case 2
                    mXfaux = 0.7
                Case 3
                    mXfaux = 1
            End Select

            CalcQin()

        End Set

    End Property


    '----------------------------------------------------------------------------
    Public Property A1() As Double
        Get
            Return mA1
        End Get
        Set(ByVal Value As Double)
            ' No recalculation. A1 also enters CalcEtaLoop, but only when Ust is next assigned.
            mA1 = Value
        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Property A2() As Double
        Get
            Return mA2
        End Get
        Set(ByVal Value As Double)
            mA2 = Value
        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Property Eta0() As Double
        Get
            Return mEta0
        End Get
        Set(ByVal Value As Double)
            mEta0 = Value
            CalcQin()
        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Property TipoColl() As Byte
        Get
            Return mTipoColl
        End Get
        Set(ByVal Value As Byte)
            ' SelColl overwrites A1, A2, Eta0 and IAM first, so set those after TipoColl if they
            ' must differ from the type defaults.
            mTipoColl = Value

            SelColl()

            CalcQin()
        End Set
    End Property

    ''' <summary>
    ''' Loads preset collector parameters for types 1..4. Any other value leaves the current ones in
    ''' place. Types 1 and 2 differ only in IAM (0.97 versus 1).
    ''' </summary>
    Private Sub SelColl()
        Select Case mTipoColl
            Case 1      'collettore piano
                'eta=eta0 - A1 * dTi - A2 * dTi^2 * Gd / H, Gd=800W/m2, H=24h
                'con eta0 = 0.9, A1=1.8 e A2=0.008, IAM=0.97 collettore piano
                mA1 = 1.8
                mA2 = 0.008
                mEta0 = 0.9
                mIAM = 0.97

            Case 2      'collettor a vuoto
                mA1 = 1.8
                mA2 = 0.008
                mEta0 = 0.9
                mIAM = 1

            Case 3      'collettore a concentrazione
                'eta=eta0 - A1 * dTi - A2 * dTi^2 * Gd / H, Gd=800W/m2, H=24h
                'con eta0 = 0.78, A1=3.5 e A2=0.015, IAM=0.94 collettore parabolico
                mA1 = 3.5
                mA2 = 0.015
                mEta0 = 0.78
                mIAM = 0.94


            Case 4      'pannello a chiusura ermetica
                'eta = 0.86 - 0.15 X - 0.26 X2 + 0.008 Y - .029 Y2
                '       dove X=m*(Ti - Te)/GD, Y=m*cp*(Tof -Tif)/GD,
                '       Tif,of con i=ingresso o=uscita Tof=Ti+DT
                'in questo caso usiamo come anche altri l'equazione generica dei pannelli
                'eta = eta0 - IAM*A1*X - IAM*A2*X2/I*H     con IAM= 1-bo*(1/teta - 1)
                'con eta0 = 0.76, A1=15, e A2=0

                mA1 = 15
                mA2 = 0
                mEta0 = 0.76
                mIAM = 1

        End Select

    End Sub

    '----------------------------------------------------------------------------
    Public Property Area() As Double
        Get
            Area = mArea
        End Get
        Set(ByVal Value As Double)

            ' Waux is refreshed before CalcQin, so both CalcQin and the CalcQaux inside it see the
            ' new auxiliary power when automatic mode is on.
            mArea = Value

            If mBcalcAux = 1 Then
                mWaux = 50 + 5 * mArea
            End If

            CalcQin()

        End Set
    End Property

    '----------------------------------------------------------------------------
    Public Overrides Sub CalcQin()

        ' Per month, it works out the H and W shares, the X and Y ratios, the polynomial
        ' efficiency and the solar output. After the loop it folds in auxiliary energy, losses and
        ' residual demand to get mQin, mFsol, totals and mEta.
        Dim fact As Double, Im As Double, etaSol As Double, fi As Integer
        Dim Vequ As Double
        Dim i As Integer

        ' With zero area the subsystems are cleared here. The mArea = 0 test in each branch below
        ' zeroes them again inside the loop.
        If mArea = 0 Then
            For fi = 1 To 12
                sttSistH.Qout(fi) = 0
                sttSistW.Qout(fi) = 0
                sttSistH.Qin(fi) = 0
                sttSistW.Qin(fi) = 0
            Next
        End If
        ' Loss factor used for X, read only where mArea is nonzero. Example:
        ' A1=1.8, A2=0.008, area 10 gives 1.8 + 0.32 + 0.5 + 0.5 = 3.12.
        fact = mA1 + 40 * mA2 + 5 / mArea + 0.5
        For fi = 1 To 12


            'TIPO UTENZA
            Select Case mBservizio
                ' Service 0 sends the whole demand to H and service 1 sends it to W.
                Case 0
                    mPh(fi) = 1
                    mPw(fi) = 0

                Case 1
                    mPh(fi) = 0
                    mPw(fi) = 1

                ' Demand is split by its heating part. For example, mQHout 600 of mQout 1000 gives
                ' Ph 0.6 and Pw 0.4. A month with zero demand gives both shares 0.
                Case 2
                    If mQout(fi) = 0 Then
                        mPh(fi) = 0
                        mPw(fi) = 0
                    Else
                        mPh(fi) = mQHout(fi) / mQout(fi)
                        mPw(fi) = 1 - mPh(fi)

                    End If
            End Select

            ' A subsystem with no demand this month is skipped, which also avoids dividing by zero
            ' in X and Y.
            If (mPh(fi) * mQout(fi) = 0) Or mArea = 0 Then
                sttSistH.Qin(fi) = 0
                sttSistH.Qout(fi) = 0
                sttSistH.Qaux(fi) = 0
            Else
                'calcola il rapporto di forma
                If sttSistH.Vnom = 0 Or mNrAcc = 0 Then
                    ' Without storage volume or with mNrAcc zero, the correction factor stays
                    ' neutral at 1.
                    Im = 1
                Else
                    ' Simplifies to Vnom - mXfaux * Vbu. For example, Vnom 300, Vbu 100 and mXfaux
                    ' 0.3 give 270.
                    Vequ = sttSistH.Vnom * (1 - mXfaux * sttSistH.Vbu / sttSistH.Vnom)

                    If Vequ <= 0 Then
                        Im = 1
                    Else
                        ' Example: area 10, Ph 1 and Vequ 270 give (750 / 270) ^ 0.25 ≈ 1.29,
                        ' which lies inside the 0.25..2 bounds.
                        Im = (75 * mArea * mPh(fi) / Vequ) ^ 0.25
                        If Im < 0.25 Then Im = 0.25
                        If Im > 2 Then Im = 2
                    End If
                End If

                ' The heating side scales by Prog.Clima.Risc(fi) and the hot water side by
                ' ZenvozoUtil.GiorniMese(fi). X is kept in 0..18 and Y in 0..3 before the polynomial.
                sttSistH.X(fi) = (mPh(fi) * mArea) * fact * mEtaLoop * (sttSistH(fi) _
                    - Prog.Clima.Mesi(fi).Te) * Im * Prog.Clima.Risc(fi) _
                    * 0.024 / (mPh(fi) * mQout(fi))

                ' X grows with the area share, fact, mEtaLoop, the gap between sttSistH(fi) and
                ' the month's Te, and Im. It is divided by this subsystem's demand.
                If sttSistH.X(fi) < 0 Then sttSistH.X(fi) = 0
                If sttSistH.X(fi) > 18 Then sttSistH.X(fi) = 18


                ' Y carries the optical terms (IAM, Eta0, EtaLoop) and the month's irradiance
                ' pannello.Im(fi), relative to the same demand.
                sttSistH.Y(fi) = mArea * mIAM * mEta0 * mEtaLoop * pannello.Im(fi) _
                    * Prog.Clima.Risc(fi) * 24 / (mPh(fi) * mQout(fi))
                If sttSistH.Y(fi) < 0 Then sttSistH.Y(fi) = 0
                If sttSistH.Y(fi) > 3 Then sttSistH.Y(fi) = 3

                ' With the non-zero mNrAcc set, X = 5 and Y = 1 give 1.029 - 0.325 - 0.245 + 0.045
                ' + 0.0215 ≈ 0.53.
                etaSol = a * sttSistH.Y(fi) + b * sttSistH.X(fi) + c * sttSistH.Y(fi) ^ 2 _
                    + d * sttSistH.X(fi) ^ 2 + e * sttSistH.Y(fi) ^ 3 + f * sttSistH.X(fi) ^ 3

                ' Output is floored at 0 but not capped at the demand. The excess is absorbed
                ' later by the min on mQin and the cap on mFsol.
                sttSistH.Qout(fi) = mPh(fi) * mQout(fi) * etaSol
                If sttSistH.Qout(fi) < 0 Then sttSistH.Qout(fi) = 0

            End If

            If (mPw(fi) * mQout(fi) = 0) Or mArea = 0 Then
                sttSistW.Qin(fi) = 0
                sttSistW.Qout(fi) = 0
                sttSistW.Qaux(fi) = 0
            Else
                'calcola il rapporto di forma
                If sttSistW.Vnom = 0 Or mNrAcc = 0 Then
                    Im = 1
                Else
                    ' Same volume and Im rules as H, applied to the W share.
                    Vequ = sttSistW.Vnom * (1 - mXfaux * sttSistW.Vbu / sttSistW.Vnom)

                    If Vequ <= 0 Then
                        Im = 1
                    Else
                        Im = (75 * mArea * mPw(fi) / Vequ) ^ 0.25
                        If Im < 0.25 Then Im = 0.25
                        If Im > 2 Then Im = 2
                    End If
                End If

                sttSistW.X(fi) = (mPw(fi) * mArea) * fact * mEtaLoop * (sttSistW(fi) - Prog.Clima.Mesi(fi).Te) * Im _
                    * ZenvozoUtil.GiorniMese(fi) * 0.024 / (mPw(fi) * mQout(fi))

                sttSistW.Y(fi) = mArea * mIAM * mEta0 * mEtaLoop * pannello.Im(fi) _
                * ZenvozoUtil.GiorniMese(fi) * 24 / (mPw(fi) * mQout(fi))


                ' Clamping after both ratios are computed gives the same result as the H order,
                ' because Y does not depend on X.
                If sttSistW.X(fi) < 0 Then sttSistW.X(fi) = 0
                If sttSistW.X(fi) > 18 Then sttSistW.X(fi) = 18

                If sttSistW.Y(fi) < 0 Then sttSistW.Y(fi) = 0
                If sttSistW.Y(fi) > 3 Then sttSistW.Y(fi) = 3

                etaSol = a * sttSistW.Y(fi) + b * sttSistW.X(fi) + c * sttSistW.Y(fi) ^ 2 _
                    + d * sttSistW.X(fi) ^ 2 + e * sttSistW.Y(fi) ^ 3 + f * sttSistW.X(fi) ^ 3

                ' Same rule as H: this subsystem's demand share times its efficiency.
                sttSistW.Qout(fi) = mPw(fi) * mQout(fi) * etaSol

                If sttSistW.Qout(fi) < 0 Then sttSistW.Qout(fi) = 0

            End If
        Next

        ' Totals are built before CalcQaux and the loss pass, which read the monthly outputs.
        sttSistH.CalcQoutTot()
        sttSistW.CalcQoutTot()

        Dim etaPerd As Double

        ' Runs after the loop so that mPh and mPw hold this month's shares.
        CalcQaux()

        ' No losses when mBbu is 0. Otherwise losses are 5% with uninsulated piping and 2% with
        ' insulated piping.
        If mBbu = 0 Then
            etaPerd = 0
        ElseIf mBtubIso = 0 Then
            etaPerd = 0.05
        Else
            etaPerd = 0.02
        End If

        mQlTot = 0
        For i = 1 To 12
            ' Losses apply to the part the collectors don't cover. For example, demand 1000, solar
            ' 600 and 5% give 20.
            mQl(i) = etaPerd * (mQout(i) - sttSistH.Qout(i) - sttSistW.Qout(i))
            If mQl(i) < 0 Then mQl(i) = 0
            mQlTot = mQlTot + mQl(i)

            ' Full losses count for the acs service or months with no heating. Otherwise only the
            ' (1 - mFrh) share counts. Auxiliary energy mQaux is credited at mKaux.
            If mBservizio = enumServ.acs Then
                mQin(i) = mQout(i) + mQl(i) - mKaux * mQaux(i)
            ElseIf Prog.Clima.Risc(i) = 0 Then
                mQin(i) = mQout(i) + mQl(i) - mKaux * mQaux(i)
            Else
                mQin(i) = mQout(i) + (1 - mFrh) * mQl(i) - mKaux * mQaux(i)
            End If

        Next i

        mQoutTot = 0
        mQinTot = 0
        mQresTot = 0
        For i = 1 To 12
            ' This leaves mQin as the smaller of the requirement and the solar output, and mQres
            ' as the uncovered part. For example, a requirement of 1000 and solar of 700 give mQin
            ' 700 and mQres 300.
            mQres(i) = mQin(i) - (sttSistH.Qout(i) + sttSistW.Qout(i))
            If mQres(i) < 0 Then
                mQres(i) = 0
            Else
                mQin(i) = (sttSistH.Qout(i) + sttSistW.Qout(i))
            End If

            ' A month with no demand counts as fully covered. Otherwise, for example, demand 1000
            ' with residual 300 gives 0.7.
            If mQout(i) = 0 Then
                mFsol(i) = 1
            Else
                mFsol(i) = (mQout(i) - mQres(i)) / mQout(i)
                If mFsol(i) > 1 Then mFsol(i) = 1
            End If
            mQoutTot = mQoutTot + mQout(i)
            mQinTot = mQinTot + mQin(i)
            mQresTot = mQresTot + mQres(i)
        Next i

        ' Set before CalcQp and CalcQHW so both run with the fully renewable factors.
        mFpRen = 1
        mFpNren = 0

        CalcQp()
        CalcQHW()

        If mQoutTot = 0 Then
            mFsolTot = 1
        Else
            mFsolTot = (mQoutTot - mQresTot) / mQoutTot
            If mFsolTot > 1 Then mFsolTot = 1
        End If

        If mQinTot = 0 Then
            mEta = 0
        Else
            ' The denominator adds auxiliary energy weighted by the sum of the first entries of
            ' the two primary-energy factor arrays.
            mEta = (mQoutTot - mQresTot) / (mQinTot + (fPr(0) + fPnr(0)) * mQauxTot)
        End If

        mPhiPn = Me.sttSistH.PhiPn + Me.sttSistW.PhiPn


    End Sub

    ''' <summary>
    ''' Auxiliary energy counts as non-renewable through fPnr(0). Collector input plus auxiliary
    ''' energy times fPr(0) counts as renewable.
    ''' </summary>
    Protected Overrides Sub CalcQp()


        Dim i As Integer

        mQpNrenTot = 0
        mQpRenTot = 0
        For i = 1 To 12

            mQpNren(i) = mQaux(i) * fPnr(0)
            mQpRen(i) = mQin(i) + mQaux(i) * fPr(0)

            mQpNrenTot = mQpNrenTot + mQpNren(i)
            mQpRenTot = mQpRenTot + mQpRen(i)

        Next i
    End Sub

    ''' <summary>
    ''' Spreads twice mWaux over the months in proportion to irradiance. H also weights by Risc and
    ''' divides by IriscTot, while W divides by Itot. Each part is scaled by its share from the last
    ''' CalcQin.
    ''' </summary>
    Protected Overrides Sub CalcQaux()

        Dim i As Integer

        ' With zero area the subsystem values are cleared and the method returns, leaving mQaux
        ' and mQauxTot unchanged.
        If mArea = 0 Then
            For i = 1 To 12
                sttSistH.Qout(i) = 0
                sttSistW.Qout(i) = 0
                sttSistH.Qin(i) = 0
                sttSistW.Qin(i) = 0
                sttSistH.Qaux(i) = 0
                sttSistW.Qaux(i) = 0
            Next
            Exit Sub
        End If

        mQauxTot = 0
        For i = 1 To 12

            If mBaux = 0 Then
                sttSistH.Qaux(i) = 0
            Else
                sttSistH.Qaux(i) = mWaux * 2 * pannello.Im(i) * Prog.Clima.Risc(i) * mPh(i) / pannello.IriscTot
            End If

            If mBaux = 0 Then
                sttSistW.Qaux(i) = 0
            Else

                ' Example: mWaux 100, Im(i) / Itot = 0.1 and Pw 1 give 20.
                sttSistW.Qaux(i) = mWaux * 2 * pannello.Im(i) * mPw(i) / pannello.Itot
            End If


            mQaux(i) = sttSistH.Qaux(i) + sttSistW.Qaux(i)
            mQauxTot = mQauxTot + mQaux(i)

        Next i

    End Sub

    ''' <summary>
    ''' Example: Eta0 0.9, area 10, A1 1.8 and Ust 50 give 1 - 16.2 / 50 = 0.676. The result is
    ''' floored at 0, and it resets to 0.8 when Ust is not positive.
    ''' </summary>
    Private Sub CalcEtaLoop()

        If mUst > 0 Then
            mEtaLoop = 1 - mEta0 * mArea * mA1 / mUst
            If mEtaLoop < 0 Then mEtaLoop = 0
        Else
            mEtaLoop = 0.8
        End If


    End Sub

    '----------------------------------------------------------------------------
    Public Sub New(ByVal bs As Byte)
        MyBase.New(bs)
        mCatGen = EnumCatGen.SolTerm
        mIndCombust = -1
        ' Starts with the coefficient set for a non-zero mNrAcc, matching the initial mNrAcc of 1.
        a = 1.029
        b = -0.065
        c = -0.245
        d = 0.0018
        e = 0.0215
        f = 0

        mKaux = 0.8
        mFrh = 0
        mFpNren = 0
        mFpRen = 1


        ' Reference efficiency used only by CalcQinRif.
        etaRif = 0.3

    End Sub

    '----------------------------------------------------------------------------
    Public Function Clone() As ClsSolTerm

        ' Copies go through the property setters, so several of them rerun CalcQin or CalcQaux on
        ' partially copied state.
        Clone = New ClsSolTerm(mBservizio)

        Clone.Bservizio = mBservizio

        Clone.descr = descr
        Clone.Anno = mAnno
        Clone.catasto = catasto

        Clone.TipoCalc = mTipoCalc
        Clone.TipoGen = mTipoGen

        ' TipoColl is set before A1, A2, Eta0 and IAM so that the copied values replace the
        ' SelColl presets.
        Clone.TipoColl = mTipoColl

        Clone.A1 = mA1
        Clone.A2 = mA2

        Clone.Eta0 = mEta0
        Clone.EtaLoop = mEtaLoop
        Clone.IAM = mIAM
        Clone.Area = mArea
        Clone.pannello.Beta = pannello.Beta
        Clone.pannello.Gamma = pannello.Gamma

        Clone.NrAcc = mNrAcc

        Clone.sttSistH.Vnom = sttSistH.Vnom
        Clone.sttSistW.Vnom = sttSistW.Vnom


        ' This is the last setter here that reruns CalcQin. Vbu, BtubIso and Waux copied after it
        ' take effect at the clone's next CalcQin, while Baux triggers only CalcQaux.
        Clone.Bbu = mBbu

        Clone.sttSistH.Vbu = sttSistH.Vbu
        Clone.sttSistW.Vbu = sttSistW.Vbu

        Clone.BtubIso = mBtubIso

        Clone.Baux = mBaux
        ' In automatic mode this recomputes Waux from the copied area, and the next line then
        ' overwrites it with the source's Waux.
        Clone.BcalcAux = mBcalcAux
        Clone.Waux = mWaux


        Clone.Bubic = mBubic

    End Function

    Public ReadOnly Property Pw(ByVal Index As Integer) As Double
        Get
            ' W share of the month's demand as set by the last CalcQin. Index 0 is never written.
            Return mPw(Index)
        End Get
    End Property

    ''' <summary>
    ''' Reference case: collector yield is pannello(i) times area times etaRif. The reference input
    ''' becomes the smaller of the reference demand and that yield, the rest becomes QresRif, and
    ''' all of it counts as renewable.
    ''' </summary>
    Public Overrides Sub CalcQinRif()
        Dim Qe(12) As Double
        Dim i As Integer


        For i = 1 To 12
            QinRif(i) = QoutRif(i)

            If mBservizio = 2 Then

                ' Under service 2 only the heating share mPh (from the last CalcQin) is credited.
                Qe(i) = pannello(i) * mArea * etaRif * mPh(i)
            Else
                Qe(i) = pannello(i) * mArea * etaRif

            End If
            ' Example: QoutRif 500 and a yield of 100 * 10 * 0.3 = 300 give QresRif 200 and QinRif
            ' 300.
            QresRif(i) = QinRif(i) - Qe(i)
            If QresRif(i) < 0 Then
                QresRif(i) = 0
            Else
                QinRif(i) = Qe(i)

            End If
            QpNrenRif(i) = 0
            QpRenRif(i) = QinRif(i)
        Next i

    End Sub

End Class
