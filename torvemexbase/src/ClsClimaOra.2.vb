' Holds one year of hourly climate data for a location, in 8761 slots numbered 0 to 8760, on top
' of the monthly data of the ClsClima base. From it, it derives solar position, irradiance on a
' horizontal plane and on eight vertical orientations, temperature and humidity corrected for
' altitude, running-mean air and ground temperatures, and monthly averages. Data comes in through
' the Sigla setter (shared hourly database), ApriUte (user database) or the Importa routines
' (spreadsheet, CSV, WAC), and SalvaUte writes it out. The derived values form a chain:
' CalcDeclinazione, then CalcPosSole, then the radiation routines, then CalcMedie, CalcTeRm and
' CalcTeTerra, and each step reads the arrays filled by the one before. The Rif arrays keep values
' as loaded, and mTeOra and mPressOra are rebuilt from them for the current altitude.
Imports System.Data.OleDb

Public Class ClsClimaOra
	Inherits ClsClima

	''' <summary>
	''' Surface tilt and azimuth in radians. The Beta and Gamma properties expose them in degrees.
	''' </summary>
	Private mBeta, mGamma As Double
	''' <summary>
	''' Total irradiance on the surface set by Beta and Gamma, filled by CalcRad.
	''' </summary>
	Private mRadOra(8760) As Double
	''' <summary>
	''' Hourly global irradiance for slots 0 to 8760 and nine orientations. Columns 1 to 8 are
	''' vertical surfaces whose azimuths are set in CalcRadOrientamento.
	''' </summary>
	Private mRadVora(8760, 8) As Double	'Indice 0: Orizzontale
	Private mRadDiffVora(8760) As Double
	Private mRadDirHora(8760) As Double
	Private mRadDiffHora(8760) As Double
	Private mRadDirBora(8760) As Double
	Public bRad As Byte
	''' <summary>
	''' Temperatures after altitude correction. mTeOraRif below keeps the loaded values, and CalcT
	''' rebuilds this array from it.
	''' </summary>
	Private mTeOra(8760) As Double
	Private mTeOraRif(8760) As Double
	Private mUrOra(8760) As Double
	''' <summary>
	''' Running-mean outdoor temperature built by CalcTeRm.
	''' </summary>
	Private mTeRm(8760) As Double
	Private mTeTerraOra(8760) As Double
	Private mPressOra(8760) As Double
	Private mPressOraRif(8760) As Double
	Private mVventOra(8760) As Double
	Private mPioggiaOra(8760) As Double
	Private mOrientVentOra(8760) As Double
	''' <summary>
	''' Solar altitude, azimuth and hour angle in radians for each hour slot. CalcPosSole writes
	''' slots 1 to 8760 and leaves slot 0 untouched.
	''' </summary>
	Private mAlphaS(8760) As Double
	Private mGammaS(8760) As Double
	Private mOmegaS(8760) As Double
	Private mConnStrOraCTI As String
	''' <summary>
	''' Selects the set of solar formulas (1 or 0) used for declination, the sign of the hour angle,
	''' the incidence angle and the sky-diffuse model. Changing it through BnormaRad recomputes
	''' everything derived from it.
	''' </summary>
	Private mBnormaRad As Byte = 1
	''' <summary>
	''' Equation of time in hours and declination in radians, both indexed by day of year, 1 to 365.
	''' </summary>
	Private mEt(365) As Double
	Private mDeclinazione(365) As Double
	''' <summary>
	''' For each month, the average declination and the day of the month whose declination is
	''' closest to that average.
	''' </summary>
	Private mDeclMedia(12) As Double
	Private mGiornoDeclMedia(12) As Integer

	Public Property BnormaRad As Byte
		Get
			Return mBnormaRad
		End Get
		Set(value As Byte)
			' Recomputes only on a real change. The order matters: sun position needs declination,
			' the orientation irradiances need sun position, and the averages and running means
			' read the results.
			If mBnormaRad <> value Then
				mBnormaRad = value
				CalcDeclinazione()
				CalcPosSole()
				CalcRadOrientamenti()
				CalcMedie()
				CalcTeRm()
				CalcTeTerra()
			End If
		End Set
	End Property

	''' <summary>
	''' Exponential running mean with weight 0.8 on the previous value. With a previous mean of 10
	''' and an hourly temperature of 20, the next value is 0.2*20 + 0.8*10 = 12.
	''' </summary>
	Private Sub CalcTeRm()
		Dim PartAnno As Double = 0.8
		Dim IndOra As Integer
		Dim TeRmIni As Double

		' Skips the hours of January to November, so the warm-up below runs over the last month of
		' the data.
		For i = 1 To 11
			For g = 1 To GiorniMese(i)
				IndOra = IndOra + 24
			Next
		Next

		' The warm-up smooths through December and gives hour 0 a starting value as if the year
		' had wrapped around, instead of starting from zero.
		For i = 1 To 31
			For g = 1 To 24
				IndOra += 1
				TeRmIni = (1 - PartAnno) * mTeOra(IndOra - 1) + PartAnno * TeRmIni
			Next
		Next

		mTeRm(0) = TeRmIni
		For i = 1 To 8760
			mTeRm(i) = (1 - PartAnno) * mTeOra(i - 1) + PartAnno * mTeRm(i - 1)
		Next
	End Sub

	''' <summary>
	''' Ground temperature follows half the sum of the 720-hour (30-day) moving mean of air
	''' temperature and the annual mean mTme.
	''' </summary>
	Private Sub CalcTeTerra()
		Dim TmApp As Double
		' Slots 8041 to 8760 are the last 720 hours; their mean seeds hour 0.
		For i = 8041 To 8760
			TmApp += mTeOra(i)
		Next
		TmApp /= 30 * 24

		mTeTerraOra(0) = (TmApp + mTme) / 2
		' Each step adds the change in the 720-hour moving sum divided by 1440, which is half the
		' change in the moving mean, so the value stays at (mean + mTme)/2. jj wraps round: i =
		' 100 gives jj = 100 - 720 + 8760 = 8140.
		For i = 1 To 8760
			Dim jj As Integer = i - 720
			If jj < 0 Then
				jj += 8760
			End If
			mTeTerraOra(i) = mTeTerraOra(i - 1) + (mTeOra(i) - mTeOra(jj)) / 1440
		Next
	End Sub

	Protected Overrides Sub CalcTora()
		' Hourly profile for each month: the monthly mean plus the hourly shape factor mPh times
		' the monthly swing mDeltaT.
		For i = 1 To 24
			For j = 1 To 12
				mTempOraCG(i, j) = Mesi(j).Te + mPh(i, j) * mDeltaT(j)
			Next
		Next

		If IndNorma < 0 Then		' UNI 10349
			' Takes the design day from the hourly data. It finds the hour of the annual maximum,
			' rounds it down to a multiple of 24 and steps back one day. A maximum at slot 5000
			' gives 4992 - 24 = 4968, so slots 4969 to 4992 are used. Math.Max keeps the start at
			' 0 when the maximum falls in the first day.
			Dim indOraMax As Integer = Array.IndexOf(TeOra, TeOra.Max)
			Dim indOraMin As Integer = Math.Max(0, indOraMax \ 24 * 24 - 24)
			For i = 1 To 24
				mTempOraEst(i) = TeOra(indOraMin + i)
			Next
		Else
			' Without hourly data, the profile falls from the peak mTmax by the shape factor F
			' times the daily range mDeltaEst.
			For i = 1 To 24
				mTempOraEst(i) = mTmax - F(i) * mDeltaEst
			Next
		End If
		' Slot 0 repeats hour 24 so the day wraps.
		mTempOraEst(0) = mTempOraEst(24)
	End Sub

	''' <summary>
	''' Splits horizontal global into direct and diffuse (direct = global minus diffuse) and derives
	''' beam-normal direct from horizontal direct. It then computes the vertical diffuse once and
	''' the eight vertical orientations. Column 0 is not recomputed here.
	''' </summary>
	Public Sub CalcRadOrientamenti()
		CalcRadDiffDir(False)
		CalcRadDirBH(False)
		mRadDiffVora = CalcRadDiff(Math.PI / 2)
		For i = 1 To 8
			CalcRadOrientamento(i)
		Next
	End Sub

	Public Sub CalcRadOrientamento(indOrient As Integer)
		Dim Rad(8760) As Double
		Dim AggAzim As Double

		' Orientation 0 rebuilds horizontal global from direct on a flat surface plus horizontal
		' diffuse.
		If indOrient = 0 Then
			Rad = CalcRadDir(0, 0)
			For i = 0 To 8760
				' The horizontal diffuse already holds the circumsolar part added by CalcRadDir.
				Rad(i) += mRadDiffHora(i) - If(mBnormaRad = 1, RadCircum(0, 0, i), 0)
			Next
		Else
			' Sets the azimuth in 45-degree steps: orientations 1 to 4 get 0, -45, -90 and -135
			' degrees, and 5 to 8 get 180, 135, 90 and 45 degrees. The sign flips for formula set
			' 1, whose hour angle runs the other way.
			If indOrient <= 4 Then
				AggAzim = -(indOrient - 1) * Math.PI / 4
			Else
				AggAzim = (9 - indOrient) * Math.PI / 4
			End If
			If BnormaRad = 1 Then
				AggAzim = -AggAzim
			End If

			Rad = CalcRadDir(Math.PI / 2, AggAzim)
			For i = 0 To 8760
				Rad(i) += mRadDiffVora(i)
			Next
		End If

		' Softens the first and last sunlit hour. If a value follows a zero and is larger than the
		' next, it becomes half of the next: 0, 300, 200 turns 300 into 100. The mirror rule
		' applies before a zero.
		For i = 1 To 8760
			If Rad(i) > 0 Then
				If Rad(i - 1) = 0 AndAlso Rad(i) > Rad(i + 1) Then
					Rad(i) = Rad(i + 1) / 2
				End If
				If Rad(i + 1) = 0 AndAlso Rad(i) > Rad(i - 1) Then
					Rad(i) = Rad(i - 1) / 2
				End If
			End If
		Next

		For i = 0 To 8760
			mRadVora(i, indOrient) = Rad(i)
		Next
	End Sub

	''' <summary>
	''' IndOra runs from 0 to 8760 and IndOrient from 0 to 8. Because this property is Default,
	''' Me(k, j) in Importa writes through it.
	''' </summary>
	Default Public Property RadVora(IndOra As Integer, IndOrient As Integer) As Double
		Get
			If IndOrient < 0 Then		' Media oraria diffusa
				Return 0
			Else
				Return mRadVora(IndOra, IndOrient)
			End If
		End Get
		Set(value As Double)
			mRadVora(IndOra, IndOrient) = value
		End Set
	End Property

	''' <summary>
	''' The getter returns a new copy of one orientation column. The setter reads 8761 values, so a
	''' shorter array throws.
	''' </summary>
	Default Public Property RadVora(IndOrient As Integer) As Double()
		Get
			Return Enumerable.Range(0, 8761).Select(Function(i) mRadVora(i, IndOrient)).ToArray
		End Get
		Set(value As Double())
			For i = 0 To 8760
				mRadVora(i, IndOrient) = value(i)
			Next
		End Set
	End Property

	''' <summary>
	''' The array properties here return the internal array itself. Changes made by a caller alter
	''' this object's data, and nothing is recomputed.
	''' </summary>
	Public ReadOnly Property RadDiffVora As Double()
		Get
			Return mRadDiffVora
		End Get
	End Property
	Public Property RadDiffVora(IndOra As Integer) As Double
		Get
			Return mRadDiffVora(IndOra)
		End Get
		Set(value As Double)
			mRadDiffVora(IndOra) = value
		End Set
	End Property

	Public Property RadDiffHora(Index As Integer) As Double
		Get
			Return mRadDiffHora(Index)
		End Get
		Set(value As Double)
			mRadDiffHora(Index) = value
		End Set
	End Property
	Public ReadOnly Property RadDiffHora As Double()
		Get
			Return mRadDiffHora
		End Get
	End Property

	Public Property RadDirHora(Index As Integer) As Double
		Get
			Return mRadDirHora(Index)
		End Get
		Set(value As Double)
			mRadDirHora(Index) = value
		End Set
	End Property
	Public ReadOnly Property RadDirBora As Double()
		Get
			Return mRadDirBora
		End Get
	End Property
	Public ReadOnly Property RadDirHora As Double()
		Get
			Return mRadDirHora
		End Get
	End Property

	Public Property VventOra As Double()
		Get
			Return mVventOra
		End Get
		Set(value As Double())
			mVventOra = value
		End Set
	End Property

	Public Property OrientVentOra As Double()
		Get
			Return mOrientVentOra
		End Get
		Set(value As Double())
			mOrientVentOra = value
		End Set
	End Property

	Public Property PioggiaOra As Double()
		Get
			Return mPioggiaOra
		End Get
		Set(value As Double())
			mPioggiaOra = value
		End Set
	End Property

	''' <summary>
	''' Setting the code loads that location's hourly record from the shared database and recomputes
	''' the derived data. If the connection fails, a message is shown and the arrays keep their
	''' previous contents, although the base code has already changed.
	''' </summary>
	Public Overrides Property Sigla As String
		Get
			Return MyBase.Sigla
		End Get
		Set(value As String)
			MyBase.Sigla = value

			Dim cnn As New OleDb.OleDbConnection With {.ConnectionString = mConnStrOraCTI}
			Try
				cnn.Open()
			Catch ex As Exception
				MessageBox.Show(ex.Message)
				Exit Property
			End Try

			' Rows must arrive in calendar order, because the slot index is just the row count.
			Dim cmdSel As New OleDb.OleDbCommand("", cnn) With {.CommandText = "SELECT * FROM datiOrari WHERE sigla=? ORDER BY mese,giorno,ora"}
			cmdSel.Parameters.AddWithValue("@sigla", Sigla)
			Dim _Read As OleDb.OleDbDataReader = Nothing
			Try
				_Read = cmdSel.ExecuteReader

			Dim IndOra As Integer = 0
			Do While _Read.Read
				' At most 8761 rows are stored, and any extra rows are ignored.
				If IndOra > 8760 Then
					Exit Do
				End If
				mTeOra(IndOra) = CDbl(_Read.Item("temp"))		'oC
				mTeOraRif(IndOra) = mTeOra(IndOra)
				mRadDirHora(IndOra) = CDbl(_Read.Item("radDir"))		'Wh/mq
				mRadDiffHora(IndOra) = CDbl(_Read.Item("radDif"))		'Wh/mq
				mRadVora(IndOra, 0) = CDbl(_Read.Item("radTot"))
				mPressOra(IndOra) = CDbl(_Read.Item("press"))
				' A positive press column is taken as vapour pressure, and humidity is derived
				' from it. Otherwise the Urel percentage is used and pressure is derived from it:
				' Urel 50 gives 0.5 times the saturation pressure at that temperature.
				If mPressOra(IndOra) > 0 Then
					mUrOra(IndOra) = mPressOra(IndOra) / PressSat(mTeOra(IndOra), 0)
				Else
					mUrOra(IndOra) = CDbl(_Read.Item("Urel")) / 100
					mPressOra(IndOra) = mUrOra(IndOra) * PressSat(mTeOra(IndOra), 0)
				End If
				mPressOraRif(IndOra) = mPressOra(IndOra)
				mVventOra(IndOra) = CDbl(_Read.Item("vVent"))		'm/s
				IndOra += 1
			Loop
			Finally
				If _Read IsNot Nothing Then _Read.Close()
				cnn.Close()
			End Try

			' Orientation irradiances are computed only when IndNorma is at least 0. Otherwise the
			' columns are left as they are.
			CalcPosSole()
			If IndNorma >= 0 Then	'NoNorma
				CalcRadOrientamenti()
			End If
			CalcMedie()
			CalcTeRm()
			CalcTeTerra()
		End Set
	End Property

	Public Overrides Property Alt As Double
		Get
			Return MyBase.Alt
		End Get
		Set(value As Double)
			MyBase.Alt = value
			' Averages are recomputed only when the altitude differs from the reference altitude
			' of the data.
			If mAlt <> mAltRif Then
				CalcMedie()
			End If
		End Set
	End Property

	Protected Overrides Sub CalcT()
		MyBase.CalcT()
		' Shifts every hourly temperature by the altitude difference times the gradient mDelta. 10
		' °C at a reference of 200 m, moved to 500 m with mDelta 0.006, becomes 10 - 300*0.006 =
		' 8.2.
		mTeOra = Enumerable.Range(0, 8761).Select(Function(i) mTeOraRif(i) - (mAlt - mAltRif) * mDelta).ToArray
		CalcUrel(0)
	End Sub

	''' <summary>
	''' Relative humidity is taken at the reference temperature and kept, and vapour pressure is
	''' derived again at the altitude-corrected temperature. Index 0 means all hours, so slot 0
	''' cannot be updated on its own.
	''' </summary>
	Protected Overrides Sub CalcUrel(Optional Index As Integer = 0)
		Dim psatMed, psat As Double

		MyBase.CalcUrel(0)

		If Index = 0 Then
			For i = 0 To 8760
				psat = PressSat(mTeOraRif(i), 0)
				mUrOra(i) = mPressOraRif(i) / psat
				psatMed = PressSat(mTeOra(i), 0)
				mPressOra(i) = mUrOra(i) * psatMed
			Next
		Else
			psat = PressSat(mTeOraRif(Index), 0)
			mUrOra(Index) = mPressOraRif(Index) / psat
			psatMed = PressSat(mTeOra(Index), 0)
			mPressOra(Index) = mUrOra(Index) * psatMed
		End If
	End Sub

	''' <summary>
	''' Runs CalcT first so that mTeOra and mPressOra match the current altitude. When IndNorma is
	''' above -1 it stops there, and the monthly values stay as the base class has them.
	''' </summary>
	Public Sub CalcMedie()
		Dim IndOra As Integer
		Dim IndMese As Integer
		Dim TeSum, PressSum, VventSum, IrrDir, IrrDif As Double
		Dim IrrMese(8) As Double
		Dim IrrMax As Double

		CalcT()

		If IndNorma > -1 Then
			Exit Sub
		End If

		mVventM = 0

		For Mese = 1 To 12
			TeSum = 0
			PressSum = 0
			VventSum = 0
			IrrDif = 0
			IrrDir = 0
			For i = 1 To 8
				IrrMese(i) = 0
			Next

			' Hours are consumed in order, month by month. The arrays are therefore read as
			' starting on 1 January, with GiorniMese days in each month.
			For g = 1 To GiorniMese(Mese)
				IndMese += 1
				For o = 1 To 24
					IndOra += 1
					TeSum += mTeOra(IndOra - 1)
					PressSum += mPressOra(IndOra - 1)
					VventSum += mVventOra(IndOra - 1)
					IrrDir += mRadDirHora(IndOra - 1)
					IrrDif += mRadDiffHora(IndOra - 1)
					For i = 1 To 8
						IrrMese(i) += mRadVora(IndOra - 1, i)
					Next
				Next
			Next

			' Means divide by the number of hours in the month. The irradiance sums are in Wh per
			' square metre, and dividing by 1000 gives kWh.
			mTeRif(Mese) = TeSum / (24 * GiorniMese(Mese))
			mPressRif(Mese) = PressSum / (24 * GiorniMese(Mese))
			mVvent(Mese) = VventSum / (24 * GiorniMese(Mese))
			Mesi(Mese).Urel = mPressRif(Mese) * 100 / PressSat(mTeRif(Mese), 0)
			Mesi(Mese).IrrDir = IrrDir / 1000
			Mesi(Mese).IrrDiff = IrrDif / 1000
			Mesi(Mese)(0) = Mesi(Mese).IrrDir + Mesi(Mese).IrrDiff
			If IrrMax < Mesi(Mese).IrrGiorno(0) Then
				IrrMax = Mesi(Mese).IrrGiorno(0)
			End If
			For i = 1 To 8
				Mesi(Mese)(i) = IrrMese(i) / 1000
			Next

			mVventM += mVvent(Mese)
		Next
		mVventM /= 12

		' The largest monthly IrrGiorno(0) value, converted back to Wh and spread over 24 hours.
		mIms = 1000 * IrrMax / 24

		' Runs the base recalculation again, now with the new monthly reference values.
		MyBase.CalcT()
		MyBase.CalcUrel(0)
	End Sub

	''' <summary>
	''' Returns 1 for a day counted by Mesi(indMese).Risc. From month 6 on the counted days sit at
	''' the end of the month, and before that at the start. A 31-day month 10 with Risc 15 gives 0
	''' for days 1 to 16 and 1 after that. Month 3 with Risc 10 gives 1 for days 1 to 10.
	''' </summary>
	Public Function Brisc(indMese As Integer, indGiorno As Integer) As Byte
		Dim Jris As Integer = Mesi(indMese).Risc
		If Jris = 0 Then
			Return 0
		ElseIf Jris = GiorniMese(indMese) Then
			Return 1
		Else
			If indMese >= 6 Then
				Return If(indGiorno <= GiorniMese(indMese) - Mesi(indMese).Risc, 0, 1)
			Else
				Return If(indGiorno > Mesi(indMese).Risc, 0, 1)
			End If
		End If
	End Function

	Private Function CalcRadDiff(be As Double) As Double()
		Dim rdve(8760) As Double
		Dim C1, C2 As Double
		' Formula set 0 uses a view-factor model: C1 times horizontal diffuse plus C2 times albedo
		' times horizontal global, only while the sun is up. At be = 90° both factors are 0.5.
		' Slot 8760 stays 0 in both branches.
		If mBnormaRad = 0 Then
			'Ottobre 1994
			C1 = (1 + Math.Cos(be)) / 2
			C2 = (1 - Math.Cos(be)) / 2
			For i = 0 To 8759
				If mAlphaS(i) > 0 Then
					rdve(i) = C1 * mRadDiffHora(i) + C2 * mAlbedo * (mRadDirHora(i) + mRadDiffHora(i))
				End If
			Next

		Else
			' classica
			For i = 0 To 8759
				rdve(i) = RadDiff(be, i)
			Next
		End If

		Return rdve
	End Function

	''' <summary>
	''' Total on the surface is direct, which includes circumsolar for set 1, plus diffuse. Diffuse
	''' is computed for the stored tilt mBeta, which both callers pass as be. Slot 0 gets no
	''' diffuse.
	''' </summary>
	Private Sub CalcRad(be As Double, ga As Double)
		Dim rdv(8760) As Double

		mRadOra = CalcRadDir(be, ga)
		rdv = CalcRadDiff(mBeta)

		For i = 1 To 8760
			mRadOra(i) += rdv(i)
		Next

	End Sub

	Private Function CalcRadDir(be As Double, ga As Double) As Double()
		Dim Index As Integer
		Dim radOra(8760) As Double
		Dim rdcu, C1, C2 As Double

		C1 = (1 + Math.Cos(be)) / 2
		C2 = (1 - Math.Cos(be)) / 2
		' The day and hour loops fill slots 0 to 8759, so slot 8760 stays 0. An hour with neither
		' beam-normal direct nor horizontal diffuse gets 0.
		For i = 1 To 365
			For o = 1 To 24
				If mRadDirBora(Index) + mRadDiffHora(Index) = 0 Then
					radOra(Index) = 0
				Else
					radOra(Index) = RadDir(be, ga, Index)
				End If
				Index += 1
			Next
		Next

		' For set 1 the circumsolar part of the diffuse is added to the direct here. This is why
		' orientation 0 subtracts it from the horizontal diffuse.
		If mBnormaRad = 1 Then
			For i = 0 To 8760
				rdcu = RadCircum(be, ga, i)
				radOra(i) += rdcu
			Next
		End If

		Return radOra
	End Function

	''' <summary>
	''' Horizontal direct equals beam-normal direct times the sine of the solar altitude. At 30°
	''' altitude, 600 on the normal gives 300 on the horizontal. bDirBNoto picks which array is the
	''' source. Hours with the sun at or below the horizon get 0 in both arrays.
	''' </summary>
	Public Sub CalcRadDirBH(bDirBNoto As Boolean)
		For i = 0 To 8760
			If mAlphaS(i) <= 0 Then
				mRadDirHora(i) = 0
				mRadDirBora(i) = 0
			Else
				If bDirBNoto Then
					mRadDirHora(i) = mRadDirBora(i) * Math.Sin(mAlphaS(i))
				Else
					mRadDirBora(i) = mRadDirHora(i) / Math.Sin(mAlphaS(i))
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Fills whichever of direct or diffuse is unknown as horizontal global minus the other,
	''' clamped at 0. Hours with zero global get 0 for both.
	''' </summary>
	Public Sub CalcRadDiffDir(bDirNoto As Boolean)
		For i = 0 To 8760
			If mRadVora(i, 0) = 0 Then
				mRadDirHora(i) = 0
				mRadDiffHora(i) = 0
			Else
				If bDirNoto Then
					mRadDiffHora(i) = Math.Max(0, mRadVora(i, 0) - mRadDirHora(i))
				Else
					mRadDirHora(i) = Math.Max(0, mRadVora(i, 0) - mRadDiffHora(i))
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' With 0, this overload derives normal from horizontal and sets 0 only where the altitude is
	''' exactly 0. With any other value, it derives horizontal from normal. Calls that pass True or
	''' False resolve to the Boolean overload.
	''' </summary>
	Private Sub CalcRadDirBH(BradB As Byte)
		If BradB = 0 Then
			For i = 0 To 8760
				If mAlphaS(i) = 0 Then
					mRadDirBora(i) = 0
				Else
					mRadDirBora(i) = mRadDirHora(i) / Math.Sin(mAlphaS(i))
				End If
			Next
		Else
			For i = 0 To 8760
				mRadDirHora(i) = mRadDirBora(i) * Math.Sin(mAlphaS(i))
			Next
		End If
	End Sub

	''' <summary>
	''' For each day, finds the sunrise slot (sun up after a slot with altitude 0) and the last
	''' sunlit slot. If the sunrise slot has no horizontal direct, the day's direct and diffuse move
	''' one slot earlier. If the slot before sunrise already has direct, they move one slot later.
	''' indIniz keeps counting across days.
	''' </summary>
	Private Sub AdjAlphaRad()
		Dim indIniz, indIniz2 As Integer
		Dim indFin As Integer
		Dim b1, b2 As Boolean

		For g = 1 To 365
			b1 = False
			b2 = False

			For i = 1 To 24
				indIniz += 1
				If mAlphaS(indIniz) > 0 AndAlso mAlphaS(indIniz - 1) = 0 Then
					indIniz2 = indIniz
					If mRadDirHora(indIniz) = 0 Then
						b1 = True
					End If
					If mRadDirHora(indIniz - 1) > 0 Then
						b2 = True
					End If
				End If
				If mAlphaS(indIniz) > 0 AndAlso mAlphaS(indIniz + 1) = 0 Then
					indFin = indIniz
				End If
			Next
			If b1 Then
				For i = indIniz2 To indFin + 1
					mRadDiffHora(i) = mRadDiffHora(i + 1)
					mRadDirHora(i) = mRadDirHora(i + 1)
				Next
			End If
			If b2 Then
				For i = indFin To indIniz2 - 1 Step -1
					mRadDiffHora(i) = mRadDiffHora(i - 1)
					mRadDirHora(i) = mRadDirHora(i - 1)
				Next
			End If
		Next

	End Sub

	Private Sub CalcRadDiff()		'Da radiazione h rilevata, metodo di CLARK.AG 1990
		Dim A, B, C, D, E As Double
		Dim D0, D1, a1, f0 As Double
		Dim NQS As Integer
		Dim Kt(8760) As Double
		Dim Im, Iz As Double

		A = 1.00011
		B = 0.034221
		C = 0.00128
		D = 0.000719
		E = 0.000077
		D0 = 1367
		NQS = 0
		' Im is D0 scaled by a Fourier series in the day angle D1. Kt is measured horizontal
		' global divided by Im times the sine of the altitude.
		For i = 1 To 365
			D1 = 2 * Math.PI * (i - 1) / 365
			Im = D0 * (A + B * Math.Cos(D1) + C * Math.Sin(D1) + D * Math.Cos(2 * D1) + E * Math.Sin(2 * D1))
			For o = 1 To 24
				' Iz uses the altitude at NQS before the increment, and the ratio is stored at NQS
				' + 1.
				Iz = Im * Math.Sin(mAlphaS(NQS))
				NQS += 1
				If Iz > 0 Then
					Kt(NQS) = mRadVora(NQS, 0) / Iz
				Else
					Kt(NQS) = 0
				End If
			Next
		Next

		a1 = -5
		f0 = 8.6

		' The diffuse share is 1/(1 + exp(-5 + 8.6 Kt)). Kt = 0.5 gives exp(-0.7) ≈ 0.497, so the
		' share is about 0.67. Kt at or below 0, or above 1, makes all of the global diffuse.
		For i = 1 To 8760
			If Kt(i) <= 0 Or Kt(i) > 1 Then
				mRadDiffHora(i) = mRadVora(i, 0)
			Else
				mRadDiffHora(i) = mRadVora(i, 0) / (1 + Math.Exp(a1 + f0 * Kt(i)))
			End If
		Next

	End Sub

	''' <summary>
	''' Incidence angle in degrees on a surface with azimuth ga and tilt be, using day Index\24 + 1
	''' (slot 24 gives day 2). A CosTheta clamped to 0 gives 90.
	''' </summary>
	Public Function AngSole(ga As Double, be As Double, Index As Integer) As Double
		Dim alfaSfer As Double
		Dim indG As Integer = Math.Floor(Index / 24) + 1

		alfaSfer = CosTheta(be, ga, mDeclinazione(indG), Index)
		Return 180 * Math.Acos(alfaSfer) / Math.PI
	End Function

	''' <summary>
	''' Diffuse on a surface of tilt be is built from three parts: horizontal diffuse with its
	''' isotropic share reduced by alfa, a band term betaC times sin(be), and ground reflection with
	''' albedo. The circumsolar part is left to RadCircum. Day of year comes from adding Index hours
	''' to 1 January of a non-leap year, so slot 8760 maps to day 1.
	''' </summary>
	Private Function RadDiff(be As Double, Index As Integer) As Double
		'Escludendo la riflessione sul terreno diverso da AlbedoRif
		Dim DataX As DateTime = New DateTime(2015, 1, 1, 0, 0, 0)
		Dim DayOfYear As Integer = DataX.AddHours(Index).DayOfYear
		Dim k As Double
		Dim b(5) As Double
		Dim alfa, betaC As Double
		Dim Rb As Double = 1.041
		Dim Kc, Zs As Double
		Dim Az As Double = 1370
		Dim Dc As Double

		If mAlphaS(Index) = 0 Then
			RadDiff = 0
		Else
			' Parameter k combines diffuse and beam-normal, with an altitude term weighted by Rb.
			' k = 999 when there is no diffuse, which selects the last coefficient row.
			If mRadDiffHora(Index) = 0 Then
				k = 999
			Else
				k = ((mRadDiffHora(Index) + mRadDirBora(Index)) / mRadDiffHora(Index) + Rb * ((Math.PI / 2 - mAlphaS(Index)) ^ 3)) / (1 + Rb * ((Math.PI / 2 - mAlphaS(Index)) ^ 3))
			End If

			b = Bright(k)
			' Zs is 1/sin(altitude) above 10°. Below that, a correction keeps it finite near the
			' horizon.
			If mAlphaS(Index) >= 10 * Math.PI / 180 Then
				Zs = 1 / Math.Sin(mAlphaS(Index))
			Else
				Zs = 1 / (Math.Sin(mAlphaS(Index)) + 0.15 * (mAlphaS(Index) * 180 / Math.PI + 3.885) ^ (-1.253))
			End If

			Dc = Az * (1 + 0.033 * Math.Cos(2 * Math.PI * DayOfYear / 365))
			Kc = Zs * mRadDiffHora(Index) / Dc
			' alfa is clamped at 0 and betaC is not. The final result is clamped at 0.
			alfa = Math.Max(0, b(0) + b(1) * Kc + b(2) * (Math.PI / 2 - mAlphaS(Index)))
			betaC = b(3) + b(4) * Kc + b(5) * (Math.PI / 2 - mAlphaS(Index))
			RadDiff = (mRadDiffHora(Index) + mRadDirBora(Index) * Math.Sin(mAlphaS(Index))) * mAlbedo * (1 - Math.Cos(be)) / 2
			RadDiff = mRadDiffHora(Index) * ((1 - alfa) * (1 + Math.Cos(be)) / 2 + betaC * Math.Sin(be)) + RadDiff
			If RadDiff < 0 Then
				RadDiff = 0
			End If
		End If
	End Function

	''' <summary>
	''' Circumsolar part: horizontal diffuse times alfa times cos(incidence) divided by cos(zenith).
	''' Cos(zenith) is floored at cos 85° so the ratio stays bounded near the horizon. k, Zs and Kc
	''' are worked out as in RadDiff.
	''' </summary>
	Private Function RadCircum(be As Double, ga As Double, Index As Integer) As Double
		Dim DataX As DateTime = New DateTime(2015, 1, 1, 0, 0, 0)
		Dim DayOfYear As Integer = DataX.AddHours(Index).DayOfYear
		Dim CosAng As Double
		Dim CosZen, Dc As Double
		Dim b(5) As Double
		Dim alfa, k As Double
		Dim Rb As Double = 1.041
		Dim Kc, Zs As Double
		Dim Az As Double = 1370

		If mAlphaS(Index) = 0 Then
			RadCircum = 0
		Else
			CosAng = Math.Max(0, CosTheta(be, ga, mDeclinazione(DayOfYear), Index))
			CosZen = Math.Max(Math.Cos(85 * Math.PI / 180), Math.Cos(Math.PI / 2 - mAlphaS(Index)))

			If mRadDiffHora(Index) = 0 Then
				k = 999
			Else
				k = ((mRadDiffHora(Index) + mRadDirBora(Index)) / mRadDiffHora(Index) + Rb * ((Math.PI / 2 - mAlphaS(Index)) ^ 3)) / (1 + Rb * ((Math.PI / 2 - mAlphaS(Index)) ^ 3))
			End If

			b = Bright(k)
			If mAlphaS(Index) >= 10 * Math.PI / 180 Then
				Zs = 1 / Math.Sin(mAlphaS(Index))
			Else
				Zs = 1 / (Math.Sin(mAlphaS(Index)) + 0.15 * (mAlphaS(Index) * 180 / Math.PI + 3.885) ^ (-1.253))
			End If
			Dc = Az * (1 + 0.033 * Math.Cos(2 * Math.PI * DayOfYear / 365))
			Kc = Zs * mRadDiffHora(Index) / Dc
			alfa = Math.Max(0, b(0) + b(1) * Kc + b(2) * (Math.PI / 2 - mAlphaS(Index)))
			RadCircum = mRadDiffHora(Index) * alfa * CosAng / CosZen
		End If
	End Function

	''' <summary>
	''' Picks the first row whose threshold in _eps is at least eps. 1.1 gives row 1, since it is
	''' above 1.065 and not above 1.23. There are seven thresholds and eight rows, so eps above 6.2
	''' gets the last row.
	''' </summary>
	Private Function Bright(eps As Double) As Double()
		Dim _eps() As Double = {1.065, 1.23, 1.5, 1.95, 2.8, 4.5, 6.2}
		Dim _b()() As Double = {New Double() {-0.008, 0.588, -0.062, -0.06, 0.072, -0.022},
							  New Double() {0.13, 0.683, -0.151, -0.019, 0.066, -0.029},
							  New Double() {0.33, 0.487, -0.221, 0.055, -0.064, -0.026},
							  New Double() {0.568, 0.187, -0.295, 0.109, -0.152, -0.014},
							  New Double() {0.873, -0.392, -0.362, 0.226, -0.462, 0.001},
							  New Double() {1.132, -1.237, -0.412, 0.288, -0.823, 0.056},
							  New Double() {1.06, -1.6, -0.359, 0.264, -1.127, 0.131},
							  New Double() {0.678, -0.327, -0.25, 0.156, -1.377, 0.251}
							 }
		For i = 0 To _eps.Length - 1
			If eps <= _eps(i) Then Return _b(i)
		Next
		Return _b(_b.Length - 1)
	End Function

	''' <summary>
	''' Direct on a surface is beam-normal direct times the clamped cosine of incidence.
	''' </summary>
	Public Function RadDir(be As Double, ga As Double, Index As Integer) As Double
		'dove Index indica le ore dall'inizio dell'anno
		Dim DataX As DateTime = New DateTime(2015, 1, 1, 0, 0, 0)
		Dim DayOfYear As Integer = DataX.AddHours(Index).DayOfYear
		Dim cosTheta1 As Double
		cosTheta1 = CosTheta(be, ga, mDeclinazione(DayOfYear), Index)
		Return mRadDirBora(Index) * cosTheta1
	End Function

	''' <summary>
	''' Set 1 works from latitude, declination and hour angle; set 0 from solar altitude and
	''' azimuth. A negative result, with the sun behind the surface, becomes 0.
	''' </summary>
	Private Function CosTheta(be As Double, ga As Double, decl As Double, Index As Integer) As Double
		If mBnormaRad = 1 Then
			'Ott 1994 Con mAlphaS adiacente all'orizzonte, Normale di 1-2 mesi
			'be +/- 10 gradi con mAlphaS > 5.6 gradi
			CosTheta = Math.Sin(decl) * Math.Sin(Math.PI * Lat / 180) * Math.Cos(be)
			CosTheta -= Math.Sin(decl) * Math.Cos(Math.PI * Lat / 180) * Math.Sin(be) * Math.Cos(ga)
			CosTheta += Math.Cos(decl) * Math.Cos(Math.PI * Lat / 180) * Math.Cos(be) * Math.Cos(mOmegaS(Index))
			CosTheta += Math.Cos(decl) * Math.Sin(Math.PI * Lat / 180) * Math.Sin(be) * Math.Cos(ga) * Math.Cos(mOmegaS(Index))
			CosTheta += Math.Cos(decl) * Math.Sin(be) * Math.Sin(ga) * Math.Sin(mOmegaS(Index))
		Else
			CosTheta = Math.Sin(mAlphaS(Index)) * Math.Cos(be) + Math.Cos(mAlphaS(Index)) * Math.Cos(mGammaS(Index) - ga) * Math.Sin(be)
		End If

		Return Math.Max(CosTheta, 0)
	End Function

	''' <summary>
	''' Public in degrees, stored in radians. Setting Beta or Gamma recomputes mRadOra.
	''' </summary>
	Public Property Beta As Double
		Get
			Return mBeta * 180 / Math.PI
		End Get
		Set(value As Double)
			mBeta = value * Math.PI / 180
			CalcRad(mBeta, mGamma)
		End Set
	End Property

	Public Property Gamma As Double
		Get
			Return mGamma * 180 / Math.PI
		End Get
		Set(value As Double)
			mGamma = value * Math.PI / 180
			CalcRad(mBeta, mGamma)
		End Set
	End Property

	Public Property TeOra(Index As Integer) As Double
		Get
			Return mTeOra(Index)
		End Get
		Set(value As Double)
			' Writing an hour sets both the current and the reference value, so a later CalcT
			' keeps it, shifted for altitude.
			mTeOra(Index) = value
			mTeOraRif(Index) = value
		End Set
	End Property
	Public ReadOnly Property Albedo As Double
		Get
			Return mAlbedo
		End Get
	End Property
	Public ReadOnly Property TeOra As Double()
		Get
			Return mTeOra
		End Get
	End Property

	Public ReadOnly Property TeRm As Double()
		Get
			Return mTeRm
		End Get
	End Property

	Public ReadOnly Property TeTerraOra As Double()
		Get
			Return mTeTerraOra
		End Get
	End Property

	Public Property PressOra As Double()
		Get
			Return mPressOra
		End Get
		Set(value As Double())
			mPressOra = value
		End Set
	End Property

	Public Property UrOra As Double()
		Get
			Return mUrOra
		End Get
		Set(value As Double())
			mUrOra = value
		End Set
	End Property

	Public ReadOnly Property RadOra(IndOra As Integer) As Double
		Get
			Return mRadOra(IndOra)
		End Get
	End Property

	Public Sub New()
		' Connection string for the shared hourly database under the application folder, built
		' from values held in ZenvozoIO.
		mConnStrOraCTI = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0}\DATI\datiOrari.mdb;Jet OLEDB:Database Password={1};", ZenvozoIO.percorsoAppl, ZenvozoIO.psswd)

		' Only declination and equation of time are prepared here. Sun position and irradiance
		' wait for Sigla, ApriUte or an import.
		CalcDeclinazione()
	End Sub

	Public ReadOnly Property AlphaS As Double()
		Get
			Return mAlphaS
		End Get
	End Property
	Public ReadOnly Property GammaS As Double()
		Get
			Return mGammaS
		End Get
	End Property
	Public ReadOnly Property OmegaS As Double()
		Get
			Return mOmegaS
		End Get
	End Property

	Public ReadOnly Property Declinazione(Index As Integer) As Double
		Get
			Return mDeclinazione(Index)
		End Get
	End Property

	Private Sub CalcDeclinazione()
		Dim D1, Et0, A1, B1, C1, D0, E0, G0, a2, B2, C2, D2, E2 As Double

		' Set 1 evaluates the declination series in degrees and converts it to radians. Et is
		' piecewise in minutes over ranges of days.
		If mBnormaRad = 1 Then
			Et0 = 0.33281
			a2 = -22.984
			B2 = 3.7872
			C1 = -0.3499
			D0 = 0.03205
			E0 = -0.1398
			G0 = 0.07187
			For i = 1 To 365
				D1 = 2 * Math.PI * (i - 1) / 365

				mDeclinazione(i) = Et0 + a2 * Math.Cos(D1) + B2 * Math.Sin(D1) + C1 * Math.Cos(2 * D1) + D0 * Math.Sin(2 * D1) + E0 * Math.Cos(3 * D1) + G0 * Math.Sin(3 * D1)
				mDeclinazione(i) = mDeclinazione(i) * 2 * Math.PI / 360

				Select Case i
					Case 1 To 20
						mEt(i) = 2.6 + 0.44 * i
					Case 21 To 135
						mEt(i) = 5.2 + 9 * Math.Cos((i - 43) * 0.0357)
					Case 136 To 240
						mEt(i) = 1.4 - 5 * Math.Cos((i - 135) * 0.0449)
					Case 241 To 335
						mEt(i) = -6.3 - 10 * Math.Cos((i - 306) * 0.036)
					Case 336 To 365
						mEt(i) = 0.45 * (i - 359)
				End Select

				' Minutes with the opposite sign to the other series, turned into hours with its sign.
				mEt(i) /= -60
			Next
		Else
			'Calcolo dell'equazione del tempo
			A1 = 0.000075
			B1 = 0.001868
			C2 = -0.032077
			D2 = -0.014615
			E2 = -0.04089

			'Calcolo della declinazione
			Et0 = 0.006918
			a2 = -0.399912
			B2 = 0.070257
			C1 = -0.006758
			D0 = 0.000907
			E0 = -0.002697
			G0 = 0.00148
			' Set 0 coefficients give declination directly in radians, and Et in radians, which
			' 24/(2π) turns into hours.
			For i = 1 To 365
				D1 = 2 * Math.PI * (i - 1) / 365
				mEt(i) = (A1 + B1 * Math.Cos(D1) + C2 * Math.Sin(D1) + D2 * Math.Cos(2 * D1) + E2 * Math.Sin(2 * D1)) * 24 / (2 * Math.PI)
				mDeclinazione(i) = Et0 + a2 * Math.Cos(D1) + B2 * Math.Sin(D1) + C1 * Math.Cos(2 * D1) + D0 * Math.Sin(2 * D1) + E0 * Math.Cos(3 * D1) + G0 * Math.Sin(3 * D1)
			Next

		End If

		' Computes the monthly mean declination, then finds the day closest to it. normDecl starts
		' at 100, above any difference in radians, so the first day always qualifies. j is wound
		' back to the month start for the second pass.
		Dim j As Integer = 0
		For i = 1 To 12
			mDeclMedia(i) = 0
			For o = 1 To GiorniMese(i)
				j += 1
				mDeclMedia(i) += mDeclinazione(j)
			Next
			mDeclMedia(i) /= GiorniMese(i)

			Dim normDecl As Double = 100
			j -= GiorniMese(i)
			For o = 1 To GiorniMese(i)
				j += 1
				If Math.Abs(mDeclinazione(j) - mDeclMedia(i)) < normDecl Then
					normDecl = Math.Abs(mDeclinazione(j) - mDeclMedia(i))
					mGiornoDeclMedia(i) = o
				End If
			Next
		Next

	End Sub

	Public ReadOnly Property DeclMedia(Index As Integer) As Double
		Get
			Return mDeclMedia(Index)
		End Get
	End Property

	Public ReadOnly Property GiornoDeclMedia(Index As Integer) As Integer
		Get
			Return mGiornoDeclMedia(Index)
		End Get
	End Property

	''' <summary>
	''' Sunrise and sunset come from t0 = acos(-tan(lat) tan(decl)); t0 = π/2 gives 6 and 18 in
	''' solar time. Both are turned into clock time by subtracting Et and the longitude offset from
	''' the zone meridian. Returns {sunrise, sunset, azimuth at sunrise, azimuth at sunset}. When
	''' the acos argument is outside [-1, 1], Math.Acos gives NaN.
	''' </summary>
	Public Function TalbaTramonto(giorno As Integer) As Double()
		Dim Tau, t0, tRadAlba, tRadTram, OmegaAlba, TauTram, tRadAlbaRif, tRadTramRif, gammaAlba, gammaTram As Double

		Tau = Lat * Math.PI / 180
		t0 = Math.Acos(-(Math.Sin(Tau) * Math.Sin(Declinazione(giorno)) / (Math.Cos(Tau) * Math.Cos(Declinazione(giorno)))))
		tRadAlbaRif = 12
		tRadAlba = tRadAlbaRif - 12 * t0 / Math.PI
		tRadTramRif = 12
		tRadTram = tRadTramRif + 12 * t0 / Math.PI

		' Istanti di sorgere e tramontare in ora legale
		OmegaAlba = tRadAlba - mEt(giorno) - (mLong - 15 * mFusoOrario) / 15
		TauTram = tRadTram - mEt(giorno) - (mLong - 15 * mFusoOrario) / 15

		' Azimut all'alba
		gammaAlba = GamSole(giorno, (tRadAlbaRif - tRadAlba) * Math.PI / 12, 0)

		' Azimut al tramonto
		gammaTram = GamSole(giorno, (tRadTramRif - tRadTram) * Math.PI / 12, 0)

		Return New Double() {OmegaAlba, TauTram, gammaAlba, gammaTram}
	End Function

	''' <summary>
	''' Hour j of day i goes to slot (i-1)*24 + j, so slot 1 is the first hour of 1 January.
	''' </summary>
	Public Sub CalcPosSole()
		Dim index As Integer
		Dim alpha_gamma_omega(2) As Double

		For i = 1 To 365
			For j = 1 To 24
				index += 1
				alpha_gamma_omega = PosSole(i, j)
				mAlphaS(index) = alpha_gamma_omega(0)
				mGammaS(index) = alpha_gamma_omega(1)
				mOmegaS(index) = alpha_gamma_omega(2)
			Next
		Next
	End Sub

	Private Function PosSole(giorno As Integer, ora As Integer) As Double()
		Dim Tau, omega, Tst, Alpha, gam As Double
		Tau = mLat * Math.PI / 180

		' Converts clock hour to solar time: hour 12, Et -0.1, longitude 12 and zone 1 give 12 -
		' 0.1 + (12 - 15)/15 = 11.7. Crossing midnight moves to the neighbouring day, capped at
		' 365.
		Tst = ora + mEt(giorno) + (mLong - 15 * mFusoOrario) / 15
		If Tst < 0 Then
			Tst += 24
			giorno -= 1
		End If
		If Tst > 24 Then
			Tst -= 24
			giorno += 1
		End If
		If giorno > 365 Then
			giorno = 365
		End If

		' The hour angle is positive in the morning for set 1 and in the afternoon for set 0. It
		' is then wrapped into [-π, π].
		If mBnormaRad = 1 Then
			omega = (12 - Tst) * Math.PI / 12
		Else
			omega = (Tst - 12) * Math.PI / 12
		End If
		If omega > Math.PI Then
			omega -= 2 * Math.PI
		End If
		If omega < -Math.PI Then
			omega += 2 * Math.PI
		End If

		Alpha = Math.Asin(Math.Cos(Tau) * Math.Cos(mDeclinazione(giorno)) * Math.Cos(omega) + Math.Sin(Tau) * Math.Sin(mDeclinazione(giorno)))
		' Altitudes below 0.0001° count as night and become 0, and the azimuth is then left at 0.
		If Alpha < 0.0001 * Math.PI / 180 Then
			Alpha = 0
		End If
		gam = 0
		If Alpha > 0 Then
			gam = GamSole(giorno, omega, Alpha)
		End If

		Return {Alpha, gam, omega}
	End Function

	Private Function GamSole(giorno As Integer, om As Double, al As Double) As Double
		' Determina la posizione del sole sulla sfera celeste nel riferimento
		' locale in coordinate polari (azimuth e altezza angolare)

		Dim z, ARG, argCos As Double

		If al - Math.PI / 2 = 0 Then
			z = 0
		Else
			' Takes the azimuth from its sine. When the cosine part is negative the sun is in the
			' rear half, so z is reflected to π - z or -π - z. A sun at the zenith gives 0.
			ARG = Math.Cos(mDeclinazione(giorno)) * Math.Sin(om) / Math.Cos(al)
			argCos = (Math.Cos(mDeclinazione(giorno)) * Math.Cos(om) * Math.Sin(mLat * Math.PI / 180) - Math.Sin(mDeclinazione(giorno)) * Math.Cos(mLat * Math.PI / 180)) / Math.Cos(al)
			z = Math.Asin(ARG)
			If argCos < 0 Then
				If z < 0 Then
					z = -Math.PI - z
				Else
					z = Math.PI - z
				End If
			End If
		End If

		Return z
	End Function

	''' <summary>
	''' Inserts the location row and commits, or rolls back and rethrows on failure. When IndNorma
	''' &lt; 0, SalvaUte then writes the hourly data in its own transaction on the same connection.
	''' </summary>
	Public Overrides Sub Salva(cnn As OleDbConnection)
		Dim trn As OleDbTransaction = cnn.BeginTransaction()
		Dim cmdIns As New OleDbCommand("", cnn, trn) With {.CommandText = "INSERT INTO edificio (IDcomune, alt, sigla, siglaRif, indNorma, indGG, latGr, " &
			"latMin, longGr, longMin, fuso) VALUES (@IDcomune, @alt, @sigla, @siglaRif, @indNorma, @indGG, @latGr, @latMin, @longGr, @longMin, @fuso)"}
		With cmdIns.Parameters
			.AddWithValue("@IDcomune", ID)
			.AddWithValue("@alt", Alt)
			.AddWithValue("@sigla", Sigla)
			.AddWithValue("@siglaRif", SiglaRif)
			.AddWithValue("@indNorma", IndNorma)
			.AddWithValue("@indGG", IndGG)
			.AddWithValue("@latGr", LatGr)
			.AddWithValue("@latMin", LatMin)
			.AddWithValue("@longGr", LongGr)
			.AddWithValue("@longMin", LongMin)
			.AddWithValue("@fuso", FusoOrario)
		End With
		Try
			cmdIns.ExecuteNonQuery()
			trn.Commit()
		Catch
			trn.Rollback()
			Throw
		End Try

		If IndNorma < 0 Then
			SalvaUte(cnn)
		End If
	End Sub

#Region "Importa"

	Public Sub ImportaWAC(file As String)
		Dim lines(), tkns() As String
		Dim LatG, LongG As Double

		lines = IO.File.ReadAllLines(file)
		mComune = lines(2)
		tkns = lines(4).Split(" "c)
		LongG = Val(tkns(0).Trim)
		LongGr = Math.Floor(LongG)
		LongMin = Math.Round((LongG - LongGr) * 60)
		tkns = lines(5).Split(" "c)
		LatG = Val(tkns(0).Trim)
		LatGr = Math.Floor(LatG)
		LatMin = Math.Round((LatG - LatGr) * 60)
		tkns = lines(6).Split(" "c)
		Alt = Val(tkns(0).Trim)

		Dim dt As New DataTable
		Dim riga As Integer = 12
		Dim tkcol As List(Of String) = lines(riga - 1).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries).ToList
		Dim dataMan As String() = lines.Skip(riga).Take(8761).ToArray

		For k = 0 To tkcol.Count - 1
			Dim colName As String = ZenvozoForm.ColonnaLettera(k)
			dt.Columns.Add(colName)
		Next

		For Each ln In dataMan
			If Not String.IsNullOrWhiteSpace(ln) Then
				Dim tokens As String() = ln.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
				dt.Rows.Add(tokens)
			End If
		Next

		' Keys are setter slot numbers in Importa, and values are header positions. A missing
		' header gives -1, which leaves that slot unselected.
		Dim wacMapping As New Dictionary(Of Integer, Integer) From {
	{0, tkcol.IndexOf("TA")}, ' TemperaturaAriaOra
	{3, tkcol.IndexOf("ISD")}, ' IrradianzaDiffusa
	{4, tkcol.IndexOf("ISGH")}, ' IrradianzaGlobaleHorizontal
	{14, tkcol.IndexOf("HREL")}, ' Umidità relativa
	{15, tkcol.IndexOf("WS")}, 	  ' Velocità vento
	{16, tkcol.IndexOf("WD")},	  ' Direzione vento
	{17, tkcol.IndexOf("RN")}     ' Pioggia
	}

		' Builds 18 pairs, one per setter. The column number is made 1-based (+1) because Importa
		' subtracts 1.
		Dim datiMappati = Enumerable.Range(0, 18).Select(Function(i) If(wacMapping.ContainsKey(i) AndAlso wacMapping(i) >= 0, (True, wacMapping(i) + 1), (False, 0))).ToArray

		' importIni 1 points at the first DataTable row, and the progress controls passed in are
		' throwaway instances.
		Importa(dt, 1, datiMappati, New ProgressBar(), New Label())
	End Sub
	Public Sub ImportaCSV(file As String)
		Dim lines(), tkns() As String
		Dim LatG, LongG As Double

		lines = IO.File.ReadAllLines(file)
		tkns = lines(0).Split(":"c)
		LatG = Val(tkns(1).Trim)
		LatGr = Math.Floor(LatG)
		LatMin = Math.Round((LatG - LatGr) * 60)
		tkns = lines(1).Split(":"c)
		LongG = Val(tkns(1).Trim)
		LongGr = Math.Floor(LongG)
		LongMin = Math.Round((LongG - LongGr) * 60)
		If Not String.IsNullOrEmpty(lines(2)) Then
			tkns = lines(2).Split(":"c)
			Alt = Val(tkns(1).Trim)
		End If

		If String.IsNullOrWhiteSpace(mComune) Then
			Dim comune As String = InputBox("Inserisci il nome della località", "Località")
			If String.IsNullOrEmpty(comune) Then
				Exit Sub
			End If
			' A non-empty answer of only spaces gets the default name.
			mComune = If(String.IsNullOrWhiteSpace(comune), "Località sconosciuta", comune.Trim)
		End If

		Dim dt As New DataTable
		Dim riga As Integer = 18
		Dim tkcol As List(Of String) = lines(riga - 1).Split(","c).ToList
		Dim dataMan As String() = lines.Skip(riga).Take(8761).ToArray

		For k = 0 To tkcol.Count - 1
			Dim colName As String = ZenvozoForm.ColonnaLettera(k)
			dt.Columns.Add(colName)
		Next

		For Each ln In dataMan
			If Not String.IsNullOrWhiteSpace(ln) Then
				Dim tokens As String() = ln.Split(","c)
				dt.Rows.Add(tokens)
			End If
		Next

		Dim pvgisMapping As New Dictionary(Of Integer, Integer) From {
		{0, tkcol.IndexOf("T2m")}, ' TemperaturaAriaOra
		{1, tkcol.IndexOf("Gb(n)")}, ' Irradianza Diretta
		{3, tkcol.IndexOf("Gd(h)")}, ' IrradianzaDiffusa
		{4, tkcol.IndexOf("G(h)")}, ' IrradianzaGlobaleHorizontal
		{14, tkcol.IndexOf("RH")}, 	  ' Umidità relativa
		{15, tkcol.IndexOf("WS10m")}, 	  ' Velocità vento
		{16, tkcol.IndexOf("WD10m")}	  ' Direzione vento
	}
		Dim datiMappati = Enumerable.Range(0, 18).Select(Function(i) If(pvgisMapping.ContainsKey(i) AndAlso pvgisMapping(i) >= 0, (True, pvgisMapping(i) + 1), (False, 0))).ToArray

		Importa(dt, 1, datiMappati, New ProgressBar(), New Label())
	End Sub

	''' <summary>
	''' Copies the selected columns into the arrays through setters whose index matches the position
	''' in dati. Rows importIni-1 to importIni+8758 fill slots 0 to 8759, and slot 8760 takes the
	''' first row again so the year wraps. Val reads up to the first non-numeric character and
	''' expects a period as decimal separator.
	''' </summary>
	Public Overrides Sub Importa(dt As DataTable, importIni As Integer, dati() As (bSel As Boolean, col As Integer), ByRef prg As ProgressBar, ByRef lbl As Label)
		Application.UseWaitCursor = True

		' Humidity below 1 is taken as a fraction and anything else as a percentage, so 65 and
		' 0.65 both store 0.65.
		Dim setters As Action(Of Integer, Double)() = {Sub(k, v) mTeOraRif(k) = v,	'TemperaturaAriaOra
		Sub(k, v) mRadDirBora(k) = v,	'IrradianzaDiretta
		Sub(k, v) mRadDirHora(k) = v,	'IrradianzaDiretta
		Sub(k, v) mRadDiffHora(k) = v,	'IrradianzaDiffusa
		Sub(k, v) Me(k, 0) = v,			'IrradianzaGlobaleOrizzontale
		Sub(k, v) Me(k, 1) = v,			'IrradianzaGlobaleSud
		Sub(k, v) Me(k, 2) = v,			'IrradianzaGlobaleSudEst
		Sub(k, v) Me(k, 3) = v,			'IrradianzaGlobaleEst
		Sub(k, v) Me(k, 4) = v,			'IrradianzaGlobaleNordEst
		Sub(k, v) Me(k, 5) = v,			'IrradianzaGlobaleNord
		Sub(k, v) Me(k, 6) = v,			'IrradianzaGlobaleNordOvest
		Sub(k, v) Me(k, 7) = v,			'IrradianzaGlobaleOvest
		Sub(k, v) Me(k, 8) = v,			'IrradianzaGlobaleSudOvest
		Sub(k, v) mPressOraRif(k) = v,	'Pressione
		Sub(k, v) mUrOra(k) = If(v < 1, v, v / 100),	'Umidità relativa
		Sub(k, v) mVventOra(k) = v,			'Velocità Vento
		Sub(k, v) mOrientVentOra(k) = v,	'OrientamentoVento
		Sub(k, v) mPioggiaOra(k) = v	'Pioggia
		}

		Dim selection = dati _
		.Select(Function(d, idx) New With {d.bSel, d.col, .act = setters(idx)}) _
		.Where(Function(x) x.bSel) _
		.Select(Function(x) (x.col, x.act)) _
		.ToList()

		Dim count As Integer = 0
		prg.Value = 0
		prg.Maximum = 8760 * selection.Count

		For Each sel In selection
			Dim valStr As String
			For r As Integer = 0 To 8759
				valStr = dt.Rows(importIni + r - 1)(sel.Item1 - 1).ToString
				sel.Item2.Invoke(r, Val(valStr))
				count += 1
				' Progress is updated every 100 values and at the end. DoEvents lets the form
				' repaint during the loop.
				If count Mod 100 = 0 OrElse count = prg.Maximum Then
					prg.Value = count
					lbl.Text = $"Importazione {100 * count / prg.Maximum:0}%"
					Application.DoEvents()
				End If
			Next
			valStr = dt.Rows(importIni - 1)(sel.Item1 - 1).ToString
			sel.Item2.Invoke(8760, Val(valStr))
		Next

		' If the derivation fails, the user is told and nothing is saved.
		Try
			CalcolaDatiImport(dati.Select(Function(x) x.bSel).ToArray())
		Catch ex As Exception
			MessageBox.Show("Errore nel calcolo dei dati: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Application.UseWaitCursor = False
			Exit Sub
		End Try

		SalvaDatiImport(prg, lbl)

		Application.UseWaitCursor = False

	End Sub

	''' <summary>
	''' bDato follows the setter slots: 1 beam normal, 2 horizontal direct, 3 diffuse, 4 horizontal
	''' global, 5 to 12 vertical, 13 pressure, 14 humidity. Each missing component is derived from
	''' the ones read, in the order below.
	''' </summary>
	Public Overrides Sub CalcolaDatiImport(bDato() As Boolean)

		CalcPosSole()
		' When global was read but diffuse was not, diffuse is estimated by the clearness method
		' unless horizontal direct is known. The split is then completed.
		If Not bDato(3) AndAlso bDato(4) Then	'Ho letta la diffusa
			If Not bDato(2) Then CalcRadDiff()
			CalcRadDiffDir(bDato(2))	'se è letta la irradianza diretta su superficie orizzontale la uso altrimenti la calcolo
		End If
		' If horizontal direct is still missing, it comes from beam normal when that was read, or
		' else from global minus diffuse.
		If Not bDato(2) Then
			If bDato(1) Then
				CalcRadDirBH(True)	'Ho letta l'irradianza diretta oraria sulla superficie normale ai raggio
			Else
				CalcRadDiffDir(False)	'Ipotizzo perfettamente isotropo e pertanto direzionale uguale a 0
			End If
		End If
		' Beam normal not read is derived from horizontal direct, which the steps above have
		' settled by now.
		If Not bDato(1) Then
			CalcRadDirBH(False)
		End If

		mRadDiffVora = CalcRadDiff(Math.PI / 2)
		' Slots 4 to 12 map to orientations 0 to 8, and only orientations that were not read are
		' computed.
		For i = 4 To 12
			If Not bDato(i) Then CalcRadOrientamento(i - 4)
		Next

		' ToArray gives copies, so the current arrays no longer share storage with the reference
		' arrays.
		mTeOra = mTeOraRif.ToArray
		mPressOra = mPressOraRif.ToArray

		' Derives nothing when both pressure and humidity were read. Otherwise humidity comes from
		' pressure if pressure was read, and pressure from humidity if not.
		If Not bDato(13) OrElse Not bDato(14) Then	'Non ho letto o non ho letto entrabi pressione e umidità rel
			CalcPressUR(bDato(13))
		End If

		CalcMedie()
	End Sub

	''' <summary>
	''' Both directions work at the reference temperature, so the pair stays consistent before CalcT
	''' corrects for altitude.
	''' </summary>
	Public Overrides Sub CalcPressUR(bPressNota As Boolean)
		Dim calc As Action(Of Integer) =
			If(bPressNota,
			   Sub(id) mUrOra(id) = mPressOraRif(id) / PressSat(mTeOraRif(id), 0),
			   Sub(id) mPressOraRif(id) = mUrOra(id) * PressSat(mTeOraRif(id), 0))

		For i = 0 To 8760
			calc(i)
		Next
	End Sub

	''' <summary>
	''' Finds a name not already in localita and sets the next IDloc to max + 1 (1 on an empty
	''' table), then calls SalvaUte. SalvaUte shows its own errors and rolls back, so if no row with
	''' that ID exists afterwards this method simply returns. The progress loop runs after the data
	''' is written.
	''' </summary>
	Public Overrides Sub SalvaDatiImport(ByRef prg As ProgressBar, ByRef lbl As Label)
		Dim cmd As New OleDbCommand("", ConnCliUte)
		Try
			Dim RecList As New List(Of Object)
			cmd.CommandText = "SELECT nome FROM localita"
			Using _Read As OleDb.OleDbDataReader = cmd.ExecuteReader
				Do While _Read.Read
					RecList.Add(New With {.Descr = _Read("nome").ToString})
				Loop
			End Using
			Dim UniqueName As String = ZenvozoStringhe.GetUniqueName(RecList, mComune)

			cmd.CommandText = "SELECT IIF(MAX(IDloc) IS NULL, 0, MAX(IDloc)) FROM localita"
			mID = CInt(cmd.ExecuteScalar) + 1
			mComune = UniqueName

			SalvaUte(ConnCliUte)
			cmd.CommandText = "SELECT COUNT(*) FROM localita WHERE IDloc=?"
			cmd.Parameters.AddWithValue("@IDloc", mID)
			If CInt(cmd.ExecuteScalar) = 0 Then
				Exit Sub
			End If

			prg.Value = 0
			prg.Maximum = 8760

			For i As Integer = 0 To 8760 Step 50
				prg.Value = i
				lbl.Text = $"Salvataggio {100 * i / 8760:0}%"
				Application.DoEvents()
			Next
			prg.Value = prg.Maximum
			MessageBox.Show("Importazione completata")
		Catch ex As Exception
			MessageBox.Show("Errore nel salvataggio dati: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Works in one transaction. It adds missing columns to localita, inserts the location row,
	''' adds orientVent and pioggia to datiOrari when missing, then writes one row for each slot
	''' from 0 to 8760. Errors roll back and are shown, not rethrown.
	''' </summary>
	Public Overrides Sub SalvaUte(cnn As OleDbConnection)
		Dim trn As OleDbTransaction = cnn.BeginTransaction()
		Dim cmd As New OleDbCommand("", cnn, trn)
		Try

		Dim schema As DataTable = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns,
		New Object() {Nothing, Nothing, "localita", Nothing})

		Dim colonneEsistenti = schema.AsEnumerable().Select(Function(r) r.Field(Of String)("COLUMN_NAME")).ToHashSet(StringComparer.OrdinalIgnoreCase)

		Dim novecolonne As New List(Of String)
		If Not colonneEsistenti.Contains("latSec") Then
			novecolonne.Add("latSec INTEGER DEFAULT 0")
		End If
		If Not colonneEsistenti.Contains("longSec") Then
			novecolonne.Add("longSec INTEGER DEFAULT 0")
		End If
		If Not colonneEsistenti.Contains("fuso") Then
			novecolonne.Add("fuso INTEGER DEFAULT 0")
		End If

		If novecolonne.Any() Then
			For Each col In novecolonne
				cmd.CommandText = $"ALTER TABLE localita ADD COLUMN {col}"
				cmd.ExecuteNonQuery()
			Next
		End If

			cmd.CommandText = "INSERT INTO localita (IDloc, nome, latGr, latMin, latSec, longGr, longMin, longSec, " &
	"alt, fuso) VALUES (@IDloc, @nome, @latGr, @latMin, @latSec, @longGr, @longMin, @longSec, @alt, @fuso)"
			cmd.Parameters.AddRange(
			{New OleDbParameter("IDloc", ID),
		 New OleDbParameter("nome", mComune),
	   New OleDbParameter("latGr", mLatGr),
		New OleDbParameter("latMin", mLatMin),
		New OleDbParameter("latSec", mLatSec),
		New OleDbParameter("longGr", mLongGr),
		New OleDbParameter("longMin", mLongMin),
		New OleDbParameter("longSec", mLongSec),
		New OleDbParameter("alt", mAlt),
		New OleDbParameter("fuso", mFusoOrario)})
			cmd.ExecuteNonQuery()

			schema = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns,
			New Object() {Nothing, Nothing, "datiOrari", "orientVent"})
			If schema Is Nothing OrElse schema.Rows.Count = 0 Then
				cmd.CommandText = "ALTER TABLE datiOrari ADD orientVent DOUBLE DEFAULT 0, pioggia DOUBLE DEFAULT 0"
				cmd.ExecuteNonQuery()
			End If

			Dim dt As New DataTable("datiOrari")
			dt.Columns.AddRange(
		{New DataColumn("IDloc", GetType(Integer)),
		 New DataColumn("ora", GetType(Integer)),
	   New DataColumn("temp", GetType(Double)),
		New DataColumn("radDif", GetType(Double)),
		New DataColumn("radDir", GetType(Double)),
		New DataColumn("press", GetType(Double)),
		New DataColumn("uRel", GetType(Double)),
		New DataColumn("vVent", GetType(Double)),
		New DataColumn("rad1", GetType(Double)),
		New DataColumn("rad2", GetType(Double)),
		New DataColumn("rad3", GetType(Double)),
		New DataColumn("rad4", GetType(Double)),
		New DataColumn("rad5", GetType(Double)),
		New DataColumn("rad6", GetType(Double)),
		New DataColumn("rad7", GetType(Double)),
		New DataColumn("rad8", GetType(Double)),
		New DataColumn("orientVent", GetType(Double)),
		New DataColumn("pioggia", GetType(Double))})

			For i As Integer = 0 To 8760
				' Values go in the order of the dt columns, and the parameters below must follow
				' the same order because OLE DB binds ? by position. Humidity is stored as a
				' percentage, and temperature and pressure are written from the reference arrays.
				dt.Rows.Add(ID, i,
					mTeOraRif(i),	'TemperaturaAriaOra
					mRadDiffHora(i),	'IrradianzaDiffusa
					mRadDirHora(i),	'IrradianzaDiretta
					mPressOraRif(i),	'Pressione
					mUrOra(i) * 100,	'Umidità relativa
					mVventOra(i),	'Velocità Vento
					mRadVora(i, 1),
					mRadVora(i, 2),
					mRadVora(i, 3),
					mRadVora(i, 4),
					mRadVora(i, 5),
					mRadVora(i, 6),
					mRadVora(i, 7),
					mRadVora(i, 8),
					mOrientVentOra(i),
					mPioggiaOra(i))
			Next

			Using cmdDat As New OleDbCommand("INSERT INTO datiOrari (IDloc, ora, temp, radDif, radDir, press, uRel, vVent, rad1, rad2, rad3, rad4, rad5, rad6, rad7, rad8, orientVent, pioggia) " &
			"VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", cnn, trn)
				With cmdDat.Parameters
					.Add("IDloc", OleDbType.Integer)
					.Add("ora", OleDbType.Integer)
					.Add("temp", OleDbType.Double)
					.Add("radDif", OleDbType.Double)
					.Add("radDir", OleDbType.Double)
					.Add("press", OleDbType.Double)
					.Add("uRel", OleDbType.Double)
					.Add("vVent", OleDbType.Double)
					.Add("rad1", OleDbType.Double)
					.Add("rad2", OleDbType.Double)
					.Add("rad3", OleDbType.Double)
					.Add("rad4", OleDbType.Double)
					.Add("rad5", OleDbType.Double)
					.Add("rad6", OleDbType.Double)
					.Add("rad7", OleDbType.Double)
					.Add("rad8", OleDbType.Double)
					.Add("orientVent", OleDbType.Double)
					.Add("pioggia", OleDbType.Double)
				End With
				' One command is reused for every row, and only its parameter values change.
				For Each row As DataRow In dt.Rows
					For i As Integer = 0 To dt.Columns.Count - 1
						cmdDat.Parameters(i).Value = row(i)
					Next
					cmdDat.ExecuteNonQuery()
				Next
			End Using
			trn.Commit()

		Catch ex As Exception
			trn.Rollback()
			MessageBox.Show("Errore nel salvataggio dati: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Marks the location as user data (IndNorma -1) and reads its coordinates. Columns that may be
	''' missing are read inside Try blocks. Hourly rows are then loaded in ora order, up to 8761 of
	''' them.
	''' </summary>
	Public Overrides Sub ApriUte(cnn As OleDbConnection, _ID As Integer)
		Dim cmd As New OleDbCommand(String.Format("SELECT * FROM localita WHERE IDloc={0}", _ID), cnn)
		Dim _Read As OleDb.OleDbDataReader = cmd.ExecuteReader
		If _Read.Read Then
			mIndNorma = -1
			mZC = "---"
			mID = _ID
			mGG = 0
			mComune = _Read("nome").ToString
			mLatGr = CDbl(_Read("latGr"))
			mLatMin = CInt(_Read("latMin"))
			mLongGr = CDbl(_Read("longGr"))
			mLongMin = CInt(_Read("longMin"))
			mAlt = CDbl(_Read("alt"))
			Try
				mLatSec = CInt(_Read("latSec"))
				mLongSec = CInt(_Read("longSec"))
			Catch ex As Exception
			End Try
			CalcLat()
			CalcLong()
			Try
				mFusoOrario = CInt(_Read("fuso"))	'campo introdotto successivamente nel DB
			Catch ex As Exception

			End Try
		End If
		_Read.Close()

		cmd.CommandText = String.Format("SELECT * FROM datiOrari WHERE IDloc={0} ORDER BY ora", ID)
		_Read = cmd.ExecuteReader
		Dim IndRecOra As Integer = 0
		Do While _Read.Read
			If IndRecOra > 8760 Then
				Exit Do
			End If
			mTeOraRif(IndRecOra) = CDbl(_Read("temp"))
			mTeOra(IndRecOra) = mTeOraRif(IndRecOra)
			mRadDirHora(IndRecOra) = CDbl(_Read("radDir"))
			mRadDiffHora(IndRecOra) = CDbl(_Read("radDif"))
			' Horizontal global is rebuilt as direct plus diffuse, because no horizontal total
			' column is read.
			mRadVora(IndRecOra, 0) = mRadDirHora(IndRecOra) + mRadDiffHora(IndRecOra)
			For i = 1 To 8
				mRadVora(IndRecOra, i) = CDbl(_Read("rad" & i))
			Next
			mPressOraRif(IndRecOra) = CDbl(_Read("press"))
			mPressOra(IndRecOra) = CDbl(_Read("press"))
			mUrOra(IndRecOra) = CDbl(_Read("urel")) / 100
			mVventOra(IndRecOra) = CDbl(_Read("vVent"))
			' Older databases may lack these columns or hold empty values, which are read as 0.
			mOrientVentOra(IndRecOra) = LeggiDoppio(_Read, "orientVent")
			mPioggiaOra(IndRecOra) = LeggiDoppio(_Read, "pioggia")
			IndRecOra += 1
		Loop
		_Read.Close()

		' CalcMedie runs CalcT, which rebuilds current temperature and pressure from the reference
		' arrays. CalcPressUR then derives humidity from pressure when slot 1 pressure is
		' positive, and pressure from humidity otherwise.
		CalcMedie()

		CalcPressUR(mPressOra(1) > 0)
	End Sub

	''' <summary>
	''' Matches the column name without regard to case. A missing column or DBNull gives 0.
	''' </summary>
	Private Shared Function LeggiDoppio(rd As OleDbDataReader, nome As String) As Double
		For c = 0 To rd.FieldCount - 1
			If String.Equals(rd.GetName(c), nome, StringComparison.OrdinalIgnoreCase) Then
				Return If(rd.IsDBNull(c), 0, CDbl(rd.GetValue(c)))
			End If
		Next
		Return 0
	End Function

	''' <summary>
	''' FilterIndex counts from 1. Returns True once a file is chosen, even if the importer then
	''' stops early.
	''' </summary>
	Public Overrides Function Importa() As Boolean
		Dim openFileDialog As New OpenFileDialog()
		openFileDialog.Filter = "File EXCEL|*.xlsx;*.xls;*.ods|File CSV|*.csv|File WAC|*.wac"
		Dim res As DialogResult = openFileDialog.ShowDialog()
		If res = DialogResult.Cancel Then
			Return False
		End If

		Dim filePath As String = openFileDialog.FileName

		If String.IsNullOrEmpty(filePath) Then
			Return False
		End If

		If openFileDialog.FilterIndex = 3 Then
			'File wac da OneClimatek
			ImportaWAC(filePath)
		ElseIf openFileDialog.FilterIndex = 2 Then
			'file csv da PVGIS
			ImportaCSV(filePath)
		Else
			Dim frmImp As New FrmImportaExcel With {.Tag = filePath}
			frmImp.ShowDialog()
		End If

		Return True
	End Function
#End Region
End Class
