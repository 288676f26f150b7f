' Builds a year of hourly climate data for one location on top of ClsClima and derives from it the
' monthly values the base class uses. The data come from the reference database selected by Sigla,
' from a saved user location (ApriUte), or from WAC, CSV or spreadsheet imports. For each hour the
' code works out sun position, splits radiation into direct and diffuse parts, and projects it
' onto the horizontal and eight vertical orientations. Order matters: CalcDeclinazione fills the
' declination and equation of time, CalcPosSole then fills mAlphaS/mGammaS/mOmegaS, which every
' radiation routine reads, and CalcMedie reads mRadVora to fill Mesi. The *Rif arrays keep values
' as read, while mTeOra and mPressOra are altitude-corrected copies rebuilt by CalcT and CalcUrel;
' BnormaRad switches between two sets of solar and diffuse formulas.
Imports System.Data.OleDb
Imports System.Math

Public Class ClsClimaOra
    Inherits ClsClima

    ''' <summary>
    ''' Tilt of the surface used by CalcRad, in radians; the Beta property converts to and from
    ''' degrees.
    ''' </summary>
    Private mBeta As Double
    Private mGamma As Double
    ''' <summary>
    ''' Total radiation on the Beta/Gamma surface, rebuilt by CalcRad whenever Beta or Gamma is set.
    ''' </summary>
    Private mRadOra(Nt) As Double
    ''' <summary>
    ''' Hourly radiation per orientation: column 0 is the horizontal total, columns 1 to 8 are the
    ''' vertical orientations computed by CalcRadOrientamento.
    ''' </summary>
    Private mRadVora(Nt, 8) As Double
    ''' <summary>
    ''' Diffuse radiation on a vertical plane (tilt π/2). CalcRadDiff does not depend on azimuth, so
    ''' all eight vertical orientations share it.
    ''' </summary>
    Private mRadDiffVora(Nt) As Double
    Private mRadDirHora(Nt) As Double
    Private mRadDiffHora(Nt) As Double
    ''' <summary>
    ''' Beam radiation on a plane normal to the sun. CalcRadDirBH keeps it consistent with
    ''' mRadDirHora through horizontal = normal × sin(altitude).
    ''' </summary>
    Private mRadDirBora(Nt) As Double
    Public bRad As Byte
    ''' <summary>
    ''' Working temperatures; CalcT rebuilds them from mTeOraRif shifted for altitude, so direct
    ''' edits here are lost on the next CalcT.
    ''' </summary>
    Private mTeOra(Nt) As Double
    Private mTeOraRif(Nt) As Double
    Private mUrOra(Nt) As Double
    ''' <summary>
    ''' Exponentially smoothed running mean of the hourly temperature, filled by CalcTeRm.
    ''' </summary>
    Private mTeRm(Nt) As Double
    Private mTeTerraOra(Nt) As Double
    Private mPressOra(Nt) As Double
    Private mPressOraRif(Nt) As Double
    Private mVventOra(Nt) As Double
    Private mPioggiaOra(Nt) As Double
    Private mOrientVentOra(Nt) As Double
    ''' <summary>
    ''' Sun altitude, azimuth and hour angle in radians per hour. CalcPosSole fills indices 1
    ''' onward, so index 0 keeps its default of 0 and counts as night.
    ''' </summary>
    Private mAlphaS(Nt) As Double
    Private mGammaS(Nt) As Double
    Private mOmegaS(Nt) As Double
    Private mConnStrOraCTI As String
    Private mBnormaRad As Byte = 1
    ''' <summary>
    ''' Equation of time in hours per day of year 1..365; index 0 is not filled by CalcDeclinazione.
    ''' </summary>
    Private mEt(365) As Double
    Private mDeclinazione(365) As Double
    ''' <summary>
    ''' Monthly mean declination and, in the next array, the day of the month whose declination is
    ''' closest to that mean.
    ''' </summary>
    Private mDeclMedia(12) As Double
    Private mGiornoDeclMedia(12) As Integer

    Public Property BnormaRad As Byte
        Get
            Return mBnormaRad
        End Get
        Set(value As Byte)
            ' Recompute only on a real change, because declination, equation of time, hour-angle
            ' sign, incidence angle and diffuse model all depend on this flag. The chain runs in
            ' dependency order: declination, then sun position, orientations, monthly means,
            ' running mean and ground temperature.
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
    ''' Running mean with weight 0.8: each hour takes 20% of the previous hour's temperature and 80%
    ''' of the previous mean. To get a start value, the December hours are smoothed first, starting
    ''' from 0; the influence of that 0 fades as 0.8^744. The final December value becomes mTeRm(0),
    ''' so the series wraps from year end into January.
    ''' </summary>
    Private Sub CalcTeRm()
        Dim Alpha As Double = 0.8
        Dim deltaGiorni As Integer
        Dim Te As Double

        ' Counts 24 hours per day for months 1 to 11, leaving deltaGiorni at the first December
        ' hour index.
        For i As Integer = 1 To 11
            For ii As Integer = 1 To ZenvozoUtil.GiorniMese(i)
                deltaGiorni += 24
            Next
        Next

        For i As Integer = 1 To 31
            For ii As Integer = 1 To 24
                deltaGiorni += 1
                ' deltaGiorni - 1 walks the December hours in order, so the value at the end of
                ' the loop is the mean at the end of the year.
                Te = (1 - Alpha) * mTeOra(deltaGiorni - 1) + Alpha * Te
            Next
        Next

        mTeRm(0) = Te

        For i As Integer = 1 To Nt
            ' Each mean uses the previous hour's temperature, not the current one, so mTeRm(i)
            ' lags mTeOra by one hour.
            mTeRm(i) = (1 - Alpha) * mTeOra(i - 1) + Alpha * mTeRm(i - 1)
        Next
    End Sub

    ''' <summary>
    ''' Ground temperature starts at the average of the last-month mean and the annual mean mTme. It
    ''' then follows half the change of a 720-hour moving mean of air temperature, so it stays
    ''' halfway between that moving mean and mTme.
    ''' </summary>
    Private Sub CalcTeTerra()
        ' dei 31 gg di dicembre prendo gli ultimi 30
        Dim TeMed As Double
        For i As Integer = 8041 To Nt
            TeMed += mTeOra(i)
        Next
        ' 8041 to Nt covers 720 hours when Nt is 8760, matching the divisor.
        TeMed /= 720

        mTeTerraOra(0) = (TeMed + mTme) / 2
        For i As Integer = 1 To Nt
            ' Index 720 hours earlier, wrapped to the end of the year; for example, i = 100 gives
            ' j = -620 + Nt.
            Dim j = i - 720
            If j < 0 Then j += Nt
            ' Adding (new − dropped)/1440 updates a 720-hour mean scaled by one half (1440 = 2 ×
            ' 720), matching the /2 of the start value.
            mTeTerraOra(i) = mTeTerraOra(i - 1) + (mTeOra(i) - mTeOra(j)) / 1440
        Next
    End Sub

    ''' <summary>
    ''' Builds the monthly hourly profiles from the base fields, and then the 24-hour summer design
    ''' day used by the base class.
    ''' </summary>
    Protected Overrides Sub CalcTora()
        For i As Integer = 1 To 24
            For ii As Integer = 1 To 12
                mTempOraCG(i, ii) = Mesi(ii).Te + mPh(i, ii) * mDeltaT(ii)
            Next
        Next

        Dim j As Integer
        Dim k As Integer

        ' With hourly data (IndNorma < 0), the design day is taken straight from TeOra rather than
        ' from the mTmax/F profile.
        If IndNorma < 0 Then
            Dim iMaxT As Integer = Array.IndexOf(TeOra, TeOra.Max())
            ' Rounds the hottest hour down to its day start and steps back one day; for example, a
            ' maximum at index 4500 gives 187·24 − 24 = 4464, so hours 4465..4488 are copied.
            ' Math.Max keeps j at 0 when the maximum falls in the first day.
            j = Math.Max(0, (iMaxT \ 24) * 24 - 24)

            For k = 1 To 24
                mTempOraEst(k) = TeOra(j + k)
            Next
        Else
            For k = 1 To 24
                mTempOraEst(k) = mTmax - F(k) * mDeltaEst
            Next
        End If

        ' Index 0 repeats hour 24 so that the design day is cyclic.
        mTempOraEst(0) = mTempOraEst(24)

    End Sub

    ''' <summary>
    ''' Derives horizontal direct from the total minus diffuse, then beam normal from horizontal
    ''' direct, then vertical diffuse once. After that it computes the eight vertical orientations;
    ''' column 0, the horizontal total, is not rewritten here.
    ''' </summary>
    Public Sub CalcRadOrientamenti()
        CalcRadDiffDir(False)
        CalcRadDirBH(False)
        mRadDiffVora = CalcRadDiff(Math.PI / 2)
        For i As Integer = 1 To 8
            CalcRadOrientamento(i)
        Next
    End Sub

    ''' <summary>
    ''' calcola la radiazione sui vari orientamenti
    ''' </summary>
    ''' <param name="indOrient">indice orientamento 0-8 (0 = orizzontale)</param>
    Public Sub CalcRadOrientamento(ByVal indOrient As Integer)
        ' Fills one column of mRadVora. For 0 it adds horizontal direct and diffuse; for 1 to 8 it
        ' adds direct on a vertical plane at the orientation's azimuth to the shared vertical
        ' diffuse.
        Dim tRad(Nt) As Double
        If indOrient = 0 Then
            tRad = CalcRadDir(0, 0)
            For i As Integer = 0 To Nt
                ' The horizontal diffuse already holds the circumsolar part added by CalcRadDir.
                tRad(i) += mRadDiffHora(i) - If(mBnormaRad = 1, RadCircum(0, 0, i), 0)
            Next
        Else
            Dim Gamma As Double
            If indOrient <= 4 Then
                ' Orientations 1 to 4 map to azimuths 0, −π/4, −π/2, −3π/4, and 5 to 8 map to π,
                ' 3π/4, π/2, π/4, which gives eight directions 45° apart.
                Gamma = (-(indOrient - 1)) * PI / 4
            Else
                Gamma = (9 - indOrient) * PI / 4
            End If
            ' Flips the azimuth sign in mode 1, where PosSole also uses the opposite hour-angle
            ' sign ((12 − Tso) instead of (Tso − 12)).
            If BnormaRad = 1 Then
                Gamma = -Gamma
            End If
            tRad = CalcRadDir(PI / 2, Gamma)

            For i As Integer = 0 To Nt
                tRad(i) += mRadDiffVora(i)
            Next

        End If

        ' Softens the first and last sunlit hour of each day. An hour next to a zero hour that is
        ' larger than its other neighbour becomes half that neighbour; for example, 0, 300, 200
        ' turns the 300 into 100.
        For i As Integer = 1 To Nt
            If tRad(i) > 0 Then
                If tRad(i - 1) = 0 AndAlso tRad(i) > tRad(i + 1) Then
                    tRad(i) = tRad(i + 1) / 2
                End If
                If tRad(i + 1) = 0 AndAlso tRad(i) > tRad(i - 1) Then
                    tRad(i) = tRad(i - 1) / 2
                End If
            End If
        Next

        For i As Integer = 0 To Nt
            mRadVora(i, indOrient) = tRad(i)
        Next

    End Sub

    Default Public Property RadVora(ByVal indOra As Integer, ByVal indOrient As Integer) As Double
        Get
            ' A negative orientation reads as 0 instead of raising an index error; the setter has
            ' no such guard.
            If indOrient >= 0 Then
                Return mRadVora(indOra, indOrient)
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            mRadVora(indOra, indOrient) = value
        End Set
    End Property

    Public ReadOnly Property RadDiffVora As Double()
        Get
            ' Returns the live array, so caller edits change this object's data directly.
            Return mRadDiffVora
        End Get
    End Property

    Public Property RadDiffVora(ByVal indOra As Integer) As Double
        Get
            Return mRadDiffVora(indOra)
        End Get
        Set(ByVal value As Double)
            mRadDiffVora(indOra) = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns a new array copied from the column. The setter reads value(0) to
    ''' value(Nt), so the array passed in needs at least Nt + 1 elements.
    ''' </summary>
    Default Public Property RadVora(ByVal indOrient As Integer) As Double()
        Get
            Dim radOrient(Nt) As Double
            For i As Integer = 0 To Nt
                radOrient(i) = mRadVora(i, indOrient)
            Next
            Return radOrient
        End Get
        Set(ByVal value As Double())
            For i As Integer = 0 To Nt
                mRadVora(i, indOrient) = value(i)
            Next
        End Set
    End Property

    Public Property RadDiffHora(ByVal Index As Integer) As Double
        Get
            Return mRadDiffHora(Index)
        End Get
        Set(ByVal value As Double)
            mRadDiffHora(Index) = value
        End Set
    End Property


    Public ReadOnly Property RadDiffHora As Double()
        Get
            Return mRadDiffHora
        End Get
    End Property

    Public Property RadDirHora(ByVal Index As Integer) As Double
        Get
            Return mRadDirHora(Index)
        End Get
        Set(ByVal value As Double)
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

    Public Overrides Property Sigla As String
        Get
            Return MyBase.Sigla
        End Get
        Set(value As String)
            MyBase.Sigla = value

            ' Opens the reference database prepared in the constructor; the base Sigla is already
            ' changed before any of this runs.
            Dim cnn As New OleDbConnection With {.ConnectionString = mConnStrOraCTI}

            Try
                ' On a failed open the message is shown and the hourly arrays keep their previous
                ' contents.
                cnn.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Property
            End Try

            ' The rows come in month, day, hour order, so the row position becomes the hour index
            ' starting at 0.
            Dim cmdSigla As New OleDbCommand("", cnn) With {.CommandText = "SELECT * FROM datiOrari WHERE sigla=? ORDER BY mese,giorno,ora"}
            cmdSigla.Parameters.AddWithValue("@sigla", Me.Sigla)
            Dim rd As OleDbDataReader = Nothing
            Try
                rd = cmdSigla.ExecuteReader
            Dim i As Integer
            With rd
                While .Read
                    ' Stops once index Nt is filled, so extra rows cannot overrun the fixed-size
                    ' arrays.
                    If i > Nt Then Exit While
                    With Me
                        mTeOra(i) = rd("temp")
                        mTeOraRif(i) = mTeOra(i)
                        mRadDirHora(i) = rd("radDir")
                        mRadDiffHora(i) = rd("radDif")
                        mRadVora(i, 0) = rd("radTot")
                        mPressOra(i) = rd("press")
                        ' A stored vapour pressure above 0 gives relative humidity as a fraction
                        ' of the saturation pressure. Otherwise the percentage in Urel is used and
                        ' the pressure is derived from it.
                        If mPressOra(i) > 0 Then
                            mUrOra(i) = mPressOra(i) / ZenvozoUtil.PressSat(mTeOra(i), 0)
                        Else
                            mUrOra(i) = CDbl(rd("Urel")) / 100
                            mPressOra(i) = mUrOra(i) * ZenvozoUtil.PressSat(mTeOra(i), 0)
                        End If
                        mPressOraRif(i) = mPressOra(i)
                        mVventOra(i) = rd("vVent")
                    End With
                    i += 1
                End While
                .Close()
            End With
            Finally
                If rd IsNot Nothing Then rd.Close()
                cnn.Close()
            End Try
            ' Sun position is needed before any radiation routine. Orientations are recomputed
            ' only for IndNorma >= 0, and CalcMedie itself acts only for IndNorma <= −1.
            CalcPosSole()
            If IndNorma >= 0 Then
                CalcRadOrientamenti()
            End If
            CalcMedie()

            CalcTeRm()
            CalcTeTerra()
        End Set
    End Property

    ''' <summary>
    ''' Imposta/legge altitudine edificio analizzato
    ''' calcola la temperatura in quota, la pressione e l'umidità relativa
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Property Alt As Double
        Get
            Return MyBase.Alt
        End Get
        Set(value As Double)
            MyBase.Alt = value
            ' Monthly means are redone only when the altitude differs from the reference altitude,
            ' because only then does CalcT shift the temperatures.
            If mAlt <> mAltRif Then
                CalcMedie()
            End If
        End Set
    End Property

    Protected Overrides Sub CalcT()
        MyBase.CalcT()
        ' Lowers every hour by (mAlt − mAltRif) × mDelta from the reference series; with mDelta =
        ' 0.006, a site 200 above reference is 1.2 cooler. ToArray creates a new array, so
        ' references previously taken from TeOra stop tracking.
        mTeOra = (Enumerable.Range(0, 8761).Select(Function(i) mTeOraRif(i) - (mAlt - mAltRif) * mDelta)).ToArray
        ' Vapour pressure must follow the new temperatures, so humidity is redone for all hours.
        CalcUrel(0)
    End Sub

    ''' <summary>
    ''' Keeps relative humidity as computed from the reference temperature and pressure, then
    ''' recomputes vapour pressure at the corrected temperature. A colder site therefore gets a
    ''' lower vapour pressure at the same humidity; Index 0 means every hour.
    ''' </summary>
    Protected Overrides Sub CalcUrel(Optional ByVal Index As Integer = 0)
        MyBase.CalcUrel(0)
        Dim pSat As Double
        If Index = 0 Then
            For i As Integer = 0 To Nt
                pSat = ZenvozoUtil.PressSat(mTeOraRif(i), 0)
                mUrOra(i) = mPressOraRif(i) / pSat
                pSat = ZenvozoUtil.PressSat(mTeOra(i), 0)
                mPressOra(i) = mUrOra(i) * pSat
            Next
        Else
            pSat = ZenvozoUtil.PressSat(mTeOraRif(Index), 0)
            mUrOra(Index) = mPressOraRif(Index) / pSat
            pSat = ZenvozoUtil.PressSat(mTeOra(Index), 0)
            mPressOra(Index) = mUrOra(Index) * pSat
        End If
    End Sub

    Public Sub CalcMedie()
        Dim nGiorno As Integer
        Dim nOra As Integer
        Dim sTemp, sPress, sVvent, sIrr, sIrrDir As Double
        Dim rad(8) As Double
        ' CalcT runs first so that the monthly averages use altitude-corrected temperatures.
        CalcT()
        Dim imaxGiorno As Double
        ' Only hourly data (IndNorma <= −1) replace the monthly values; otherwise the base values
        ' stay as they are.
        If IndNorma <= -1 Then
            mVventM = 0

            For i As Integer = 1 To 12
                sTemp = 0
                sPress = 0
                sVvent = 0
                sIrr = 0
                sIrrDir = 0
                For ii As Integer = 1 To 8
                    rad(ii) = 0
                Next
                ' nOra is not reset between months, so nOra − 1 walks the hour indices 0..
                ' continuously through the year.
                For j As Integer = 1 To ZenvozoUtil.GiorniMese(i)
                    nGiorno += 1
                    For z As Integer = 1 To 24
                        nOra += 1
                        sTemp += mTeOra(nOra - 1)
                        sPress += mPressOra(nOra - 1)
                        sVvent += mVventOra(nOra - 1)
                        sIrrDir += mRadDirHora(nOra - 1)
                        sIrr += mRadDiffHora(nOra - 1)
                        For jj As Integer = 1 To 8
                            rad(jj) += mRadVora(nOra - 1, jj)
                        Next
                    Next
                Next
                mTeRif(i) = sTemp / (24 * ZenvozoUtil.GiorniMese(i))
                mPressRif(i) = sPress / (24 * ZenvozoUtil.GiorniMese(i))
                mVvent(i) = sVvent / (24 * ZenvozoUtil.GiorniMese(i))
                ' Monthly relative humidity in percent comes from the mean vapour pressure over
                ' the saturation pressure at the mean temperature, not from averaging hourly
                ' humidity.
                Mesi(i).Urel = mPressRif(i) * 100 / ZenvozoUtil.PressSat(mTeRif(i), 0)
                ' Monthly sums of hourly values divided by 1000.
                Mesi(i).IrrDir = sIrrDir / 1000
                Mesi(i).IrrDiff = sIrr / 1000
                ' The horizontal monthly total is direct plus diffuse, not a sum of mRadVora
                ' column 0.
                Mesi(i)(0) = Mesi(i).IrrDir + Mesi(i).IrrDiff
                If imaxGiorno < Mesi(i).IrrGiorno(0) Then
                    imaxGiorno = Mesi(i).IrrGiorno(0)
                End If
                For j As Integer = 1 To 8
                    Mesi(i)(j) = rad(j) / 1000
                Next
                mVventM += mVvent(i)
            Next
            mVventM /= 12
            ' mIms is the largest monthly IrrGiorno(0) spread over 24 hours and multiplied back by
            ' 1000.
            mIms = 1000 * imaxGiorno / 24

            ' The base recalculation runs after the new monthly references are set, so it works
            ' from the hourly-derived values.
            MyBase.CalcT()
            MyBase.CalcUrel(0)
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 if the given day lies in the heating period, using the day count Risc(month). A
    ''' count of 0 gives 0 and a full month gives 1. Months before June count from the month's
    ''' start; later months count from its end, so October with 15 days gives days 17 to 31.
    ''' </summary>
    Public Function Brisc(ByVal indMese As Integer, ByVal indGiorno As Integer) As Byte
        Dim iRisc = Risc(indMese)
        If iRisc = 0 Then
            Return 0
        ElseIf iRisc = ZenvozoUtil.GiorniMese(indMese) Then
            Return 1
        Else
            If indMese < 6 Then  'da gennaio a maggio
                Return If(indGiorno <= Risc(indMese), 1, 0)
            Else
                Return If(indGiorno > ZenvozoUtil.GiorniMese(indMese) - Risc(indMese), 1, 0)
            End If
        End If
    End Function

    Private Function CalcRadDiff(ByVal be As Double) As Double()
        Dim r(Nt) As Double
        ' Mode 0 uses an isotropic sky: a sky view factor (1 + cos β)/2 plus ground reflection of
        ' the horizontal global with view factor (1 − cos β)/2. For a vertical plane both factors
        ' are 0.5.
        If mBnormaRad = 0 Then
            Dim fCielo As Double
            Dim fSuolo As Double
            fCielo = (1 + Math.Cos(be)) / 2
            fSuolo = (1 - Math.Cos(be)) / 2
            ' The loop ends at 8759, so element Nt of the result stays 0.
            For i As Integer = 0 To 8759
                If mAlphaS(i) > 0 Then
                    r(i) = fCielo * mRadDiffHora(i) + fSuolo * mAlbedo * (mRadDirHora(i) + mRadDiffHora(i))
                End If
            Next
        Else
            ' Mode 1 uses RadDiff, which holds no circumsolar part; CalcRadDir adds that part in
            ' this mode.
            For i As Integer = 0 To 8759
                r(i) = RadDiff(be, i)
            Next
        End If
        Return r
    End Function

    ''' <summary>
    ''' calcola le radiazioni circum e diffusa sulla superficie definita dai parametri Beta e Gamma
    ''' </summary>
    ''' <param name="be">beta - inclinazione 90>ref beta>=0</param>
    ''' <param name="ga">gamma - orientamneto 0 ad Est</param>
    ''' <remarks></remarks>
    Private Sub CalcRad(ByVal be As Double, ByVal ga As Double)
        ' Direct, including circumsolar in mode 1, plus diffuse; mRadOra is replaced by the new
        ' array.
        mRadOra = CalcRadDir(be, ga)
        Dim r As Double()
        ' Diffuse does not depend on azimuth, so only the tilt is passed.
        r = CalcRadDiff(mBeta)
        For i As Integer = 1 To Nt
            mRadOra(i) += r(i)
        Next
    End Sub

    Private Function CalcRadDir(ByVal be As Double, ByVal ga As Double) As Double()
        Dim i As Integer
        ' i walks 365 × 24 hours starting at 0 and fills indices 0..8759.
        Dim r(Nt) As Double
        Dim rd As Double = (1 + Math.Cos(be)) / 2
        Dim ri As Double = (1 - Math.Cos(be)) / 2

        For g As Integer = 1 To 365
            For k As Integer = 1 To 24
                ' Hours with neither beam nor horizontal diffuse stay 0 without evaluating the
                ' incidence angle.
                If mRadDirBora(i) + mRadDiffHora(i) = 0 Then
                    r(i) = 0
                Else
                    r(i) = RadDir(be, ga, i)
                End If
                i += 1
            Next
        Next
        ' In mode 1 every hour also gets the circumsolar share; for the horizontal case
        ' CalcRadOrientamento offsets it against the horizontal diffuse.
        If mBnormaRad = 1 Then
            For i = 0 To Nt
                Dim rr As Double = RadCircum(be, ga, i)
                r(i) += rr
            Next
        End If
        Return r
    End Function

    ''' <summary>
    ''' Converts between horizontal direct and beam normal through sin(altitude). True means beam
    ''' normal is known; for example, at 30° altitude a horizontal 200 gives 400. Hours with the sun
    ''' at or below the horizon zero both values. Calls with a Boolean resolve to this public
    ''' overload, not the Byte one.
    ''' </summary>
    Public Sub CalcRadDirBH(bDirBNoto As Boolean)
        For i = 0 To Nt
            If mAlphaS(i) <= 0 Then
                mRadDirHora(i) = 0
                mRadDirBora(i) = 0
            Else
                If bDirBNoto Then
                    mRadDirHora(i) = mRadDirBora(i) * System.Math.Sin(mAlphaS(i))
                Else
                    mRadDirBora(i) = mRadDirHora(i) / System.Math.Sin(mAlphaS(i))
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Splits the horizontal total in column 0 of mRadVora. True means direct is known and diffuse
    ''' = total − direct; False gives direct = total − diffuse. Both are clamped at 0, and a zero
    ''' total clears both.
    ''' </summary>
    Public Sub CalcRadDiffDir(bDirNoto As Boolean)
        For i = 0 To Nt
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
    ''' calcola la radiazione diretta sul piano
    ''' </summary>
    ''' <param name="BradB"></param>
    ''' <remarks></remarks>
    Private Sub CalcRadDirBH(ByVal BradB As Byte)
        ' Byte variant of the same conversion: 0 derives beam normal from horizontal direct,
        ' skipping zero altitude; any other value derives horizontal direct from beam normal.
        Dim i As Integer
        If BradB = 0 Then
            For i = 0 To Nt
                If mAlphaS(i) = 0 Then
                    mRadDirBora(i) = 0
                Else
                    mRadDirBora(i) = mRadDirHora(i) / System.Math.Sin(mAlphaS(i))
                End If
            Next
        Else
            For i = 0 To Nt
                mRadDirHora(i) = mRadDirBora(i) * System.Math.Sin(mAlphaS(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' corregge i dati di radiazione nei momenti di alba e tramonto
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AdjAlphaRad()
        Dim p1 As Integer
        Dim p2 As Integer
        Dim p3 As Integer

        For i As Integer = 1 To 365
            Dim BaddSun(1) As Boolean
            For j As Integer = 1 To 24
                ' p1 runs through hours 1..8760 across all days, and p2/p3 keep their last values
                ' between days.
                p1 += 1
                If mAlphaS(p1) > 0 AndAlso mAlphaS(p1 - 1) = 0 Then
                    p2 = p1
                    If mRadDirHora(p1) = 0 Then
                        BaddSun(0) = True
                    End If
                    If mRadDirHora(p1 - 1) > 0 Then
                        BaddSun(1) = True
                    End If
                End If
                If mAlphaS(p1) > 0 AndAlso mAlphaS(p1 + 1) = 0 Then
                    p3 = p1
                End If
            Next
            If BaddSun(0) = True Then
                ' Copies each hour from the following one, from sunrise to one past the last
                ' sunlit hour.
                For jj As Integer = p2 To p3 + 1
                    mRadDiffHora(jj) = mRadDiffHora(jj + 1)
                    mRadDirHora(jj) = mRadDirHora(jj + 1)
                Next
            End If
            If BaddSun(1) = True Then
                ' Walks backwards so that each hour takes its predecessor's value before that
                ' predecessor is overwritten.
                For jj As Integer = p3 To p2 - 1 Step -1
                    mRadDiffHora(jj) = mRadDiffHora(jj - 1)
                    mRadDirHora(jj) = mRadDirHora(jj - 1)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Estimates horizontal diffuse from the horizontal total with a clearness index kt = total /
    ''' extraterrestrial horizontal and a logistic diffuse fraction. Used by CalcolaDatiImport when
    ''' neither diffuse nor any direct value was imported.
    ''' </summary>
    Private Sub CalcRadDiff()
        Const A As Double = 1 + 0.00011
        Const B As Double = 0.034221
        Const C As Double = 0.00128
        Const D As Double = 0.000719
        Const E As Double = 0.000077
        Const Ibn As Double = 1367
        Dim alfaD As Double
        Dim BetaD As Double
        Dim Ib As Double
        Dim kt(Nt) As Double
        Dim i As Integer = 0

        For i1 As Integer = 1 To 365
            'giorno
            'si assimila un anno solare di 365 giorni
            alfaD = 2 * Math.PI * (i1 - 1) / 365
            ' Extraterrestrial normal irradiance for the day, as 1367 scaled by a Fourier series
            ' in the day angle.
            BetaD = Ibn * (A + B * Math.Cos(alfaD) + C * Math.Sin(alfaD) + D * Math.Cos(2 * alfaD) + E * Math.Sin(2 * alfaD))
            For i2 As Integer = 1 To 24
                'ora
                Ib = BetaD * Math.Sin(mAlphaS(i))
                i += 1
                If Ib > 0 Then
                    kt(i) = mRadVora(i, 0) / Ib
                Else
                    kt(i) = 0
                End If
            Next
        Next
        Dim Alpha As Double = -5.0
        Dim Beta As Double = 8.6
        For i = 1 To Nt
            ' kt outside (0, 1] treats the whole total as diffuse.
            If kt(i) <= 0 Or kt(i) > 1 Then
                mRadDiffHora(i) = mRadVora(i, 0)
            Else
                ' Diffuse fraction 1/(1 + e^(−5 + 8.6·kt)): kt 0.5 gives about 0.668 and kt 0.8
                ' about 0.132, so clearer hours get less diffuse.
                mRadDiffHora(i) = mRadVora(i, 0) / (1 + Math.Exp(Alpha + Beta * kt(i)))
            End If
        Next
    End Sub

    Public Function AngSole(ByVal ga As Double, ByVal be As Double, ByVal Index As Integer) As Double
        ' Day number from the hour index; Index 30 gives day 2.
        Dim g As Integer = CInt(Math.Floor(Index / 24) + 1)
        ' Incidence angle in degrees. Note the argument order (ga, be) against CosTheta(be, ga).
        ' Because CosTheta is clamped at 0, the result is at most 90.
        AngSole = 180 * Math.Acos(CosTheta(be, ga, mDeclinazione(g), Index)) / Math.PI
    End Function

    ''' <summary>
    ''' calcola il valore (Wh/m2ora) della radiazione diffusa sulla superficie modellata da Beta e Gamma al (seimo elemento) Index 
    ''' </summary>
    ''' <param name="be">beta = angolo di inclinazione (90>Be>=0, invariante)</param>
    ''' <param name="Index">Index elemento 0-8759</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RadDiff(ByVal be As Double, ByVal Index As Integer) As Double

        ' Night hours give 0 without evaluating the model.
        If mAlphaS(Index) = 0 Then
            Return 0
        End If

        '----------------------------------------------------------
        ' si usa lo stesso modello di "radice" per la radnza a
        ' cielo sereno utilizzato per simulare il tasso di 
        ' copertura (effetto Tc)
        '------------------------------------------------------
        ' I valori di brightness sono identici : 1.065, 1.23...
        '----------------------------------------------------------------------------------
        'calcolo giorno dell'anno
        Dim d0 As New DateTime(2015, 1, 1)
        ' Day of year from hours counted from 1 January of a non-leap year, so Index 24 falls on
        ' day 2.
        Dim dGd As Integer = d0.AddHours(Index).DayOfYear
        Dim Eps As Double
        Dim Rect(5) As Double
        Dim F1 As Double
        Dim F2 As Double

        'The ratio of diffuse (the beam intensity measured on a plane normal to the Sun's rays) To direct contributions
        Const k As Double = 1.041
        Const ih0 As Double = 1370
        Dim Am As Double

        ' Sky clearness, from the zenith angle; with no diffuse it is forced to 999, which falls in
        ' the last brightness bin. E.g. diffuse 100, beam normal 300, altitude 0.5 rad (zenith
        ' 1.07): (4 + 1.278)/2.278 ≈ 2.32.
        If mRadDiffHora(Index) = 0 Then
            Eps = 999
        Else
            Eps = ((mRadDiffHora(Index) + mRadDirBora(Index)) / mRadDiffHora(Index) + k * Math.Pow(PI / 2 - mAlphaS(Index), 3)) / (1 + k * Math.Pow(PI / 2 - mAlphaS(Index), 3))
        End If

        ' Selects the coefficient row for this clearness value.
        Rect = Bright(Eps)

        Dim ikt As Double

        ' Air mass: 1/sin(altitude) from 10° up. Below that the corrected denominator keeps it
        ' finite near the horizon.
        If mAlphaS(Index) >= PI / 180 * 10 Then 'da 10 gradi in poi Sulivan=Ravazzi
            Am = 1 / Math.Sin(mAlphaS(Index))
        Else
            Am = 1 / (Math.Sin(mAlphaS(Index)) + 0.15 * Math.Pow(((mAlphaS(Index) * 180 / PI) + 3.885), -1.253))
        End If

        ' Extraterrestrial irradiance varying by ±3.3% over the year.
        Dim ikt0 As Double = ih0 * (1 + 0.033 * Math.Cos(2 * PI * dGd / 365))

        ' Sky brightness: diffuse times air mass over extraterrestrial irradiance.
        ikt = Am * mRadDiffHora(Index) / ikt0

        'α is th sun altitude (rad)
        F1 = Math.Max(0, Rect(0) + Rect(1) * ikt + Rect(2) * (PI / 2 - mAlphaS(Index)))
        F2 = Rect(3) + Rect(4) * ikt + Rect(5) * (PI / 2 - mAlphaS(Index))

        Dim rb As Double
        Dim rs As Double
        Dim Anrr As Double

        ' Ground-reflected part: horizontal global (diffuse + beam·sin α) times albedo times the
        ' ground view factor.
        rs = (mRadDiffHora(Index) + mRadDirBora(Index) * Math.Sin(mAlphaS(Index))) * mAlbedo * (1 - Math.Cos(be)) / 2
        ' Sky part: the isotropic share (1 − F1) over the sky view factor plus the horizon band
        ' F2·sin β. The circumsolar share F1 is left to RadCircum.
        rb = mRadDiffHora(Index) * ((1 - F1) * (1 + Math.Cos(be)) / 2 + F2 * Math.Sin(be))
        Anrr = rb + rs

        ' A negative F2 can make the sum negative, so it is clamped at 0.
        If Anrr < 0 Then
            Anrr = 0
        End If
        Return Anrr
    End Function

    Private Function RadCircum(ByVal be As Double, ByVal ga As Double, ByVal Index As Integer) As Double
        ' Night hours give 0; the clearness, air mass and F1 steps repeat those of RadDiff.
        If mAlphaS(Index) = 0 Then
            Return 0
        End If

        'calcolo giorno dell'anno
        Dim d0 As New DateTime(2015, 1, 1)
        Dim dGd As Integer = d0.AddHours(Index).DayOfYear

        ' The incidence factor is clamped at 0 for a sun behind the surface.
        Dim i As Double = Math.Max(0, CosTheta(be, ga, Declinazione(dGd), Index))
        ' Cosine of the zenith angle, with a floor at cos 85° so that low sun cannot blow up the
        ' ratio; at 2° altitude the 0.035 is replaced by about 0.087.
        Dim distanza As Double = Math.Max(Math.Cos(85 * PI / 180), Math.Cos(PI / 2 - mAlphaS(Index)))
        Dim Eps As Double
        Dim Rect(5) As Double
        Dim F1 As Double

        'The ratio of diffuse (the beam intensity measured on a plane normal to the Sun's rays) To direct contributions
        Const k As Double = 1.041
        Const ih0 As Double = 1370
        Dim Am As Double

        If mRadDiffHora(Index) = 0 Then
            Eps = 999
        Else
            Eps = ((mRadDiffHora(Index) + mRadDirBora(Index)) / mRadDiffHora(Index) + k * Math.Pow(PI / 2 - mAlphaS(Index), 3)) / (1 + k * Math.Pow(PI / 2 - mAlphaS(Index), 3))
        End If

        Rect = Bright(Eps)

        Dim ikt As Double

        If mAlphaS(Index) >= PI / 180 * 10 Then 'da 10 gradi in poi Sulivan=Ravazzi
            Am = 1 / Math.Sin(mAlphaS(Index))
        Else
            Am = 1 / (Math.Sin(mAlphaS(Index)) + 0.15 * Math.Pow(((mAlphaS(Index) * 180 / PI) + 3.885), -1.253))
        End If

        Dim ikt0 As Double = ih0 * (1 + 0.033 * Math.Cos(2 * PI * dGd / 365))

        ikt = Am * mRadDiffHora(Index) / ikt0

        'α is th sun altitude (rad)
        F1 = Math.Max(0, Rect(0) + Rect(1) * ikt + Rect(2) * (PI / 2 - mAlphaS(Index)))

        ' Circumsolar part = diffuse × F1 × cos(incidence)/cos(zenith).
        Return mRadDiffHora(Index) * F1 * i / distanza

    End Function

    'restituisce un vettore che contiene i coefficenti da utilizzare per il calcolo della radiazione diffusa
    Private Function Bright(ByVal eps As Double) As Double()
        ' Seven upper limits select among eight coefficient rows; the first limit not below eps
        ' picks its row.
        Dim Lim() As Double = New Double() {1.065, 1.23, 1.5, 1.95, 2.8, 4.5, 6.2}
        Dim rect()() As Double = New Double()() {New Double() {-0.008, 0.588, -0.062, -0.06, 0.072, -0.022},
                                                New Double() {0.13, 0.683, -0.151, -0.019, 0.066, -0.029},
                                                New Double() {0.33, 0.487, -0.221, 0.055, -0.064, -0.026},
                                                New Double() {0.568, 0.187, -0.295, 0.109, -0.152, -0.014},
                                                New Double() {0.873, -0.392, -0.362, 0.226, -0.462, 0.001},
                                                New Double() {1.132, -1.237, -0.412, 0.288, -0.823, 0.056},
                                                New Double() {1.06, -1.6, -0.359, 0.264, -1.127, 0.131},
                                                New Double() {0.678, -0.327, -0.25, 0.156, -1.377, 0.251}}
        For i As Integer = 0 To Lim.Length - 1
            If eps <= Lim(i) Then
                Return rect(i)
            End If
        Next
        ' eps above the last limit, including the 999 used when diffuse is 0, takes the eighth
        ' row. For example, eps 2.32 lies in (1.95, 2.8] and gives the fifth row.
        Return rect(rect.Length - 1)
    End Function

    ''' <summary>
    ''' calcolo della radiazione diretta
    ''' </summary>
    ''' <param name="be">beta = angolo di inclinazione (90>Be>=0, invariante)</param>
    ''' <param name="ga">gamma = orientamento</param>
    ''' <param name="Index">Index elemento 0-8759</param>
    ''' <returns></returns>
    ''' <remarks>angolo beta positivo</remarks>
    Public Function RadDir(ByVal be As Double, ByVal ga As Double, ByVal Index As Integer) As Double
        Dim d0 As New DateTime(2015, 1, 1)

        Dim dGd As Integer = d0.AddHours(Index).DayOfYear
        Dim cosT = CosTheta(be, ga, Declinazione(dGd), Index)
        ' Beam normal times cos(incidence); CosTheta has already clamped negatives to 0.
        Return mRadDirBora(Index) * cosT
    End Function

    ''' <summary>
    ''' calcola il coseno dell'angolo di incidenza del Sole su una superficie inclinata di be, orientata di ga e a latitudine Lat
    ''' </summary>
    ''' <param name="be">beta=inclinazione del piano (rad)</param>
    ''' <param name="ga">gamma=orientamento (rad) positivo verso ovest</param>
    ''' <param name="decl">declinazione (rad)</param>
    ''' <param name="Index">Index elemento (0-8759)</param>
    ''' <returns></returns>
    ''' <remarks>In ASHRAE Handbook 2013, Fundamentals SI Edition, chapter 14, Equation 43</remarks>
    Private Function CosTheta(ByVal be As Double, ByVal ga As Double, ByVal decl As Double, ByVal Index As Integer) As Double
        ' Mode 1 computes the incidence from latitude, declination, tilt, azimuth and hour angle,
        ' with latitude converted from degrees.
        If mBnormaRad = 1 Then
            CosTheta = Math.Sin(decl) * Math.Sin(PI * Lat / 180) * Math.Cos(be)
            CosTheta -= Math.Sin(decl) * Math.Cos(PI * Lat / 180) * Math.Sin(be) * Math.Cos(ga)
            CosTheta += Math.Cos(decl) * Math.Cos(PI * Lat / 180) * Math.Cos(be) * Math.Cos(mOmegaS(Index))
            CosTheta += Math.Cos(decl) * Math.Sin(PI * Lat / 180) * Math.Sin(be) * Math.Cos(ga) * Math.Cos(mOmegaS(Index))
            CosTheta += Math.Cos(decl) * Math.Sin(be) * Math.Sin(ga) * Math.Sin(mOmegaS(Index))
        Else
            ' Mode 0 works from the stored sun altitude and azimuth; for a horizontal plane it
            ' reduces to sin(altitude).
            CosTheta = Math.Sin(mAlphaS(Index)) * Math.Cos(be) + Math.Cos(mAlphaS(Index)) * Math.Cos(mGammaS(Index) - ga) * Math.Sin(be)
        End If
        ' A sun behind the plane gives 0 rather than a negative cosine.
        Return Math.Max(CosTheta, 0)
    End Function

    Public Property Beta As Double
        Get
            Return mBeta * 180 / PI
        End Get
        Set(value As Double)
            ' Stored in radians; setting Beta or Gamma recomputes mRadOra at once, so setting both
            ' runs CalcRad twice and needs sun positions already computed.
            mBeta = value * PI / 180
            CalcRad(mBeta, mGamma)
        End Set
    End Property

    Public Property Gamma As Double
        Get
            Return mGamma * 180 / PI
        End Get
        Set(value As Double)
            mGamma = value * PI / 180
            CalcRad(mBeta, mGamma)
        End Set
    End Property


    Public Property TeOra(ByVal Index As Integer) As Double
        Get
            Return mTeOra(Index)
        End Get
        Set(ByVal value As Double)
            ' Writes the reference value too, so the value survives the next CalcT, which rebuilds
            ' mTeOra from mTeOraRif with the altitude shift.
            mTeOra(Index) = value
            mTeOraRif(Index) = value
        End Set
    End Property


    Public ReadOnly Property TeOra As Double()
        Get
            ' Returns the current array reference, which CalcT and CalcolaDatiImport replace with
            ' new arrays.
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
            ' Replaces the array reference; CalcUrel and CalcMedie then index into it up to Nt.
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

    Public ReadOnly Property RadOra(ByVal indOra As Integer) As Double
        Get
            Return mRadOra(indOra)
        End Get
    End Property


    Public Sub New()
        MyBase.New
        ' The hourly reference database is datiOrari.mdb in the DATI folder under the application
        ' path, opened later by the Sigla setter.
        mConnStrOraCTI = $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={ZenvozoIO.percorsoAppl}\DATI\datiOrari.mdb;Jet OLEDB:Database Password={ZenvozoIO.psswd};"
        ' Declination and equation of time are needed before Sigla can call CalcPosSole.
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


    Public ReadOnly Property Declinazione(ByVal Index As Integer) As Double
        Get
            Return mDeclinazione(Index)
        End Get
    End Property

    ''' <summary>
    ''' calcola la declinazione
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcDeclinazione()
        ' Mode 1 computes declination in degrees from a Fourier series and converts it to radians.
        If mBnormaRad = 1 Then
            For i As Integer = 1 To 365
                Dim FaiD As Double = 2 * Math.PI * (i - 1) / 365
                mDeclinazione(i) = (0.33281 - 22.984 * Math.Cos(FaiD) + 3.7872 * Math.Sin(FaiD) - 0.3499 * Math.Cos(2 * FaiD) + 0.03205 * Math.Sin(2 * FaiD) - 0.1398 * Math.Cos(3 * FaiD) + 0.07187 * Math.Sin(3 * FaiD)) * 2 * Math.PI / 360
                Select Case i
                    Case 1 To 20
                        ' Piecewise equation of time in minutes with opposite sign, converted below
                        ' to hours with the sign used by the other series.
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
                mEt(i) /= -60
            Next
        Else
            'si adotta la formula di SPENCER, J.W.,1971. Fourier series representation of the POSITION OF THE SUN. Search. 2: 172.
            For i As Integer = 1 To 365
                Dim FaiD As Double = 2 * Math.PI * (i - 1) / 365
                ' Mode 0 computes the equation of time in radians of angle and turns it into hours
                ' with 24/(2π); declination is computed directly in radians.
                mEt(i) = (0.000075 + 0.001868 * Math.Cos(FaiD) - 0.032077 * Math.Sin(FaiD) - 0.014615 * Math.Cos(2 * FaiD) - 0.04089 * Math.Sin(2 * FaiD)) * 24 / (2 * Math.PI)
                mDeclinazione(i) = 0.006918 - 0.399912 * Math.Cos(FaiD) + 0.070257 * Math.Sin(FaiD) - 0.006758 * Math.Cos(2 * FaiD) + 0.000907 * Math.Sin(2 * FaiD) - 0.002697 * Math.Cos(3 * FaiD) + 0.00148 * Math.Sin(3 * FaiD)
            Next
        End If

        ' n runs through the days of the year across months.
        Dim n As Integer
        For i As Integer = 1 To 12
            mDeclMedia(i) = 0
            For ii As Integer = 1 To ZenvozoUtil.GiorniMese(i)
                n += 1
                mDeclMedia(i) += mDeclinazione(n)
            Next
            mDeclMedia(i) /= ZenvozoUtil.GiorniMese(i)
            ' 100 is larger than any declination difference in radians, so the first day always
            ' sets the minimum. Ties keep the earlier day because the comparison is strict.
            Dim scartoMin As Double = 100
            ' Rewinds n to the month's first day to scan the same days again.
            n -= ZenvozoUtil.GiorniMese(i)
            For ii As Integer = 1 To ZenvozoUtil.GiorniMese(i)
                n += 1
                If Math.Abs(mDeclinazione(n) - mDeclMedia(i)) < scartoMin Then
                    scartoMin = Math.Abs(mDeclinazione(n) - mDeclMedia(i))
                    mGiornoDeclMedia(i) = ii
                End If
            Next
        Next
    End Sub

    Public ReadOnly Property DeclMedia(ByVal Index As Integer) As Double
        Get
            Return mDeclMedia(Index)
        End Get
    End Property

    Public ReadOnly Property GiornoDeclMedia(ByVal Index As Integer) As Integer
        Get
            Return mGiornoDeclMedia(Index)
        End Get
    End Property

    Public Function TalbaTramonto(ByVal giorno As Integer) As Double()
        'alba e tramonto, ingresso e uscita dalla vetrata
        Dim LatR As Double = mLat * PI / 180
        ' Sunset hour angle from −tan(lat)·tan(decl); when that value falls outside [−1, 1],
        ' Math.Acos returns NaN.
        Dim om As Double = Math.Acos(-(Math.Sin(LatR) * Math.Sin(Declinazione(giorno)) / (Math.Cos(LatR) * Math.Cos(Declinazione(giorno)))))
        ' Sunrise and sunset in solar hours; at om = π/2 they are 6 and 18.
        Dim salba As Double = 12 * (1 - om / PI)
        Dim stramonto As Double = 12 * (1 + om / PI)
        ' Converts solar to clock time with the equation of time and the time zone's reference
        ' meridian.
        Dim sTa As Double = salba - mEt(giorno) - (mLong - 15 * mFusoOrario) / 15
        Dim sTt As Double = stramonto - mEt(giorno) - (mLong - 15 * mFusoOrario) / 15
        ' Hour angles at sunrise and sunset are passed to GamSole with altitude 0 to get the
        ' azimuths there.
        Dim omegaE As Double = (12 - salba) * PI / 12
        Dim omegaU As Double = (12 - stramonto) * PI / 12
        Dim gammaE As Double = GamSole(giorno, omegaE, 0)
        Dim gammaU As Double = GamSole(giorno, omegaU, 0)
        ' Order: sunrise clock time, sunset clock time, sunrise azimuth, sunset azimuth.
        Return {sTa, sTt, gammaE, gammaU}
    End Function

    Public Sub CalcPosSole()
        Dim j As Integer
        Dim pos(2) As Double
        ' Fills indices 1..8760, so index 1 is hour 1 of day 1.
        For i As Integer = 1 To 365
            For ii As Integer = 1 To 24
                j += 1
                pos = PosSole(i, ii)
                mAlphaS(j) = pos(0)
                mGammaS(j) = pos(1)
                mOmegaS(j) = pos(2)
            Next
        Next
    End Sub

    Private Function PosSole(ByVal giorno As Integer, ByVal ora As Integer) As Double()
        Dim LatR As Double = mLat * PI / 180
        Dim Tso As Double
        Dim Omega As Double
        Dim Alpha As Double
        Dim Gamma As Double
        ' Solar time = clock hour + equation of time + (longitude − 15·zone)/15; for example,
        ' longitude 12.5 in zone 1 adds about −0.167 h.
        Tso = ora + mEt(giorno) + (mLong - 15 * mFusoOrario) / 15 'ora locale sdopiata
        ' Crossing midnight moves the time into the neighbouring day, so the neighbouring day's
        ' declination is used.
        If Tso < 0 Then
            Tso += 24
            giorno -= 1
        End If
        If Tso > 24 Then
            Tso -= 24
            giorno += 1
        End If
        ' Only the upper end is clamped, keeping day 366 inside the 365-day tables.
        If giorno > 365 Then
            giorno = 365
        End If
        ' The hour-angle sign depends on the mode, and CosTheta and CalcRadOrientamento follow the
        ' same sign choice.
        If mBnormaRad = 1 Then
            Omega = (12 - Tso) * PI / 12
        Else
            Omega = (Tso - 12) * PI / 12
        End If
        ' Wraps the hour angle into [−π, π].
        If Omega > PI Then
            Omega -= 2 * PI
        End If
        If Omega < (-PI) Then
            Omega += 2 * PI
        End If
        Alpha = Math.Asin(Math.Cos(LatR) * Math.Cos(mDeclinazione(giorno)) * Math.Cos(Omega) + Math.Sin(LatR) * Math.Sin(mDeclinazione(giorno)))
        ' Altitudes below this tiny threshold become exactly 0, so the "= 0" night checks
        ' elsewhere catch them.
        If Alpha < 1.7453292519943294E-06 Then
            Alpha = 0
        End If
        ' Azimuth is computed only with the sun up; night hours keep 0.
        If Alpha > 0 Then
            Gamma = GamSole(giorno, Omega, Alpha)
        Else
            Gamma = 0
        End If
        Return {Alpha, Gamma, Omega}
    End Function

    Private Function GamSole(ByVal giorno As Integer, ByVal om As Double, ByVal al As Double) As Double
        ' At the zenith cos(altitude) is 0, so the azimuth is set to 0 before dividing.
        If al = PI / 2 Then Return 0

        Dim sinGa0 As Double = Math.Cos(mDeclinazione(giorno)) * Math.Sin(om) / Math.Cos(al)
        Dim cosGa0 As Double = (Math.Cos(mDeclinazione(giorno)) * Math.Cos(om) * Math.Sin(mLat * PI / 180) - Math.Sin(mDeclinazione(giorno)) * Math.Cos(mLat * PI / 180)) / Math.Cos(al)
        ' Asin alone gives [−π/2, π/2]; the cosine sign picks the right half.
        Dim ga0 As Double = Math.Asin(sinGa0)
        ' A negative cosine reflects into the back half: asin 0.5 = π/6 becomes 5π/6, and −π/6
        ' becomes −5π/6.
        If cosGa0 < 0 Then
            If ga0 < 0 Then
                ga0 = -PI - ga0
            Else
                ga0 = PI - ga0
            End If
        End If
        GamSole = ga0
    End Function

    Public Overrides Sub Salva(ByVal cnn As OleDbConnection)
        ' cnn must be open. The clima row is committed before SalvaUte opens its own
        ' transaction, so a rollback there leaves this row. Hourly data are written only when
        ' IndNorma < 0.
        Dim Trans As OleDbTransaction = cnn.BeginTransaction()
        Dim cmd As New OleDbCommand("", cnn, Trans) With {.CommandText = "INSERT INTO clima (IDcom, alt, sigla, siglaRif, indNorma, indGG, latGr, latMin, longGr, longMin, fuso) VALUES (@IDcomune, @alt, @sigla, @siglaRif, @indNorma, @indGG, @latGr, @latMin, @longGr, @longMin, @fuso)"}
        ' OleDb binds parameters by position, so the AddWithValue order must match the VALUES
        ' list.
        With cmd.Parameters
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
            cmd.ExecuteNonQuery()
            Trans.Commit()
        Catch
            Trans.Rollback()
            Throw
        End Try
        If IndNorma < 0 Then
            SalvaUte(cnn)
        End If
    End Sub

    Public Sub ImportaWAC(ByVal file As String)
        Dim r() As String = System.IO.File.ReadAllLines(file)
        mComune = r(2)
        Dim sep = {" "c, ControlChars.Tab}
        ' Decimal degrees are split into whole degrees and minutes; 12.5 gives 12° 30'.
        Dim d() As String = r(4).Split(sep)
        Dim dd As Double = ZenvozoUtil.Val(d(0).Trim)
        LongGr = CInt(Math.Floor(dd))
        LongMin = (dd - LongGr) * 60
        d = r(5).Split(sep)
        dd = ZenvozoUtil.Val(d(0).Trim)
        LatGr = CInt(Math.Floor(dd))
        LatMin = (dd - LatGr) * 60
        d = r(6).Split(sep)
        Alt = ZenvozoUtil.Val(d(0).Trim)

        Dim dt As New DataTable
        Dim iRigaTitoli As Integer = 12
        Dim colonne As List(Of String) = r(iRigaTitoli - 1).Split(sep, StringSplitOptions.RemoveEmptyEntries).ToList
        Dim richieste() = r.Skip(iRigaTitoli).Take(8761).ToArray
        ' DataTable columns are named with sheet-style letters, and all values stay as strings
        ' until Importa parses them.
        For i As Integer = 0 To colonne.Count - 1
            Dim s = ZenvozoForm.ColonnaLettera(i)
            dt.Columns.Add(s)
        Next

        For Each richiesta As String In richieste
            If Not String.IsNullOrWhiteSpace(richiesta) Then
                Dim row As String() = richiesta.Split(sep, StringSplitOptions.RemoveEmptyEntries)
                dt.Rows.Add(row)
            End If
        Next

        ' Maps Importa slot numbers (0 temperature, 3 horizontal diffuse, 4 horizontal total, 14
        ' humidity, 15 wind speed, 16 wind direction, 17 rain) to the file's column positions. A
        ' missing title gives −1.
        Dim mapColonne As New Dictionary(Of Integer, Integer) From {
            {0, colonne.IndexOf("TA")},
            {3, colonne.IndexOf("ISD")},
            {4, colonne.IndexOf("ISGH")},
            {14, colonne.IndexOf("HREL")},
            {15, colonne.IndexOf("WS")},
            {16, colonne.IndexOf("WD")},
            {17, colonne.IndexOf("RN")}
        }

        ' Builds the 18 slots expected by Importa: a found column becomes selected with its
        ' 1-based position, and anything else stays unselected.
        Dim datiImport() As (bSel As Boolean, col As Integer) = Enumerable.Range(0, 18).Select(Function(i) If(mapColonne.ContainsKey(i) AndAlso mapColonne(i) >= 0, (True, mapColonne(i) + 1), (False, 0))).ToArray

        ' Data start at table row 1; the progress bar and label are throwaway instances.
        Importa(dt, 1, datiImport, New ProgressBar, New Label)
    End Sub


    Public Sub ImportaCSV(ByVal file As String)
        Dim r() As String = System.IO.File.ReadAllLines(file)

        Dim sep = {","c}
        Dim d() As String

        ' The first three lines are "key: value" pairs for latitude, longitude and optional
        ' elevation.
        d = r(0).Split({":"c})
        Dim dd As Double = ZenvozoUtil.Val(d(1).Trim)
        LatGr = CInt(Math.Floor(dd))
        LatMin = (dd - LatGr) * 60

        d = r(1).Split({":"c})
        dd = ZenvozoUtil.Val(d(1).Trim)
        LongGr = CInt(Math.Floor(dd))
        LongMin = (dd - LongGr) * 60
        If Not String.IsNullOrEmpty(r(2)) Then
            d = r(2).Split({":"c})
            Alt = ZenvozoUtil.Val(d(1).Trim)
        End If

        ' Without a location name the user is asked for one; an empty answer, as after Cancel,
        ' abandons the import.
        If String.IsNullOrWhiteSpace(mComune) Then
            Dim ris As String = InputBox("Inserisci il nome della località", "Dettaglio località")
            If String.IsNullOrEmpty(ris) Then Exit Sub
            mComune = If(Not String.IsNullOrWhiteSpace(ris), ris.Trim, "Località sconosciuta")
        End If

        '<column index="4" data="Gb(n)" unit="W/m2" short="BIN"/>
        '<column index="5" data="Gd(h)" unit="W/m2" short="GDH"/>
        '<column index="6" data="G(h)" unit="W/m2" short="GH"/>

        '<column index="3" data="T2m" unit="°C" short="T2m"/>
        '<column index="14" data="RH" unit="%" short="RH"/>
        '<column index="16" data="WS10m" unit="m/s" short="WS10m"/>
        '<column index="17" data="WD10m" unit="°" short="WD10m"/>

        Dim dt As New DataTable
        Dim iRigaTitoli As Integer = 18
        Dim colonne As List(Of String) = r(iRigaTitoli - 1).Split(sep).ToList
        Dim richieste() = r.Skip(iRigaTitoli).Take(8761).ToArray
        For i As Integer = 0 To colonne.Count - 1
            Dim s = ZenvozoForm.ColonnaLettera(i)
            dt.Columns.Add(s)
        Next

        For Each richiesta As String In richieste
            If Not String.IsNullOrWhiteSpace(richiesta) Then
                Dim row As String() = richiesta.Split(sep)
                dt.Rows.Add(row)
            End If
        Next

        ' Same slot mapping as the WAC import, with beam normal (slot 1) added.
        Dim mapColonne As New Dictionary(Of Integer, Integer) From {
           {0, colonne.IndexOf("T2m")},
           {1, colonne.IndexOf("Gb(n)")},
           {3, colonne.IndexOf("Gd(h)")},
           {4, colonne.IndexOf("G(h)")},
           {14, colonne.IndexOf("RH")},
           {15, colonne.IndexOf("WS10m")},
           {16, colonne.IndexOf("WD10m")}
       }

        Dim datiImport() As (bSel As Boolean, col As Integer) = Enumerable.Range(0, 18).Select(Function(i) If(mapColonne.ContainsKey(i) AndAlso mapColonne(i) >= 0, (True, mapColonne(i) + 1), (False, 0))).ToArray

        Importa(dt, 1, datiImport, New ProgressBar, New Label)


    End Sub

    Public Overrides Sub Importa(ByVal dt As DataTable, ByVal importIni As Integer, ByVal dati() As (bSel As Boolean, col As Integer), ByRef prg As ProgressBar, ByRef lbl As Label)
        Application.UseWaitCursor = True

        ' The position in this array defines each import slot: 0 temperature, 1 beam normal, 2
        ' horizontal direct, 3 horizontal diffuse, 4 horizontal total, 5–12 vertical orientations
        ' 1–8, 13 pressure, 14 humidity, 15 wind speed, 16 wind direction, 17 rain. dati is
        ' matched to it by index, so it may hold at most 18 entries.
        Dim _colAct As Action(Of Integer, Double)() = {
            Sub(j As Integer, v As Double) Me.mTeOraRif(j) = v,
            Sub(j As Integer, v As Double) Me.mRadDirBora(j) = v,
            Sub(j As Integer, v As Double) Me.mRadDirHora(j) = v,
            Sub(j As Integer, v As Double) Me.mRadDiffHora(j) = v,
            Sub(j As Integer, v As Double) Me.RadVora(j, 0) = v,
            Sub(j As Integer, v As Double) Me.RadVora(j, 1) = v,
            Sub(j As Integer, v As Double) Me.RadVora(j, 2) = v,
            Sub(j As Integer, v As Double) Me.RadVora(j, 3) = v,
            Sub(j As Integer, v As Double) Me.RadVora(j, 4) = v,
            Sub(j As Integer, v As Double) Me.RadVora(j, 5) = v,
            Sub(j As Integer, v As Double) Me.RadVora(j, 6) = v,
            Sub(j As Integer, v As Double) Me.RadVora(j, 7) = v,
            Sub(j As Integer, v As Double) Me.RadVora(j, 8) = v,
            Sub(j As Integer, v As Double) Me.mPressOraRif(j) = v,
            Sub(j As Integer, v As Double) Me.mUrOra(j) = If(v < 1, v, v / 100), 'attenzione Rh=0,54 è 54% UR
            Sub(j As Integer, v As Double) Me.mVventOra(j) = v,
            Sub(j As Integer, v As Double) Me.mOrientVentOra(j) = v,
            Sub(j As Integer, v As Double) Me.mPioggiaOra(j) = v
            }

        ' Keeps only the selected slots, each paired with its 1-based source column.
        Dim colAct = dati.Select(Function(d, idx) New With {d.bSel, d.col, .act = _colAct(idx)}).
            Where(Function(x) x.bSel).
            Select(Function(x) (x.col, x.act)).ToList

        Dim k As Integer
        prg.Value = 0
        ' Nt values per column count toward progress; the bar is updated every 100 values and at
        ' the end.
        prg.Maximum = Nt * colAct.Count

        For Each c In colAct
            Dim s As String
            For i As Integer = 0 To 8759
                ' Hour i reads table row importIni + i − 1, so importIni is 1-based.
                s = dt.Rows(importIni + i - 1)(c.col - 1).ToString
                c.Item2.Invoke(i, ZenvozoUtil.Val(s))
                k += 1
                If k Mod 100 = 0 OrElse k = prg.Maximum Then
                    prg.Value = k
                    lbl.Text = $"Importazione {100 * k / prg.Maximum:0}%"
                    Application.DoEvents()
                End If
            Next
            ' The last index (Nt) repeats the first imported row, so the year closes on its
            ' starting value.
            s = dt.Rows(importIni - 1)(c.col - 1).ToString
            c.Item2.Invoke(Nt, ZenvozoUtil.Val(s))
        Next

        Try
            ' A calculation failure is shown and stops the import before anything is saved.
            CalcolaDatiImport(dati.Select(Function(x) x.bSel).ToArray)
        Catch ex As Exception
            MessageBox.Show("Errore nel calcolo dei dati: " + ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.UseWaitCursor = False
            Exit Sub
        End Try
        SalvaDatiImport(prg, lbl)
        Application.UseWaitCursor = False
    End Sub

    Public Overrides Sub CalcolaDatiImport(ByVal bDato() As Boolean)
        ' Sun positions must exist before any of the radiation conversions below.
        CalcPosSole()
        ' Diffuse missing but total given: diffuse = total − direct when direct (or the beam
        ' normal) is known, otherwise it is estimated from the total and direct = total − diffuse.
        If bDato(3) = False AndAlso bDato(4) = True Then
            If bDato(2) = False AndAlso bDato(1) = False Then CalcRadDiff()
            If bDato(2) = False AndAlso bDato(1) Then CalcRadDirBH(True)
            CalcRadDiffDir(bDato(2) OrElse bDato(1))
        End If
        ' Horizontal direct still missing: taken from beam normal if that was imported, otherwise
        ' as total minus diffuse.
        If bDato(2) = False Then
            If bDato(1) Then
                CalcRadDirBH(True)
            Else
                CalcRadDiffDir(False)
            End If
        End If
        ' Beam normal missing: derived from horizontal direct.
        If bDato(1) = False Then CalcRadDirBH(False)

        ' Vertical diffuse is computed once and shared by all vertical orientations.
        mRadDiffVora = CalcRadDiff(PI / 2)

        ' Slots 4..12 map to orientations 0..8, so only orientations that were not imported are
        ' computed.
        For i As Integer = 4 To 12
            If bDato(i) = False Then CalcRadOrientamento(i - 4)
        Next

        ' ToArray copies the reference series into new working arrays, so later altitude
        ' corrections leave the references intact.
        mTeOra = mTeOraRif.ToArray
        mPressOra = mPressOraRif.ToArray
        ' Fills whichever of pressure or humidity was not imported; with both imported nothing is
        ' derived.
        If bDato(13) = False OrElse bDato(14) = False Then
            CalcPressUR(bDato(13))
        End If

        ' Monthly values are rebuilt from the completed hourly series.
        CalcMedie()

    End Sub

    Public Overrides Sub CalcPressUR(bPressNota As Boolean)
        Dim act As Action(Of Integer)
        ' Known pressure gives humidity = pressure / saturation pressure; otherwise pressure =
        ' humidity × saturation pressure, both at the reference temperature.
        act = If(bPressNota, _
            Sub(i As Integer) mUrOra(i) = mPressOraRif(i) / ZenvozoUtil.PressSat(mTeOraRif(i), 0), _
            Sub(i As Integer) mPressOraRif(i) = mUrOra(i) * ZenvozoUtil.PressSat(mTeOraRif(i), 0))

        For i As Integer = 0 To Nt
            act(i)
        Next
    End Sub

    Public Overrides Sub SalvaDatiImport(ByRef prg As ProgressBar, ByRef lbl As Label)
        ' ConnCliUte must already be open; the same connection serves the name query, the ID query
        ' and SalvaUte.
        Dim cmd As New OleDbCommand("", ConnCliUte)
        Try
            Dim nomiLoc As New List(Of Object)
            cmd.CommandText = "SELECT nome FROM localita"
            Using rd As OleDbDataReader = cmd.ExecuteReader
                While rd.Read
                    nomiLoc.Add(New With {.Descr = rd("nome").ToString})
                End While
            End Using
            ' Makes the location name distinct from the names already stored.
            Dim univoName As String = ZenvozoStringhe.GetUniqueName(nomiLoc, mComune)

            ' New ID is the largest stored ID plus 1, or 1 for an empty table.
            cmd.CommandText = "SELECT IIF(MAX(IDloc) IS NULL, 0, MAX(IDloc)) FROM localita"
            mID = CInt(cmd.ExecuteScalar()) + 1
            mComune = univoName

            ' SalvaUte clears this flag on failure; it has already shown its own message then.
            mSalvaUteOk = True
            SalvaUte(ConnCliUte)
            If Not mSalvaUteOk Then Exit Sub

            ' Everything has already been written by SalvaUte; this loop only moves the progress
            ' display.
            prg.Value = 0
            prg.Maximum = Nt
            For i As Integer = 0 To Nt Step 50
                prg.Value = i
                lbl.Text = $"Salvataggio {100 * i / Nt:0}%"
                Application.DoEvents()
            Next
            prg.Value = prg.Maximum
            MessageBox.Show("Importazione completata")
        Catch ex As Exception
            MessageBox.Show($"Errore nel salvataggio dati: {ex.Message}", "!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' permette di associare la connessione cnn a database dei dati d'uso
    ''' </summary>
    ''' <param name="cnn"></param>
    ''' <remarks></remarks>
    Public Overrides Sub SalvaUte(cnn As OleDbConnection)
        ' The column additions and all inserts share one transaction, so a failure rolls back the
        ' location row and its hourly rows together.
        Dim Trans As OleDbTransaction = cnn.BeginTransaction()
        Dim cmd As New OleDbCommand("", cnn, Trans)
        Try

        ' Existing column names are read from the schema case-insensitively, and missing columns
        ' are added with defaults so that older databases accept the inserts below.
        Dim colLocConEsistenti = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "localita", Nothing}).AsEnumerable().Select(Function(r) r.Field(Of String)("COLUMN_NAME")). _
                ToHashSet(StringComparer.OrdinalIgnoreCase)
        Dim colLoc = New List(Of String)()
        If Not colLocConEsistenti.Contains("latSec") Then colLoc.Add("latSec INTEGER DEFAULT 0")
        If Not colLocConEsistenti.Contains("longSec") Then colLoc.Add("longSec INTEGER DEFAULT 0")
        If Not colLocConEsistenti.Contains("fuso") Then colLoc.Add("fuso INTEGER DEFAULT 0")
        If Not colLocConEsistenti.Contains("zc") Then colLoc.Add("zc CHAR(1) DEFAULT 'F'")
        If colLoc.Any Then
            For Each col In colLoc
                cmd.CommandText = $"ALTER TABLE localita ADD COLUMN {col}"
                cmd.ExecuteNonQuery()
            Next
        End If


        Dim colDatiOrariEsistenti = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "datiOrari", Nothing}).AsEnumerable().Select(Function(r) r.Field(Of String)("COLUMN_NAME")). _
            ToHashSet(StringComparer.OrdinalIgnoreCase)
        Dim colDatiOrari = New List(Of String)()
        If Not colDatiOrariEsistenti.Contains("orientVent") Then colDatiOrari.Add("orientVent DOUBLE DEFAULT 0")
        If Not colDatiOrariEsistenti.Contains("pioggia") Then colDatiOrari.Add("pioggia DOUBLE DEFAULT 0")
        If Not colDatiOrariEsistenti.Contains("tSky") Then colDatiOrari.Add("tSky DOUBLE DEFAULT 0")
        If colDatiOrari.Any Then
            For Each col In colDatiOrari
                cmd.CommandText = $"ALTER TABLE datiOrari ADD COLUMN {col}"
                cmd.ExecuteNonQuery()
            Next
        End If


            ' OleDb binds the parameters by position, so their order must follow the column list.
            cmd.CommandText = "INSERT INTO localita (IDloc, nome, latGr, latMin, latSec, longGr, longMin, longSec, alt, fuso, zc) VALUES (@IDloc, @nome, @latGr, @latMin, @latSec, @longGr, @longMin, @longSec, @alt, @fuso, @zc)"
            cmd.Parameters.AddRange(New OleDbParameter() {
                                    New OleDbParameter("IDloc", ID),
                                    New OleDbParameter("nome", mComune),
                                    New OleDbParameter("latGr", mLatGr),
                                    New OleDbParameter("latMin", mLatMin),
                                    New OleDbParameter("latSec", mLatSec),
                                    New OleDbParameter("longGr", mLongGr),
                                    New OleDbParameter("longMin", mLongMin),
                                    New OleDbParameter("longSec", mLongSec),
                                    New OleDbParameter("alt", mAlt),
                                    New OleDbParameter("fuso", mFusoOrario),
                                    New OleDbParameter("zc", mZC)
                                    })
            cmd.ExecuteNonQuery()
            Dim dt As New DataTable("datiOrari")
            dt.Columns.AddRange({
                New DataColumn("IDloc", GetType(Integer)),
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

            ' Stores reference temperature and pressure, humidity in percent, horizontal direct
            ' and diffuse, and orientations 1 to 8. The horizontal total and beam normal are not
            ' stored; ApriUte rebuilds the total as direct + diffuse.
            For i As Integer = 0 To Nt
                dt.Rows.Add(ID, i, mTeOraRif(i), mRadDiffHora(i), mRadDirHora(i), mPressOraRif(i),
                            mUrOra(i) * 100, mVventOra(i), mRadVora(i, 1), mRadVora(i, 2), mRadVora(i, 3),
                            mRadVora(i, 4), mRadVora(i, 5), mRadVora(i, 6), mRadVora(i, 7), mRadVora(i, 8),
                            mOrientVentOra(i), mPioggiaOra(i))
            Next

            ' The command is prepared once and reused for every row with new values.
            Using cmd2 = New OleDbCommand("INSERT INTO datiOrari (IDloc, ora, temp, radDif, radDir, press, uRel, vVent, rad1, rad2, rad3, rad4, rad5, rad6, rad7, rad8, orientVent, pioggia) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", cnn, Trans)
                With cmd2.Parameters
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
                ' Parameter i takes column i of the row, so the DataTable columns and the
                ' placeholder order must stay aligned.
                For Each r As DataRow In dt.Rows
                    For i As Integer = 0 To dt.Columns.Count - 1
                        cmd2.Parameters(i).Value = r(i)
                    Next
                    cmd2.ExecuteNonQuery()
                Next
            End Using


            Trans.Commit()
        Catch ex As Exception
            ' On any failure the transaction is undone, the flag tells SalvaDatiImport to stop,
            ' and the error is shown rather than rethrown.
            Trans.Rollback()
            mSalvaUteOk = False
            MessageBox.Show($"Errore nel salvataggio dati: {ex.Message}", "!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Public Overrides Sub ApriUte(ByVal cnn As OleDbConnection, ByVal _ID As Integer)
        ' Rows are read in hour order into indices 0..Nt; reading stops after index Nt.
        Dim cmd As New OleDbCommand($"SELECT * FROM datiOrari WHERE IDloc={_ID} ORDER BY ora", cnn)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader
        ' The set of available column names lets the optional columns below be tested before they
        ' are read.
        Dim namCol = Enumerable.Range(0, rdr.FieldCount).Select(Function(ii) rdr.GetName(ii)).ToHashSet(StringComparer.OrdinalIgnoreCase)
        Dim i As Integer
        With rdr
            While .Read
                If i > Nt Then Exit While
                With Me
                    mTeOraRif(i) = rdr("temp")
                    mTeOra(i) = mTeOraRif(i)
                    mRadDirHora(i) = rdr("radDir")
                    mRadDiffHora(i) = rdr("radDif")
                    ' The horizontal total is not stored, so it is rebuilt from direct plus
                    ' diffuse.
                    mRadVora(i, 0) = mRadDirHora(i) + mRadDiffHora(i)
                    For z As Integer = 1 To 8
                        mRadVora(i, z) = rdr("rad" & z)
                    Next
                    mPressOraRif(i) = rdr("press")
                    mPressOra(i) = rdr("press")
                    mUrOra(i) = CDbl(rdr("urel")) / 100
                    mVventOra(i) = rdr("vVent")
                    ' Older databases may lack these columns or hold empty values, read as 0.
                    mOrientVentOra(i) = If(namCol.Contains("orientVent") AndAlso Not IsDBNull(rdr("orientVent")), CDbl(rdr("orientVent")), 0)
                    mPioggiaOra(i) = If(namCol.Contains("pioggia") AndAlso Not IsDBNull(rdr("pioggia")), CDbl(rdr("pioggia")), 0)
                End With
                i += 1
            End While
            .Close()
        End With

        CalcMedie()
        ' If stored pressure is positive, humidity is recomputed from it; otherwise pressure is
        ' derived from the stored humidity.
        CalcPressUR(mPressOra(1) > 0)

        cmd.CommandText = $"SELECT * FROM localita WHERE IDloc={_ID}"
        rdr = cmd.ExecuteReader
        With rdr
            If .Read Then
                ' A saved location always counts as hourly data (IndNorma −1), which CalcMedie and
                ' Salva rely on.
                mIndNorma = -1
                If Enumerable.Range(0, rdr.FieldCount).Any(Function(ii) rdr.GetName(ii).Equals("zc")) Then
                    CalcGG()
                    mZC = rdr("zc").ToString
                Else
                    CalcGG()
                End If

                mID = _ID
                mComune = rdr("nome").ToString
                mLatGr = rdr("latGr")
                mLatMin = rdr("latMin")
                mLongGr = rdr("longGr")
                mLongMin = rdr("longMin")
                mAlt = rdr("alt")
                ' Older tables may lack the seconds columns; the empty Catch leaves the previous
                ' values.
                Try
                    mLatSec = rdr("latSec")
                    mLongSec = rdr("longSec")
                Catch
                End Try
                ' Latitude and longitude are recomputed from the degree, minute and second fields
                ' just loaded.
                CalcLat()
                CalcLong()
                ' Same tolerance for a missing time zone column.
                Try
                    mFusoOrario = rdr("fuso")
                Catch ex As Exception
                End Try
            End If
            .Close()
        End With
    End Sub

    Public Overrides Function Importa() As Boolean
        ' FilterIndex is 1-based in the filter order: 1 spreadsheet, 2 CSV, 3 WAC. The function
        ' returns True once a file is chosen, whether or not the import later succeeds.
        Dim f As New OpenFileDialog With {.Filter = "File EXCEL|*.xlsx;*.xls;*.ods|File CSV|*.csv|File WAC|*.wac"}
        If f.ShowDialog = DialogResult.Cancel Then Return False
        Dim file As String = f.FileName
        If String.IsNullOrEmpty(file) Then Return False

        If f.FilterIndex = 3 Then
            ImportaWAC(file)
        ElseIf f.FilterIndex = 2 Then
            ImportaCSV(file)
        Else
            ' Spreadsheet import is left to FrmImportaExcel, which gets the path in Tag and this climate.
            Dim frm As New FrmImportaExcel With {.Tag = file, .Clima = Me}
            frm.ShowDialog()
        End If

        Return True
    End Function

End Class
