' Models one circuit as a list of ClsTubo pipes plus monthly arrays (months 1 to 12) of
' temperatures, flows and losses, and stores itself in the OleDb table circuiti. Rows are keyed by
' IDimp, IDcirc, bServizio, bDistr and the bAria flag fixed at construction. Setting TipoImp,
' Posiz, Piani or Isol reruns CalcEtaSempl, which reads etaD through connLeto and feeds EtaW.
' CalcThetaFr fills mThetaAvg, which CalcPhiL then reads, so the thermal steps run in that order.
' Salva writes the circuit row and then each pipe; Apri reads them back in the same way.
Imports torvemex.base
Imports System.Data.OleDb
Public Class ClsCircuito
    Public descr As String
    Public tubazioni As New List(Of ClsTubo)
    ''' <summary>
    ''' Each array is declared with upper bound 12, giving indices 0 to 12; every loop in this class
    ''' uses 1 to 12, so index 0 is touched only through the indexed properties.
    ''' </summary>
    Private mThetaAvg(12) As Double
    Private mThetaWf(12) As Double
    Private mThetaWr(12) As Double
    Dim mBvalv As Byte
    ''' <summary>
    ''' Copied into every month of mThetaWf when Bvalv is set to 1; changing it later does not
    ''' re-copy.
    ''' </summary>
    Private mThetaFdes As Double = 26.0
    Private mPhiAvg(12) As Double
    Private mVavg(12) As Double
    Private mPhiL(12) As Double
    Private mPhiLrh(12) As Double
    Public IDcom As Integer
    ''' <summary>
    ''' Assigned only in the constructor and included in every circuiti and tubi key, so circuits
    ''' with and without this flag stored under the same IDs stay apart.
    ''' </summary>
    Private mBaria As Byte
    Private mFve As Double = 1.0
    Private mTipoImp As Byte
    Private mPosiz As Byte
    Private mPiani As Byte
    Private mIsol As String = ""
    Public Property TipoImp() As Byte
        Get
            TipoImp = mTipoImp
        End Get
        Set(ByVal Value As Byte)
            mTipoImp = Value
            CalcEtaSempl()
        End Set
    End Property
    Public Property Posiz() As Byte
        Get
            Posiz = mPosiz
        End Get
        Set(ByVal Value As Byte)
            mPosiz = Value
            CalcEtaSempl()
        End Set
    End Property
    Public Property Piani() As Byte
        Get
            Piani = mPiani
        End Get
        Set(ByVal Value As Byte)
            mPiani = Value
            CalcEtaSempl()
        End Set
    End Property
    Public Property Isol() As String
        Get
            Isol = mIsol
        End Get
        Set(ByVal Value As String)
            mIsol = Value
            CalcEtaSempl()
        End Set
    End Property
    Private mEtaD80 As Double
    Public Corr As Double = 1.0

    ''' <summary>
    ''' An empty mIsol resets mEtaD80 to 0 and Corr to 1, which makes EtaW return 1. Otherwise the
    ''' first matching etaD row is read, and the column named by mIsol is taken. If no row matches,
    ''' mEtaD80 and Corr keep their earlier values.
    ''' </summary>
    Private Sub CalcEtaSempl()
        If mIsol = "" Then
            mEtaD80 = 0.0
            Corr = 1.0
            Exit Sub
        End If
        Dim sSQL As String = "SELECT * FROM etaD WHERE tipo = " & mTipoImp & " AND posiz=" & mPosiz
        ' The piani filter is added only when tipo is 4 and piani is positive, so in every other
        ' case the row is chosen by tipo and posiz alone.
        If mTipoImp = 4 And mPiani > 0 Then
            sSQL = sSQL & " AND piani=" & mPiani
        End If
        Dim cmd As New OleDb.OleDbCommand(sSQL, connLeto)
        Dim DR As OleDbDataReader
        DR = cmd.ExecuteReader
        If DR.HasRows Then
            DR.Read()
            mEtaD80 = DR(mIsol)
        End If
        DR.Close()
    End Sub
    Public ReadOnly Property EtaW() As Double
        Get
            ' Example: mEtaD80 0.9 with Corr 1 gives 0.9; with Corr 2 it gives 1 - 0.1 * 2 = 0.8.
            EtaW = 1.0 - (1.0 - mEtaD80) * Corr
        End Get
    End Property
    ''' <summary>
    ''' Works in a fixed order: delete the existing row, insert a bare key row, then fill its
    ''' columns with UPDATEs. A failing DELETE is taken to mean the table is missing, so CreaTabella
    ''' runs and the INSERT proceeds.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDbConnection, ByVal IDimp As Integer, ByVal IDcirc As Integer, ByVal bServizio As Byte, ByVal bDistr As Byte)
        Dim sSQL As String
        Dim i As Integer
        Dim cmd As New OleDbCommand("DELETE FROM circuiti  WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND bAria=" & mBaria, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch Err As Exception
            CreaTabella(cnn)
        End Try
        sSQL = "INSERT INTO circuiti (IDimp,IDcirc,bServizio,bDistr,bAria) " & _
               "VALUES (" & IDimp & "," & IDcirc & "," & bServizio & "," & bDistr & "," & mBaria & ")"
        cmd.CommandText = sSQL
        cmd.ExecuteNonQuery()
        ' descr passes through ZenvozoUtil.Apo2 before it is placed inside the single quotes.
        sSQL = "UPDATE circuiti SET descr='" & ZenvozoUtil.Apo2(descr) & "' WHERE IDimp=" & IDimp & " AND " & _
               "IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND " & _
               "bDistr=" & bDistr & " AND bAria=" & mBaria
        cmd.CommandText = sSQL
        cmd.ExecuteNonQuery()
        ' IDcom is written only for bDistr = 1; other rows keep the column default of 0.
        If bDistr = 1 Then
            cmd.CommandText = "UPDATE circuiti SET IDcom=" & IDcom & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND bAria=" & mBaria
            cmd.ExecuteNonQuery()
        End If
        ' The system fields are stored only for bServizio 0 or 2. isol goes in as the positional ?
        ' parameter, and the parameters are cleared afterwards so that no later use of cmd carries
        ' it.
        If bServizio = 0 Or bServizio = 2 Then
            cmd.CommandText = "UPDATE circuiti SET tipoImp=" & mTipoImp & ",piani=" & mPiani & ",posiz=" & mPosiz & ",isol=? WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND bAria=" & mBaria
            cmd.Parameters.AddWithValue("@isol", mIsol)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        End If

        ' Pipes are numbered 1 to n by list position, so their saved numbering follows the list
        ' order.
        i = 0
        For Each TUB As ClsTubo In tubazioni
            i = i + 1
            TUB.Salva(cnn, IDimp, bServizio, bDistr, IDcirc, i)
        Next
    End Sub
    ''' <summary>
    ''' Reads from a reader the caller has already positioned. Each field sits in its own Try, so a
    ''' missing or unconvertible column leaves the old value. The four system fields go straight
    ''' into the backing fields, so CalcEtaSempl runs once instead of once per setter. A failure
    ''' partway through skips the rest and the recalculation.
    ''' </summary>
    Public Sub Apri(ByRef DR As OleDbDataReader)
        Try
            descr = DR("descr").ToString
        Catch Err As Exception
        End Try
        Try
            IDcom = DR("IDcom")
        Catch err As Exception
        End Try
        If mBaria = 0 Then
            Try
                mTipoImp = DR("tipoImp")
                mPosiz = DR("posiz")
                mPiani = DR("piani")
                mIsol = DR("isol").ToString
                CalcEtaSempl()
            Catch err As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The result of Read is not checked: with no matching row, each field access fails inside its
    ''' Try and descr and IDcom keep their values. This overload does not load tipoImp, posiz, piani
    ''' or isol.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDbConnection, ByVal IDimp As Integer, ByVal IDcirc As Integer, ByVal bServizio As Byte, ByVal bDistr As Byte)
        Dim sSQL As String
        Dim TUB As ClsTubo
        Dim cmd As New OleDbCommand("SELECT * FROM circuiti WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND " & _
               "bDistr=" & bDistr & " AND bAria=" & mBaria, cnn)
        Dim DR As OleDbDataReader
        Dim i As Integer

        DR = cmd.ExecuteReader
        DR.Read()
        Try
            descr = DR("descr").ToString
        Catch err As Exception
        End Try
        Try
            IDcom = DR("IDcom")
        Catch err As Exception
        End Try
        DR.Close()
        ' Cleared first so that opening the same object again replaces the pipes rather than
        ' appending to them.
        tubazioni.Clear()
        sSQL = "Select * FROM tubi WHERE IDimp=" & IDimp & _
               " And IDcirc = " & IDcirc & _
               " And bDistr=" & bDistr & _
               " And bAria=" & mBaria & _
               " And bServizio=" & bServizio & _
               " ORDER BY IDtubo"
        cmd.CommandText = sSQL
        ' cmd is reused for the pipe query only after the first reader has been closed.
        DR = cmd.ExecuteReader

        Do While DR.Read
            ' Each pipe is built with this circuit's bAria flag and bServizio, and then loads its
            ' own row by IDtubo.
            TUB = New ClsTubo(Baria, bServizio)
            TUB.Apri(cnn, IDimp, bServizio, bDistr, IDcirc, DR("IDtubo"))
            tubazioni.Add(TUB)
        Loop
        DR.Close()
    End Sub
    ''' <summary>
    ''' Builds the circuiti schema, including IDzona, which Salva never writes. A failure is shown
    ''' in a message box and not rethrown, so Salva carries on, and its INSERT raises the error if
    ''' the table still does not exist.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim sCreate As String
        Dim cmd As OleDbCommand
        sCreate = "CREATE TABLE circuiti (" & vbCrLf
        sCreate = sCreate & "        IDimp INTEGER DEFAULT 0," & vbCrLf
        sCreate = sCreate & "        IDcirc INTEGER DEFAULT 0," & vbCrLf
        sCreate = sCreate & "        IDzona INTEGER DEFAULT 0," & vbCrLf
        sCreate = sCreate & "        bServizio BYTE DEFAULT 0," & vbCrLf
        sCreate = sCreate & "        bDistr BYTE DEFAULT 0," & vbCrLf
        sCreate = sCreate & "        descr TEXT, " & vbCrLf
        sCreate = sCreate & "        IDcom INTEGER DEFAULT 0," & vbCrLf
        sCreate = sCreate & "        bAria BYTE DEFAULT 0," & vbCrLf
        sCreate = sCreate & "        tipoImp BYTE DEFAULT 0, " & vbCrLf
        sCreate = sCreate & "        posiz BYTE DEFAULT 0," & vbCrLf
        sCreate = sCreate & "        piani  BYTE DEFAULT 0," & vbCrLf
        sCreate = sCreate & "        isol TEXT)"

        cmd = New OleDbCommand(sCreate, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch Err As Exception
            MessageBox.Show(Err.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the description, system fields, the three temperature arrays for months 1 to 12, and
    ''' a per-pipe Clone of every pipe. Vavg, PhiAvg, PhiL, PhiLrh, Bvalv, ThetaFdes, Fve and Corr
    ''' are not copied, so the copy starts with their defaults.
    ''' </summary>
    Public Function Clone() As ClsCircuito
        Clone = New ClsCircuito(mBaria)
        With Clone
            .descr = Me.descr
            .IDcom = Me.IDcom
            ' The new object's Isol is still empty here, so these three setters return early from
            ' CalcEtaSempl; only the Isol assignment below does the etaD lookup.
            .TipoImp = mTipoImp
            .Posiz = mPosiz
            .Piani = mPiani
            .Isol = mIsol
            For i As Integer = 1 To 12
                .ThetaWf(i) = mThetaWf(i)
                .ThetaWr(i) = mThetaWr(i)
                .ThetaAvg(i) = mThetaAvg(i)
            Next
            For Each TUB As ClsTubo In tubazioni
                Dim TUBcopy As ClsTubo = TUB.Clone()
                .tubazioni.Add(TUBcopy)
            Next
        End With
    End Function
    Public ReadOnly Property Baria() As Byte
        Get
            Baria = mBaria

        End Get
    End Property

    ''' <summary>
    ''' As the Default property, circuit(i) reads or writes Vavg(i).
    ''' </summary>
    Default Public Property Vavg(ByVal Index As Integer) As Double
        Get
            Vavg = mVavg(Index)
        End Get
        Set(ByVal Value As Double)
            mVavg(Index) = Value
        End Set
    End Property

    Public Property PhiAvg(ByVal Index As Integer) As Double
        Get
            PhiAvg = mPhiAvg(Index)
        End Get
        Set(ByVal Value As Double)
            mPhiAvg(Index) = Value
        End Set
    End Property
    Public Property Bvalv() As Byte
        Get
            Bvalv = mBvalv
        End Get
        Set(ByVal Value As Byte)
            mBvalv = Value
            ' Only the value 1 overwrites the monthly flow temperatures; other values leave them
            ' unchanged.
            If mBvalv = 1 Then
                For i As Integer = 1 To 12
                    mThetaWf(i) = mThetaFdes
                Next
            End If
        End Set
    End Property
    Public Property ThetaFdes() As Double
        Get
            ThetaFdes = mThetaFdes
        End Get
        Set(ByVal Value As Double)
            mThetaFdes = Value
        End Set
    End Property
    Public Property ThetaAvg(ByVal Index As Integer) As Double
        Get
            ThetaAvg = mThetaAvg(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaAvg(Index) = Value
        End Set
    End Property

    Public Property ThetaWf(ByVal Index As Integer) As Double
        Get
            ThetaWf = mThetaWf(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaWf(Index) = Value
        End Set
    End Property

    Public Property ThetaWr(ByVal Index As Integer) As Double
        Get
            ThetaWr = mThetaWr(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaWr(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Works out each month's return temperature as flow minus 1000 * PhiAvg / (Vavg *
    ''' calSpecAcqua), then averages flow and return. Example: ThetaWf 50, PhiAvg 2 and Vavg *
    ''' calSpecAcqua = 200 give a drop of 10, so ThetaWr = 40 and ThetaAvg = 45. A zero Vavg gives
    ''' no drop, avoiding division by zero.
    ''' </summary>
    Public Sub CalcThetaFr()
        For i As Integer = 1 To 12
            If mVavg(i) = 0.0 Then
                mThetaWr(i) = mThetaWf(i)
            Else
                mThetaWr(i) = mThetaWf(i) - 1000 * mPhiAvg(i) / (mVavg(i) * calSpecAcqua)
            End If
            mThetaAvg(i) = (mThetaWf(i) + mThetaWr(i)) / 2
        Next
    End Sub

    ''' <summary>
    ''' For each month this resets the totals, writes each pipe's PhiL and adds it to mPhiL. The
    ''' formula is chosen by mBaria and by bs, and it reads mThetaAvg, so CalcThetaFr, or ThetaAvg
    ''' set directly, must come first.
    ''' </summary>
    Public Sub CalcPhiL(ByVal bs As Byte, ByVal tipoDistr As Byte)
        For i As Integer = 1 To 12
            mPhiL(i) = 0.0
            mPhiLrh(i) = 0.0
            If mBaria = 1 Then
                ' Here the difference is ambient minus circuit, the opposite sign from the non-air
                ' formulas. Months with mean temperature 0 or below leave those pipes' PhiL
                ' untouched.
                If bs = 3 Then
                    For Each T As ClsTubo In tubazioni
                        If mThetaAvg(i) > 0.0 Then
                            T.PhiL(i) = T.Psi * T.L * (T.ThetaA(i) - mThetaAvg(i))
                            mPhiL(i) += T.PhiL(i)
                        End If
                    Next
                Else
                    For Each T As ClsTubo In tubazioni
                        ' Uses the pipe's default indexed property minus ThetaOut, times Qve, with
                        ' no temperature guard.
                        T.PhiL(i) = T.Qve * (T(i) - T.ThetaOut(i))
                        mPhiL(i) += T.PhiL(i)
                    Next


                End If

            Else
                If bs = 3 Then
                    For Each T As ClsTubo In tubazioni
                        ' Only months with a mean strictly between 0 and 100 count; the
                        ' Krh-weighted share of each loss also goes into mPhiLrh.
                        If mThetaAvg(i) > 0.0 And mThetaAvg(i) < 100.0 Then
                            T.PhiL(i) = (T.fStaff * T.L * T.Psi + T.Leq * T.PsiNiso) * (T.ThetaA(i) - mThetaAvg(i))
                            mPhiL(i) += T.PhiL(i)
                            mPhiLrh(i) += T.PhiL(i) * T.Krh
                        End If
                    Next

                Else
                    Dim ore As Integer = 3
                    For Each T As ClsTubo In tubazioni

                        ' A zero mean gives zero loss; the pipe is still visited and adds 0 to
                        ' both totals.
                        If mThetaAvg(i) = 0.0 Then
                            T.PhiL(i) = 0.0
                        ElseIf bs = 1 And tipoDistr = 1 Then
                            ' The water volume L * pi * D^2 / 4 is scaled by 1000, calSpecAcqua
                            ' and ore / 24 with ore fixed at 3, and then multiplied by circuit
                            ' minus ambient.
                            T.PhiL(i) = T.L * 0.25 * T.D * T.D * Math.PI * 1000 * calSpecAcqua * ore / 24 * (mThetaAvg(i) - T.ThetaA(i))
                        Else
                            ' Insulated length fStaff * L at Psi plus equivalent length Leq at
                            ' PsiNiso, times circuit minus ambient temperature.
                            T.PhiL(i) = (T.fStaff * T.L * T.Psi + T.Leq * T.PsiNiso) * (mThetaAvg(i) - T.ThetaA(i))
                        End If
                        mPhiL(i) += T.PhiL(i)
                        mPhiLrh(i) += T.PhiL(i) * T.Krh
                    Next

                End If

            End If
        Next
    End Sub
    Public ReadOnly Property PhiL(ByVal Index As Integer) As Double
        Get
            PhiL = mPhiL(Index)
        End Get
    End Property
    Public ReadOnly Property PhiLrh(ByVal Index As Integer) As Double
        Get
            PhiLrh = mPhiLrh(Index)
        End Get
    End Property

    Public Property Fve() As Double
        Get
            Fve = mFve
        End Get
        Set(value As Double)
            mFve = value
        End Set
    End Property

    ''' <summary>
    ''' bAr fixes the flag for the object's life: 1 selects the air branches in CalcPhiL, and 0 lets
    ''' Apri(DR) load the system fields.
    ''' </summary>
    Public Sub New(ByVal bAr As Byte)
        mBaria = bAr
    End Sub

End Class
