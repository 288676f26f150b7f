' Holds a material's moisture- and temperature-dependent thermal conductivity and computes it at
' the design temperature and relative humidity. Bdina picks the model: with 1, a reference
' conductivity is scaled by exponential temperature and moisture factors over a sorption curve
' built from W100, Wrif and URrif; with 2, the value comes from the measured data sets in the
' ClsDatoDina fields. Apri loads a carDina row through SQLite or OleDb, falling back to the
' materiali table, then derives LambdaP. Salva writes the row and, for model 2, each data set.
' Several setters recompute the cached LambdaP, so inputs changed after loading stay consistent
' with it.
Imports System.Math
Imports System.Data.SQLite
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Public Class ClsCarDina
    ''' <summary>
    ''' Model selector: 1 is the factor model and 2 is measured data. The private Apri reads it from
    ''' the row only when it is -1 beforehand, so a caller must set -1 to get the stored model.
    ''' </summary>
    Public Bdina As Integer = 0
    '--variabili Input
    Dim mLambdaD As Double
    Dim mLambdaP As Double
    Dim mTprog As Double
    ' variabili input solo per caso 1
    Dim mTipo As Integer
    Dim mTipoUM As Byte
    Dim mW50 As Double
    Dim mW80 As Double
    Dim mW100 As Double
    Dim mURrif As Double
    Dim mWrif As Double
    Dim mFt As Double
    Dim mFw As Double
    Dim mA As Double
    ' Type 13 temperature factors, up to 20°C and above it, kept by CalcF for LambdaProg.
    Dim mFt1 As Double
    Dim mFt2 As Double
    ' variabili solo per caso 2
    Dim mURprog As Double
    ''' <summary>
    ''' Measured data sets used only when Bdina is 2. Each one is loaded and saved under its own
    ''' numeric code, and LambdaMis takes two codes.
    ''' </summary>
    Public Wmis As New ClsDatoDina
    Public Dws As New ClsDatoDina
    Public Dww As New ClsDatoDina
    Public MuMis As New ClsDatoDina
    Public LambdaMis As New ClsDatoDina
    Public Sd As New ClsDatoDina

    ''' <summary>
    ''' Copies the scalar inputs for model 1 or deep-copies the data sets for model 2, then copies
    ''' the design conditions. Assignments go through the properties, so their side effects run in
    ''' this order.
    ''' </summary>
    Function Clone() As ClsCarDina
        Dim c As New ClsCarDina
        With c
            .Bdina = Bdina
            ' The LambdaD setter already computes LambdaP here, while the clone's Tprog and URprog
            ' are still zero. The setters at the end recompute it.
            .LambdaD = mLambdaD
            If Bdina = 1 Then
                ' The Tipo setter runs CalcF, which queries the ft table and can overwrite TipoUM,
                ' W100, Wrif, URrif, Fw and Ft. The assignments after it put the copied values
                ' back.
                .Tipo = mTipo
                .TipoUM = mTipoUM
                .Ft = mFt
                .Fw = mFw
                .W100 = mW100
                .Wrif = mWrif
                .UrRif = mURrif
            ElseIf Bdina = 2 Then
                .Wmis = Wmis.Clone
                .Dws = Dws.Clone
                .Dww = Dww.Clone
                .MuMis = MuMis.Clone
                .LambdaMis = LambdaMis.Clone
                .Sd = Sd.Clone
            End If
            ' Tprog and then UrProg each recompute LambdaP, so the clone ends with a value for its
            ' own design conditions, taken from LambdaMis and Wmis when Bdina is 2.
            .Tprog = mTprog
            .UrProg = mURprog
        End With
        Return c
    End Function

    ''' <summary>
    ''' Copies one row into the fields. Each group of reads sits in a Try, so a missing column
    ''' leaves the fields from that point on unchanged.
    ''' </summary>
    Private Sub Apri(ByVal dr As IDataReader)
        If Bdina = -1 Then
            Try
                Bdina = CByte(dr("bDina"))
            Catch ex As Exception
                ' caso struttura originale
                mLambdaD = dr("lambdaD")
                mFt = dr("fT")
                mFw = dr("fw")
                ' A nonzero sum converts to True. For example, lambdaD 0.04 with zero factors
                ' selects model 1, while all zeros leave Bdina at -1.
                If mLambdaD + mFt + mFw Then Bdina = 1
            End Try
        End If
        ' Design conditions are optional columns; if they are absent, the current values stay.
        Try
            mTprog = dr("Tprog")
            mURprog = dr("URprog")
        Catch ex As Exception
        End Try
        If Bdina = 1 Then
            Try
                mTipoUM = dr("tipoUM")
                mTipo = dr("tipo")
                mLambdaD = dr("lambdaD")
                mFt = dr("fT")
                mFw = dr("fw")
                mW100 = dr("w100")
                mWrif = dr("Wrif")
                mURrif = dr("URrif")
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads the row matching all three keys. When the carDina table does not exist, it reads the
    ''' materiali row with the same ID and nr; any other failure returns with nothing changed. After
    ''' reading, it derives LambdaD and LambdaP for the model found.
    ''' </summary>
    Sub Apri(ByVal cnn As SQLiteConnection, ByVal ID As Integer, ByVal IDpar As Integer, ByVal nr As Integer)
        Dim s As String = "SELECT * FROM carDina WHERE  IDpar=" & IDpar & " AND ID=" & ID & " AND nr=" & nr
        Dim comm As New SQLiteCommand(s, cnn)
        Dim dr As SQLiteDataReader
        Try
            dr = comm.ExecuteReader()
        Catch ex As Exception
            ' The Like pattern matches the database message for a missing table anywhere in its
            ' text.
            If ex.Message Like "*no such table*" Then
                s = "SELECT * FROM materiali WHERE ID=" & ID & " AND nr=" & nr
                comm.CommandText = s
                Try
                    dr = comm.ExecuteReader()
                Catch ex1 As Exception
                    Exit Sub
                End Try
            Else
                Exit Sub
            End If
        End Try
        If dr.HasRows Then
            dr.Read()
            Apri(dr)
        Else
            dr.Close()
            Exit Sub
        End If
        dr.Close()
        If Bdina = 1 Then
            '-- lettura per ora necessaria solo per caso 1
            If mTipo = 13 Then CalcF() Else mLambdaP = LambdaProg(mTprog, mURprog)
        ElseIf Bdina = 2 Then
            Wmis.Apri(cnn, ID, IDpar, nr, 1)
            Dws.Apri(cnn, ID, IDpar, nr, 2)
            Dww.Apri(cnn, ID, IDpar, nr, 3)
            MuMis.Apri(cnn, ID, IDpar, nr, 4)
            LambdaMis.Apri(cnn, ID, IDpar, nr, 5)
            ' The same LambdaMis object is opened with code 5 and then with code 6, matching the
            ' two Salva calls.
            LambdaMis.Apri(cnn, ID, IDpar, nr, 6)
            Sd.Apri(cnn, ID, IDpar, nr, 10)
            mLambdaD = LambdaMis.VxRif
            ' The design conductivity comes from LambdaMis at Tprog and at the water content that
            ' Wmis gives for URprog.
            mLambdaP = LambdaMis.V(mTprog, Wmis.V(mURprog))
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the SQLite overload, with two differences. Any failure of the first query falls
    ''' back to materiali. When no row is found, the reader is closed and the derivation still runs
    ''' on the current fields.
    ''' </summary>
    Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer, ByVal IDpar As Integer, ByVal nr As Integer)
        Dim s As String = "SELECT * FROM carDina WHERE  IDpar=" & IDpar & " AND ID=" & ID & " AND nr=" & nr
        Dim comm As New OleDbCommand(s, cnn)
        Dim dr As OleDbDataReader
        Try
            dr = comm.ExecuteReader()
        Catch ex As Exception
            s = "SELECT * FROM materiali WHERE ID=" & ID & " AND nr=" & nr
            comm.CommandText = s
            Try
                dr = comm.ExecuteReader()
            Catch ex1 As Exception
                Exit Sub
            End Try
        End Try
        If dr.HasRows Then
            dr.Read()
            Apri(dr)
        End If
        dr.Close()
        If Bdina = 1 Then
            '-- lettura per ora necessaria solo per caso 1
            If mTipo = 13 Then CalcF() Else mLambdaP = LambdaProg(mTprog, mURprog)
        ElseIf Bdina = 2 Then
            Wmis.Apri(cnn, ID, IDpar, nr, 1)
            Dws.Apri(cnn, ID, IDpar, nr, 2)
            Dww.Apri(cnn, ID, IDpar, nr, 3)
            MuMis.Apri(cnn, ID, IDpar, nr, 4)
            LambdaMis.Apri(cnn, ID, IDpar, nr, 5)
            LambdaMis.Apri(cnn, ID, IDpar, nr, 6)
            Sd.Apri(cnn, ID, IDpar, nr, 10)
            mLambdaD = LambdaMis.VxRif
            mLambdaP = LambdaMis.V(mTprog, Wmis.V(mURprog))
        End If
    End Sub
    ''' <summary>
    ''' No DELETE runs before the INSERT here, unlike the SQLite overload.
    ''' </summary>
    Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer, ByVal IDpar As Integer, ByVal nr As Integer)
        Dim comm As New OleDbCommand("", cnn)
        ' The row is created with its keys, the model and the design conditions. The other columns
        ' are filled by an UPDATE that matches the same keys.
        comm.CommandText = "INSERT INTO carDina (ID, IDpar, nr, bDina, Tprog, URprog) VALUES (" & ID & "," & IDpar & "," & nr & ",?,?,?)"
        ' OleDb binds the ? placeholders by position, so the order of these additions must match
        ' the column list.
        comm.Parameters.AddWithValue("@bDina", Bdina) : comm.Parameters.AddWithValue("@Tprog", mTprog) : comm.Parameters.AddWithValue("@URprog", mURprog)
        With comm
            .ExecuteNonQuery()
            ' The UPDATE has no placeholders, so the INSERT's parameters are removed before the
            ' command text changes.
            .Parameters.Clear()
            If Bdina = 1 Then
                ' Each number is turned to text with ToString and passed through VirgPunto before
                ' being joined into the SQL. Tprog and URprog are written again, although the
                ' INSERT already set them.
                .CommandText = "UPDATE carDina SET tipo=" & mTipo & ", tipoUM=" & mTipoUM & ", lambdaD=" & VirgPunto(mLambdaD.ToString) & ", Ft=" & VirgPunto(mFt.ToString) & ", Fw=" & VirgPunto(mFw.ToString) & ", W100=" & VirgPunto(mW100.ToString) & ", Wrif=" & VirgPunto(mWrif.ToString) & ", URrif=" & VirgPunto(mURrif.ToString) _
                    & ", Tprog=" & VirgPunto(mTprog.ToString) & ", URprog=" & VirgPunto(mURprog.ToString) _
                    & " WHERE ID=" & ID & " AND IDpar=" & IDpar & " AND nr=" & nr
                .ExecuteNonQuery()
            ElseIf Bdina = 2 Then
                ' For model 2 the data sets go to their own storage.
                Wmis.Salva(cnn, ID, IDpar, nr, 1)
                Dws.Salva(cnn, ID, IDpar, nr, 2)
                Dww.Salva(cnn, ID, IDpar, nr, 3)
                MuMis.Salva(cnn, ID, IDpar, nr, 4)
                LambdaMis.Salva(cnn, ID, IDpar, nr, 5)
                LambdaMis.Salva(cnn, ID, IDpar, nr, 6)
                Sd.Salva(cnn, ID, IDpar, nr, 10)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Deletes any row with the same keys so that the insert replaces it. If the DELETE fails, the
    ''' table is created and saving continues.
    ''' </summary>
    Sub Salva(ByVal cnn As SQLiteConnection, ByVal ID As Integer, ByVal IDpar As Integer, ByVal nr As Integer)
        Dim s As String = "DELETE FROM carDina WHERE IDpar=" & IDpar & " AND ID=" & ID & " AND nr=" & nr
        Dim comm As New SQLiteCommand(s, cnn)
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            ' The pattern "**" matches any message, so every DELETE failure leads to CreaTabella.
            If ex.Message Like "**" Then CreaTabella(cnn)
        End Try
        comm.CommandText = "INSERT INTO carDina (ID, IDpar, nr, bDina, Tprog, URprog) VALUES (" & ID & "," & IDpar & "," & nr & ",@bDina,@Tprog,@URprog)"
        comm.Parameters.AddWithValue("@bDina", Bdina) : comm.Parameters.AddWithValue("@Tprog", mTprog) : comm.Parameters.AddWithValue("@URprog", mURprog)
        comm.ExecuteNonQuery()
        If Bdina = 1 Then
            comm.CommandText = "UPDATE carDina SET tipo=" & mTipo & ", tipoUM=" & mTipoUM & ", lambdaD=" & VirgPunto(mLambdaD.ToString) & ", Ft=" & VirgPunto(mFt.ToString) & ", Fw=" & VirgPunto(mFw.ToString) & ", W100=" & VirgPunto(mW100.ToString) & ", Wrif=" & VirgPunto(mWrif.ToString) & ", URrif=" & VirgPunto(mURrif.ToString) _
                    & ", Tprog=" & VirgPunto(mTprog.ToString) & ", URprog=" & VirgPunto(mURprog.ToString) _
                    & " WHERE ID=" & ID & " AND IDpar=" & IDpar & " AND nr=" & nr
            comm.ExecuteNonQuery()
        ElseIf Bdina = 2 Then
            Wmis.Salva(cnn, ID, IDpar, nr, 1)
            Dws.Salva(cnn, ID, IDpar, nr, 2)
            Dww.Salva(cnn, ID, IDpar, nr, 3)
            MuMis.Salva(cnn, ID, IDpar, nr, 4)
            LambdaMis.Salva(cnn, ID, IDpar, nr, 5)
            LambdaMis.Salva(cnn, ID, IDpar, nr, 6)
            Sd.Salva(cnn, ID, IDpar, nr, 10)
        End If

    End Sub
    ''' <summary>
    ''' The columns and zero defaults match the fields that Apri reads and Salva writes. SQLite
    ''' compares column names without regard to case, so UrProg serves the URprog reads.
    ''' </summary>
    Private Sub CreaTabella(ByVal cnn As SQLiteConnection)
        Dim strComm As String = "CREATE TABLE carDina (
	    IDpar INTEGER DEFAULT 0,
	    ID INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        bDina BYTE DEFAULT 0,
        tipo TINYINT DEFAULT 0,
	    tipoUM TINYINT DEFAULT 0,
	    lambdaD DOUBLE DEFAULT 0,
    	Ft DOUBLE DEFAULT 0,
	    Fw DOUBLE DEFAULT 0,
	    W100 DOUBLE DEFAULT 0,
	    Wrif DOUBLE DEFAULT 0,
	    URrif DOUBLE DEFAULT 0,
	    Tprog DOUBLE DEFAULT 0,
        UrProg DOUBLE DEFAULT 0)"
        Dim comm As New SQLiteCommand(strComm, cnn)
        comm.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' A cached value: it is set by Apri, CalcF and the setters, not computed when read.
    ''' </summary>
    Public ReadOnly Property LambdaP() As Double
        Get
            Return mLambdaP
        End Get
    End Property
    Public Property LambdaD() As Double
        Get
            Return mLambdaD
        End Get
        Set(value As Double)
            ' This setter always uses LambdaProg, even when Bdina is 2, unlike the Tprog and
            ' UrProg setters.
            mLambdaD = value
            mLambdaP = LambdaProg(mTprog, mURprog)
        End Set
    End Property
    ''' <summary>
    ''' Setting the type runs CalcF, which reads the database and may replace the sorption data, Fw,
    ''' Ft and LambdaP. Set the type before adjusting those values by hand.
    ''' </summary>
    Public Property Tipo() As Integer
        Get
            Return mTipo
        End Get
        Set(value As Integer)
            mTipo = value
            CalcF()
        End Set
    End Property
    ''' <summary>
    ''' W50 and W80 are filled only by CalcF, from the ft table.
    ''' </summary>
    Public ReadOnly Property W50 As Double
        Get
            Return mW50
        End Get
    End Property
    Public ReadOnly Property W80 As Double
        Get
            Return mW80
        End Get
    End Property
    Public Property W100 As Double
        Get
            Return mW100
        End Get
        Set(value As Double)
            mW100 = value
        End Set
    End Property
    Public Property UrProg() As Double
        Get
            Return mURprog
        End Get
        Set(value As Double)
            mURprog = value
            ' Model 2 reads the measured curves; every other value of Bdina uses the factor
            ' formula.
            If Bdina = 2 Then
                mLambdaP = LambdaMis.V(mTprog, Wmis.V(mURprog))
            Else
                mLambdaP = LambdaProg(mTprog, mURprog)
            End If
        End Set
    End Property
    Public Property UrRif() As Double
        Get
            Return mURrif
        End Get
        Set(value As Double)
            mURrif = value
        End Set
    End Property
    Public Property Wrif() As Double
        Get
            Return mWrif
        End Get
        Set(value As Double)
            mWrif = value
        End Set
    End Property
    Public Property TipoUM() As Byte
        Get
            Return mTipoUM
        End Get
        Set(value As Byte)
            mTipoUM = value
        End Set
    End Property
    Public Property Fw() As Double
        Get
            Return mFw
        End Get
        Set(value As Double)
            mFw = value
            mLambdaP = LambdaProg(mTprog, mURprog)
        End Set
    End Property
    ''' <summary>
    ''' Loads the ft rows for the current type, ordered by ID, into the arrays from index 1. Any row
    ''' with tipoUmid above zero sets the sorption data, with the reference state at 50% humidity
    ''' and Wrif equal to W50, and a later such row wins. Type 13 keeps the first two ft values as
    ''' slopes. Other types take Ft from LambdaD over the tabulated points, clamped at both ends,
    ''' and then LambdaP is recomputed.
    ''' </summary>
    Private Sub CalcF()
        Dim lambda(5) As Double, ftv(5) As Double
        Dim comm As New OleDbCommand("SELECT * FROM ft WHERE IDmat=" & mTipo & " ORDER BY ID", conn)
        Dim dr As OleDbDataReader = comm.ExecuteReader
        Dim i As Integer
        While dr.Read
            ' With no rows, i stays 0. A positive LambdaD then exceeds lambda(0), which is 0, so
            ' Ft becomes ftv(0), which is 0.
            i += 1
            lambda(i) = dr("lambda")
            ftv(i) = dr("ft")
            If CByte(dr("tipoUmid")) > 0 Then
                mTipoUM = dr("tipoUmid")
                mW50 = dr("W50")
                mW80 = dr("W80")
                mW100 = dr("W100")
                mURrif = 0.5
                mWrif = mW50
                mFw = dr("fw")
            End If
        End While
        dr.Close()
        If mTipo = 13 Then
            mFt1 = ftv(1) : mFt2 = ftv(2)
            mLambdaP = LambdaProg(mTprog, mURprog, 1, ftv(1), ftv(2))
            Return
        End If
        '--- calcolo tra punti
        If i = 1 Then
            mFt = ftv(1)
        Else
            ' Outside the table the nearest end value is used. For example, with points at lambda
            ' 0.03 and 0.05, a LambdaD of 0.06 takes the ft of the 0.05 point.
            If mLambdaD > lambda(i) Then
                mFt = ftv(i)
            ElseIf mLambdaD < lambda(1) Then
                mFt = ftv(1)
            Else
                ' Finds the first point whose lambda is at or above LambdaD and interpolates
                ' between it and the point before it.
                For n As Integer = 2 To i
                    If mLambdaD <= lambda(n) Then
                        mFt = Interp(mLambdaD, lambda(n - 1), lambda(n), ftv(n - 1), ftv(n))
                        Exit For
                    End If
                Next
            End If
        End If
        mLambdaP = LambdaProg(mTprog, mURprog)
    End Sub
    Public Property Tprog() As Double
        Get
            Return mTprog
        End Get
        Set(value As Double)
            mTprog = value
            If Bdina = 2 Then
                mLambdaP = LambdaMis.V(mTprog, Wmis.V(mURprog))
            Else
                mLambdaP = LambdaProg(mTprog, mURprog)
            End If
        End Set
    End Property
    Public Property Ft() As Double
        Get
            Return mFt
        End Get
        Set(value As Double)
            mFt = value
            mLambdaP = LambdaProg(mTprog, mURprog)
        End Set
    End Property
    ''' <summary>
    ''' λ = LambdaD·exp(Ft·(Tp−10))·exp(Fw·(W(URp)−W(0.5))), which equals LambdaD at 10°C and 50%
    ''' humidity. For example, Ft = 0.01 at 30°C gives a factor of exp(0.2) ≈ 1.221.
    ''' Type 13 always takes the two slopes, with the factors CalcF kept.
    ''' </summary>
    Public Function LambdaProg(Tp As Double, URp As Double, Optional ByVal tipoCalc As Byte = 0, Optional ByVal ft1 As Double = 0, Optional ByVal ft2 As Double = 0) As Double
        ' A call without tipoCalc on a type-13 material is sent to the two-slope branch with the
        ' kept factors.
        If tipoCalc = 0 AndAlso mTipo = 13 Then Return LambdaProg(Tp, URp, 1, mFt1, mFt2)
        Dim lam As Double
        Dim t0 As Double = 10.0
        If tipoCalc = 1 Then
            ' The first slope runs from 10 °C up to 20 °C, and the second applies beyond that, so
            ' the curve is continuous at 20. For example, ft1 0.01, ft2 0.02 and Tp 30 give
            ' exp(0.1)·exp(0.2) = exp(0.3) ≈ 1.350.
            If Tp > 20 Then
                lam = mLambdaD * Exp(ft1 * (20.0 - t0)) * Exp(ft2 * (Tp - 20))
            Else
                lam = mLambdaD * Exp(ft1 * (Tp - t0))
            End If
        Else
            lam = mLambdaD * Exp(mFt * (Tp - t0))
        End If
        ' When Fw is zero or negative, humidity has no effect.
        If mFw > 0 Then
            Dim wp As Double = W(URp)
            Dim wp50 As Double = W(0.5)
            lam *= Exp(mFw * (wp - wp50))
        End If
        Return lam
    End Function
    ''' <summary>
    ''' Sorption-curve parameter chosen so that W(URrif) = Wrif and W(1) = W100. For example, W100
    ''' 0.1, Wrif 0.02 and URrif 0.5 give B = 0.04/0.03 ≈ 1.333 and W(0.5) = 0.02. A zero Wrif is
    ''' replaced by 0.0001 and kept in the field. A zero denominator gives 0.
    ''' </summary>
    Public Function B() As Double
        If mWrif = 0 Then mWrif = 0.0001
        If mURrif * mW100 - mWrif = 0 Then
            Return 0
        Else
            Return mURrif * (mW100 - mWrif) / (mURrif * mW100 - mWrif)
        End If
    End Function
    ''' <summary>
    ''' Water content at relative humidity ur, given as a fraction from 0 to 1. B is recomputed on
    ''' each use, and the function returns 0 where ur equals B, avoiding division by zero.
    ''' </summary>
    Public Function W(ur As Double) As Double
        If B() = ur Then
            Return 0
        Else
            Return mW100 * (B() - 1) * ur / (B() - ur)
        End If
    End Function
    ''' <summary>
    ''' Derivative of W with respect to ur: W100·(B−1)·B/(B−ur)², with the same guard at ur = B.
    ''' </summary>
    Public Function DWphi(ur As Double) As Double
        If B() = ur Then
            Return 0
        Else
            Return mW100 * (B() - 1) * B() / ((B() - ur) ^ 2)
        End If
    End Function
    ''' <summary>
    ''' Water contents are multiplied by rhoMat when TipoUM is 1 and by rhoW otherwise. At full
    ''' saturation the exponent is 0, so the result reduces to 3.8·(mA/wp100)².
    ''' </summary>
    Public Function Dw(ur As Double, rhoMat As Double) As Double
        Dim wp As Double = W(ur)
        Dim wp100 As Double = mW100
        If mTipoUM = 1 Then
            wp *= rhoMat
            wp100 *= rhoMat
        Else
            wp *= rhoW
            wp100 *= rhoW
        End If
        Return 3.8 * (mA / wp100) ^ 2 * (1000.0 ^ ((wp) / wp100 - 1))
    End Function
    ''' <summary>
    ''' Clears the chart, then plots conductivity from 0 to 80 °C at UrProg through LambdaProg. When
    ''' the value at 80 °C is zero, the method returns with axes but no series.
    ''' </summary>
    Public Sub DisegnaTLam(ByRef chartT As Chart)
        chartT.Series.Clear()
        chartT.ChartAreas.Clear()
        chartT.Titles.Clear()
        Dim ttl As New Title With {
            .Text = "Temperatura - Conduttività",
            .Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        }
        chartT.Titles.Add(ttl)
        Dim CAT As New ChartArea("areaT")
        With CAT.AxisX
            .Minimum = 0
            .Maximum = 80
            .Interval = 20
            .Title = "[°C]"
            .TitleAlignment = StringAlignment.Far
            .MajorGrid.LineColor = Color.Gray
        End With
        With CAT.AxisY
            .Title = "[W/mK]"
            .TitleAlignment = StringAlignment.Far
            .MajorGrid.LineColor = Color.Gray
            .LabelStyle.Format = "0.000"
        End With
        chartT.ChartAreas.Add(CAT)
        Dim SERT As New Series("serieT") With {
            .ChartType = SeriesChartType.Line,
            .Color = Color.Black,
            .BorderWidth = 2,
            .IsVisibleInLegend = False
            }
        ' 20 steps of 4 °C give 21 points, both ends included.
        Dim np As Integer = 20, t1 As Double = 0, t2 As Double = 80, dt = (t2 - t1) / np
        If LambdaProg(80, UrProg) = 0 Then Exit Sub
        For i As Integer = 0 To np
            Dim T As Double = t1 + i * dt
            Dim lambda As Double = LambdaProg(T, UrProg)
            SERT.Points.AddXY(T, lambda)
        Next
        chartT.Series.Add(SERT)
    End Sub
    Public Sub DisegnaUrW(ByRef chartUR As Chart)
        chartUR.Series.Clear()
        chartUR.ChartAreas.Clear()
        chartUR.Titles.Clear()
        Dim ttl As New Title With {
            .Text = "Umidità relativa - Contenuto d'acqua",
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        }
        chartUR.Titles.Add(ttl)
        Dim CA As New ChartArea("areaUR")
        With CA.AxisX
            .Minimum = 0
            .Maximum = 100
            .Interval = 20
            .Title = "[%]"
            .TitleAlignment = StringAlignment.Far
            .MajorGrid.LineColor = Color.Gray
        End With
        With CA.AxisY
            ' The axis unit follows TipoUM: mass ratio for 1, volume ratio otherwise.
            .Title = String.Format("[{0}]", If(TipoUM = 1, "kg/kg", "m³/m³"))
            .TitleAlignment = StringAlignment.Far
            .MajorGrid.LineColor = Color.Gray
            .LabelStyle.Format = "0.000"
        End With
        chartUR.ChartAreas.Add(CA)
        ' Without W100 the curve is undefined, so only empty axes are drawn.
        If W100 = 0 Then Exit Sub
        Dim SER As New Series("serieUR") With {
            .ChartType = SeriesChartType.Line,
            .Color = Color.Black,
            .BorderWidth = 2,
            .IsVisibleInLegend = False
        }
        Dim n As Integer = 20
        For i As Integer = 0 To n
            ' Humidity runs from 0 to 1 in steps of 0.05 for W and is plotted as a percentage.
            Dim URp As Double = i / n
            Dim URperc As Double = URp * 100
            Dim wp As Double = W(URp)
            SER.Points.AddXY(URperc, wp)
        Next
        chartUR.Series.Add(SER)
    End Sub
    Public Sub DisegnaWLam(ByRef chartW As Chart)
        chartW.Series.Clear()
        chartW.ChartAreas.Clear()
        chartW.Titles.Clear()
        Dim ttl As New Title With {
.Text = "Umidità relativa - Conduttività",
.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)
}
        chartW.Titles.Add(ttl)
        Dim CA As New ChartArea("areaW")
        With CA.AxisX
            .Minimum = 0
            .Maximum = 100
            .Interval = 20
            .Title = "[%]"
            .TitleAlignment = StringAlignment.Far
            .MajorGrid.LineColor = Color.Gray
        End With
        With CA.AxisY
            .Title = "[W/mK]"
            .TitleAlignment = StringAlignment.Far
            .MajorGrid.LineColor = Color.Gray
            .LabelStyle.Format = "0.000"
        End With
        chartW.ChartAreas.Add(CA)
        ' Plots conductivity against humidity at Tprog. When the value at 100% is zero, for
        ' example with LambdaD zero, no series is added.
        If LambdaProg(Tprog, 1.0) = 0 Then Exit Sub
        Dim SER As New Series("serieW") With {
            .ChartType = SeriesChartType.Line,
            .Color = Color.Black,
            .BorderWidth = 2,
            .IsVisibleInLegend = False
            }
        Dim n As Integer = 20
        For i As Integer = 0 To n
            Dim URp As Double = i / n
            Dim URperc As Double = URp * 100
            Dim lambda As Double = LambdaProg(Tprog, URp)
            SER.Points.AddXY(URperc, lambda)
        Next
        chartW.Series.Add(SER)
    End Sub
End Class
