''' <summary>
''' Holds the moisture and temperature parameters of one material, loads and saves them in a
''' carDinaMat table through either SQLite or OleDb, and derives a design conductivity from them.
''' Apri fills the fields from the first matching row, then either runs CalcF or recomputes LambdaP
''' directly. CalcF reads the ft table through the shared conn connection to pick the temperature
''' factor and, for flagged rows, the moisture curve. LambdaP is cached: LambdaProg multiplies
''' LambdaD by a temperature exponential and a moisture exponential built on W, whose curve shape
''' comes from B. Setters of LambdaD, Tprog, UrProg, Ft and Fw refresh that cache; the others don't.
''' </summary>
Public Class ClsCarDinaMat
	Private mLambdaD As Double
	Private mLambdaP As Double
	Private mTprog As Double
	Private mTipo As Integer
	Private mTipoUM As Byte = 2
	Private mW50 As Double
	Private mW80 As Double
	Private mW100 As Double = 0.25
	Private mURrif As Double = 0.5
	Private mWrif As Double = 0.04
	Private mFt As Double = 0.001
	Private mFw As Double = 4
	Private mURprog As Double
	Private mA As Double = 0.1
	' Type 13 temperature factors, up to 20 °C and above it, kept by CalcF for LambdaProg.
	Private mFt1 As Double
	Private mFt2 As Double

	''' <summary>
	''' Tipo is assigned first because its setter runs CalcF, which queries the ft table and may
	''' overwrite TipoUM, W100, Wrif, UrRif, Fw and Ft; the later assignments put the source's
	''' values back over them. W50 and W80 have no setter, so they hold whatever CalcF read.
	''' </summary>
	Public Function Clone() As ClsCarDinaMat
		Clone = New ClsCarDinaMat
		With Clone
			.Tipo = mTipo
			.TipoUM = mTipoUM
			.LambdaD = mLambdaD
			.Tprog = mTprog
			.Ft = mFt
			.Fw = mFw
			.W100 = mW100
			.Wrif = mWrif
			.UrRif = mURrif
			.UrProg = mURprog
		End With
	End Function
	Public Sub Apri(ByRef cnn As SQLite.SQLiteConnection, cat As String, IDpar As Integer, IDmat As Integer)
		Dim sqlQuery As String
		Dim rsData As SQLite.SQLiteDataReader

		sqlQuery = "SELECT * FROM carDinaMat WHERE cat=@cat AND IDpar = " & IDpar & " AND IDmat = " & IDmat
		Dim cmd = New SQLite.SQLiteCommand(sqlQuery, cnn)
		cmd.Parameters.AddWithValue("@cat", cat)
		Try
			rsData = cmd.ExecuteReader
		Catch ex As Exception
			If ex.Message Like "*no such table*" Then
				sqlQuery = "SELECT * FROM materiali WHERE cat=@cat AND ID = " & IDmat
				cmd.CommandText = sqlQuery
				Try
					rsData = cmd.ExecuteReader
				Catch exx As Exception
					Exit Sub
				End Try
			Else
				Exit Sub
			End If
		End Try

		' With no row the fields keep their previous values, but LambdaP is still recomputed
		' below. A failing column read stops the copy there, keeping the columns read before it.
		If rsData.HasRows Then
			rsData.Read()
			Try
				mTipoUM = rsData.Item("tipoUM")
				mTipo = rsData.Item("tipo")
				mLambdaD = rsData.Item("lambdaD")
				mFt = rsData.Item("fT")
				mFw = rsData.Item("fw")
				mW100 = rsData.Item("w100")
				mWrif = rsData.Item("Wrif")
				mURrif = rsData.Item("URrif")
				mTprog = rsData.Item("Tprog")
				mURprog = rsData.Item("URprog")

			Catch ex As Exception
			End Try
		End If
		rsData.Close()
		If mTipo = 13 Then CalcF() Else mLambdaP = LambdaProg(mTprog, mURprog)

	End Sub
	Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, cat As String, IDpar As Integer, IDmat As Integer)
		Dim sqlQuery As String
		Dim rsData As OleDb.OleDbDataReader

		' OleDb binds ? placeholders by position, so the parameter name does not matter. Unlike
		' the SQLite overload, any failure here triggers the materiali fallback.
		sqlQuery = "SELECT * FROM carDinaMat WHERE cat=? AND IDpar = " & IDpar & " AND IDmat = " & IDmat
		Dim cmd = New OleDb.OleDbCommand(sqlQuery, cnn)
		cmd.Parameters.AddWithValue("@cat", cat)
		Try
			rsData = cmd.ExecuteReader
		Catch ex As Exception
			sqlQuery = "SELECT * FROM materiali WHERE cat=? AND ID = " & IDmat
			cmd.CommandText = sqlQuery
			Try
				rsData = cmd.ExecuteReader
			Catch exx As Exception
				Exit Sub
			End Try
		End Try

		If rsData.HasRows Then
			rsData.Read()
			' These reads are not inside a Try, so a missing column or a DBNull that cannot
			' convert raises to the caller.
			mTipo = rsData!tipo
			mTipoUM = rsData!tipoUM
			mLambdaD = rsData!lambdaD
			mFt = rsData!fT
			mFw = rsData!fw
			mW100 = rsData!w100
			mWrif = rsData!Wrif
			mURrif = rsData!URrif
			mTprog = rsData!Tprog
			mURprog = rsData!URprog

		End If
		rsData.Close()
		If mTipo = 13 Then CalcF() Else mLambdaP = LambdaProg(mTprog, mURprog)

	End Sub

	''' <summary>
	''' Saving is delete-then-insert on the category, IDpar and IDmat key, so repeated saves replace
	''' the row instead of adding another.
	''' </summary>
	Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, cat As String, IDpar As Integer, IDmat As Integer)
		Dim cmd As OleDb.OleDbCommand
		Dim stmp As String

		stmp = "DELETE FROM carDinaMat WHERE cat=? AND IDpar = " & IDpar & " AND IDmat = " & IDmat
		cmd = New OleDb.OleDbCommand(stmp, cnn)
		cmd.Parameters.AddWithValue("@cat", cat)
		Try
			cmd.ExecuteNonQuery()
		Catch ex As Exception
			' The pattern ** matches any message, so every delete failure leads to a CreaTabella
			' attempt before the insert.
			If ex.Message Like "**" Then
				CreaTabella(cnn)
			End If
		End Try

		' The command keeps the cat parameter bound for the delete, and the single ? in VALUES
		' takes it. Numbers go into the SQL text through VirgPunto, and an insert failure is not
		' caught.
		cmd.CommandText = "INSERT INTO carDinaMat (cat, IDpar, IDmat, tipo, tipoUM, lambdaD, Ft, Fw, W100, Wrif, URrif, Tprog, URprog) VALUES (?," & IDpar & "," & IDmat & "," & mTipo & "," & mTipoUM & "," & mLambdaD.ToString.VirgPunto & "," & mFt.ToString.VirgPunto & "," & mFw.ToString.VirgPunto & "," & mW100.ToString.VirgPunto & "," & mWrif.ToString.VirgPunto & "," & mURrif.ToString.VirgPunto & "," & mTprog.ToString.VirgPunto & "," & mURprog.ToString.VirgPunto & ")"
		cmd.ExecuteNonQuery()
	End Sub
	Public Sub Salva(ByRef cnn As SQLite.SQLiteConnection, cat As String, IDpar As Integer, IDmat As Integer)
		Dim cmd As SQLite.SQLiteCommand
		Dim stmp As String

		stmp = "DELETE FROM carDinaMat WHERE cat=@cat AND IDpar = " & IDpar & " AND IDmat = " & IDmat
		cmd = New SQLite.SQLiteCommand(stmp, cnn)
		cmd.Parameters.AddWithValue("@cat", cat)
		Try
			cmd.ExecuteNonQuery()
		Catch ex As Exception
			If ex.Message Like "**" Then
				CreaTabella(cnn)
			End If
		End Try

		' @cat again resolves to the parameter added for the delete.
		cmd.CommandText = "INSERT INTO carDinaMat (cat, IDpar, IDmat, tipo, tipoUM, lambdaD, Ft, Fw, W100, Wrif, URrif, Tprog, URprog) VALUES (@cat," & IDpar & "," & IDmat & "," & mTipo & "," & mTipoUM & "," & mLambdaD.ToString.VirgPunto & "," & mFt.ToString.VirgPunto & "," & mFw.ToString.VirgPunto & "," & mW100.ToString.VirgPunto & "," & mWrif.ToString.VirgPunto & "," & mURrif.ToString.VirgPunto & "," & mTprog.ToString.VirgPunto & "," & mURprog.ToString.VirgPunto & ")"
		cmd.ExecuteNonQuery()
	End Sub
	''' <summary>
	''' Errors are swallowed, so an existing table or any other failure is ignored. The OleDb
	''' version differs only in naming the byte column type BYTE.
	''' </summary>
	Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection)
		Dim Sql As String
		Dim cmd As SQLite.SQLiteCommand

		Sql = "CREATE TABLE carDinaMat (
	    IDpar INTEGER DEFAULT 0,
	    IDmat INTEGER DEFAULT 0,
        cat TEXT DEFAULT '',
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
		cmd = New SQLite.SQLiteCommand(Sql, cnn)
		Try
			cmd.ExecuteNonQuery()
		Catch ex As Exception
		End Try
	End Sub
	Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
		Dim Sql As String
		Dim cmd As OleDb.OleDbCommand

		Sql = "CREATE TABLE carDinaMat (
	    IDpar INTEGER DEFAULT 0,
	    IDmat INTEGER DEFAULT 0,
        cat TEXT DEFAULT '',
	    tipo BYTE DEFAULT 0,
	    tipoUM BYTE DEFAULT 0,
	    lambdaD DOUBLE DEFAULT 0,
    	Ft DOUBLE DEFAULT 0,
	    Fw DOUBLE DEFAULT 0,
	    W100 DOUBLE DEFAULT 0,
	    Wrif DOUBLE DEFAULT 0,
	    URrif DOUBLE DEFAULT 0,
	    Tprog DOUBLE DEFAULT 0,
        UrProg DOUBLE DEFAULT 0)"
		cmd = New OleDb.OleDbCommand(Sql, cnn)
		Try
			cmd.ExecuteNonQuery()
		Catch ex As Exception
		End Try
	End Sub

	ReadOnly Property LambdaP As Double
		Get
			LambdaP = mLambdaP
		End Get
	End Property

	Property LambdaD As Double
		Get
			LambdaD = mLambdaD
		End Get
		Set(ByVal value As Double)
			mLambdaD = value
			mLambdaP = LambdaProg(mTprog, mURprog)

		End Set
	End Property
	Property Tipo As Integer
		Get
			Tipo = mTipo
		End Get
		Set(ByVal value As Integer)
			' Setting Tipo runs CalcF, which needs the shared conn connection open and the ft
			' table present.
			mTipo = value
			CalcF()
		End Set
	End Property
	''' <summary>
	''' W50 and W80 are filled only by CalcF, from ft rows with tipoUmid above zero.
	''' </summary>
	ReadOnly Property W50 As Double
		Get
			W50 = mW50
		End Get
	End Property
	ReadOnly Property W80 As Double
		Get
			W80 = mW80
		End Get
	End Property

	''' <summary>
	''' W100, UrRif, Wrif and TipoUM change the moisture curve but do not refresh LambdaP, which
	''' stays stale until a refreshing setter or Apri runs.
	''' </summary>
	Property W100 As Double
		Get
			W100 = mW100
		End Get
		Set(value As Double)
			mW100 = value
		End Set
	End Property

	Property UrProg As Double
		Get
			UrProg = mURprog
		End Get
		Set(value As Double)
			mURprog = value
			mLambdaP = LambdaProg(mTprog, mURprog)
		End Set
	End Property
	Public Property UrRif As Double
		Get
			UrRif = mURrif
		End Get
		Set(ByVal value As Double)
			mURrif = value
		End Set
	End Property

	Public Property Wrif As Double
		Get
			Wrif = mWrif
		End Get
		Set(ByVal value As Double)
			mWrif = value
		End Set
	End Property

	Public Property TipoUM As Byte
		Get
			TipoUM = mTipoUM
		End Get
		Set(ByVal value As Byte)
			mTipoUM = value
		End Set
	End Property

	Public Property Fw As Double
		Get
			Fw = mFw
		End Get
		Set(ByVal value As Double)
			mFw = value
			mLambdaP = LambdaProg(mTprog, mURprog)
		End Set
	End Property
	' Calcolo ft in base al tipo materiale e a lambda
	Private Sub CalcF()
		' Rows are stored from index 1, so at most five fit and a sixth raises an index error.
		' With no rows i stays 0, and a positive LambdaD takes the branch mLambdaD > Lambda(0),
		' setting mFt to ft(0), which is 0.
		Dim Lambda(5) As Double

		Dim ft(5) As Double

		Dim i As Integer

		Dim rs As OleDb.OleDbDataReader
		Dim cmd As OleDb.OleDbCommand
		cmd = New OleDb.OleDbCommand("SELECT * FROM ft WHERE IDmat=" & mTipo & " ORDER BY ID", conn)
		rs = cmd.ExecuteReader
		Do While rs.Read
			i += 1
			Lambda(i) = rs!lambda
			ft(i) = rs!ft
			' Flagged rows replace the moisture curve, moving the reference point to UR 0.5 with
			' Wrif equal to W50. If several rows are flagged, the last one wins.
			If CByte(rs!tipoUmid) > 0 Then
				mTipoUM = rs!tipoUmid
				mW50 = rs!W50
				mW80 = rs!W80
				mW100 = rs!W100
				mURrif = 0.5
				mWrif = mW50
				mFw = rs!fw
			End If
		Loop
		rs.Close()
		' Type 13 keeps the first two factors for the class mode and skips the lambda lookup.
		If mTipo = 13 Then
			'classe materiale
			mFt1 = ft(1) : mFt2 = ft(2)
			mLambdaP = LambdaProg(mTprog, mURprog, 1, ft(1), ft(2))

			Exit Sub
		End If
		' Otherwise Ft is chosen by LambdaD against the row lambdas, which the lookup takes as
		' rising with ID: clamped to the first or last row outside their range, else interpolated
		' between a bracketing pair.
		If i = 1 Then
			mFt = ft(1)
		ElseIf mLambdaD > Lambda(i) Then
			mFt = ft(i)
		ElseIf mLambdaD < Lambda(1) Then
			mFt = ft(1)
		Else
			' j is the first row whose lambda is at least LambdaD, so rows j−1 and j bracket it.
			' For lambdas 0.03, 0.05 and 0.07 with LambdaD 0.06, j is 3 and rows 2 and 3 are used.
			For j As Integer = 2 To i
				If mLambdaD <= Lambda(j) Then
					mFt = Interp(mLambdaD, Lambda(j - 1), Lambda(j), ft(j - 1), ft(j))
					Exit For
				End If
			Next
		End If
		mLambdaP = LambdaProg(mTprog, mURprog)
	End Sub
	Property Tprog As Double
		Get
			Tprog = mTprog
		End Get
		Set(ByVal value As Double)
			mTprog = value
			mLambdaP = LambdaProg(mTprog, mURprog)
		End Set
	End Property

	Property Ft As Double
		Get
			Ft = mFt
		End Get
		Set(ByVal value As Double)
			mFt = value
			mLambdaP = LambdaProg(mTprog, mURprog)
		End Set
	End Property
	''' <summary>
	''' Conductivity is LambdaD·exp(Ft·(T−10))·exp(Fw·(W(URp)−W(0.5))). For example, LambdaD 0.04,
	''' Ft 0.001 and T 20 give 0.04·e^0.01 ≈ 0.0404, and at URp 0.5 the moisture factor is 1.
	''' Type 13 always takes the class mode, with the two factors CalcF kept.
	''' </summary>
	Function LambdaProg(ByVal Tp As Double, ByVal URp As Double, Optional ByVal tipoCalc As Byte = 0, Optional ByVal ft1 As Double = 0, Optional ByVal ft2 As Double = 0) As Double
		' The recursive call passes tipoCalc 1, so it takes the class branch and does not recurse
		' again.
		If tipoCalc = 0 AndAlso mTipo = 13 Then Return LambdaProg(Tp, URp, 1, mFt1, mFt2)
		Dim Tdef As Double = 10
		Dim Lamb As Double

		If tipoCalc = 1 Then ' materiale classe d salvato senza dipendenza dal colore
			' Above 20 °C the first factor covers 10 to 20 and the second the rest: LambdaD 0.04,
			' ft1 0.002, ft2 0.003 and Tp 30 give 0.04·e^0.02·e^0.03 = 0.04·e^0.05 ≈ 0.0420.
			If Tp > 20 Then
				Lamb = mLambdaD * Math.Exp(ft1 * (20 - Tdef)) * Math.Exp(ft2 * (Tp - 20))
			Else
				Lamb = mLambdaD * Math.Exp(ft1 * (Tp - Tdef))
			End If
		Else
			Lamb = mLambdaD * Math.Exp(mFt * (Tp - Tdef))
		End If
		Dim wProg As Double
		wProg = W(URp)
		Dim wRif50 As Double
		wRif50 = W(0.5)
		Lamb *= Math.Exp(mFw * (wProg - wRif50))

		Return (Lamb)
	End Function

	''' <summary>
	''' B shapes the curve W(ur) = W100·(B−1)·ur/(B−ur) so it passes through 0 at ur 0, W100 at ur 1
	''' and Wrif at UrRif. With the defaults 0.5, 0.25 and 0.04, B = 0.5·0.21/0.085 ≈ 1.235. A zero
	''' Wrif is replaced by 0.0001 in the field itself, and a zero denominator gives B = 0, which
	''' makes W equal W100 for any nonzero ur.
	''' </summary>
	Public Function B() As Double
		If mWrif = 0 Then mWrif = 0.0001
		If mURrif * mW100 - mWrif = 0 Then
			B = 0
		Else
			B = mURrif * (mW100 - mWrif) / (mURrif * mW100 - mWrif)
		End If
	End Function

	Public Function W(ByVal ur As Double) As Double
		' When ur equals B the denominator would be zero, so 0 is returned instead.
		If B() = ur Then
			W = 0
		Else
			W = mW100 * (B() - 1) * ur / (B() - ur)
		End If
	End Function

	Public Function DWphi(ByVal ur As Double) As Double
		If B() = ur Then
			DWphi = 0
		Else
			' This is the derivative of W with respect to ur, W100·(B−1)·B/(B−ur)², with the same
			' zero guard.
			DWphi = mW100 * (B() - 1) * B() / (B() - ur) ^ 2
		End If
	End Function

	Public Function Dw(ByVal ur As Double, ByVal rhoMat As Double) As Double
		Dim wp As Double
		' A copy of the field, so the scaling below never changes the stored W100.
		Dim wp100 As Double

		wp = W(ur)
		wp100 = mW100
		' TipoUM 1 scales by the density passed in, any other value by rhoW. The ratio wp/wp100 is
		' unaffected, so the scale only changes the (A/wp100)² term.
		If mTipoUM = 1 Then
			wp *= rhoMat
			wp100 *= rhoMat
		Else
			wp *= rhoW
			wp100 *= rhoW
		End If
		' At ur 1, W equals W100 and the power term is 1: W100 0.25, rhoMat 100 and TipoUM 1 give
		' 3.8·(0.1/25)² ≈ 6.1e-5. At ur 0 the result is a thousandth of that.
		Return (3.8 * (mA / wp100) ^ 2 * 1000 ^ (wp / wp100 - 1))

	End Function

End Class
