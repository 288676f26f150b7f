' Estimates how much of a rectangular window (height Hw, width Lw) is sunlit hour by hour, given
' an overhang, right and left side fins and a distant obstruction, using sun angles and direct
' radiation supplied by a shared ClsClimaOra. FshDir is the core: for one hour it clips each
' device's shadow to the window, stores the resulting sunlit height and width in fields, and
' returns the sunlit area fraction. FshGiorno and FshMedioAnno average that fraction weighted by
' direct radiation. Every geometry setter recomputes the limiting angles it affects and rebuilds a
' monthly table of daily averages, so the table always reflects the latest values. Geometry is
' loaded from and saved to an ombreOra table keyed by tipo, ID and nr.
Imports System.Data.SQLite
Public Class ClsOmbreOra

    Private mHw As Double
    Private mLw As Double

    Private mDovh As Double
    Private mLovh As Double

    Private mDfinR As Double
    Private mLfinR As Double
    Private mDfinL As Double
    Private mLfinL As Double

    Private mH0 As Double
    Private mHobst As Double
    Private mLobst As Double

    ''' <summary>
    ''' The B fields act as on/off switches: zero disables a device in FshDir regardless of its
    ''' dimensions.
    ''' </summary>
    Private mBovh As Byte
    Private mBfinR As Byte
    Private mBfinL As Byte
    Private mBobst As Byte

    ''' <summary>
    ''' Tilt and azimuth of the surface in radians, passed to mClima.RadDir and compared with the
    ''' sun angles in FshDir.
    ''' </summary>
    Private mBeta As Double = Math.PI / 2
    Private mGamma As Double

    Private mClima As ClsClimaOra

    'private vars for FshDir
    Private mHovh As Double
    ''' <summary>
    ''' Shadow sizes from the last FshDir call, each clipped to the window; they are overwritten on
    ''' every call.
    ''' </summary>
    Private mWfinR As Double
    Private mWfinL As Double
    Private mHhor As Double

    ''' <summary>
    ''' Sunlit height and width from the last FshDir call, set to 0 when the sun cannot reach the
    ''' surface.
    ''' </summary>
    Private mHsun As Double
    Private mWsun As Double

    'private vars per tabella FshMedio
    Private mFshMedio(12, 3) As Double


    'costanti dichiarate pubbliche per leggere vaori degli angoli
    ' ang(0) --> MaxAng scavo esterno
    ' ang(1) --> MaxAng gir orizzonatle spr. interno
    ' ang(2) --> MaxAng gir orizzonatl spr. esterno R
    ' ang(3) --> MaxAng gir orizzonatl spr. esterno L


    Private mAng(3) As Double

    '-----functions ------------------------------------------------------------------------
    Private Sub CalcFshMedio()
        ' Fills each month with the radiation-weighted shading fraction of a single representative
        ' day, computed four times with different device switches.
        Dim giorni As Integer
        Dim mese As Integer

        giorni = 0
        Try
            For mese = 1 To 12
                'ATTENZIONE: giorni = giorni dell'anno a partire da 1 gennaio e terminando al primo del mese mese
                'quindi mentre il giorno è sempre tra 1 e 365 i mesi variano tra 1 e 12
                mFshMedio(mese, 0) = FshGiorno(giorni + mClima.GiornoDeclMedia(mese), 1, 1, 1)
                mFshMedio(mese, 1) = FshGiorno(giorni + mClima.GiornoDeclMedia(mese), 1, 0, 0)
                mFshMedio(mese, 2) = FshGiorno(giorni + mClima.GiornoDeclMedia(mese), 0, 1, 0)
                mFshMedio(mese, 3) = FshGiorno(giorni + mClima.GiornoDeclMedia(mese), 0, 0, 1)
                ' giorni accumulates the days of the months already passed, so for February the
                ' day is GiorniMese(1) plus February's representative day.
                giorni = giorni + ZenvozoUtil.GiorniMese(mese)
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Stores the angle of device tipo in degrees in mAng(tipo); the zero checks avoid dividing by
    ''' zero when the dimensions are unset.
    ''' </summary>
    Private Sub CalcAng(ByVal tipo As Integer)
        Select Case tipo
            Case 0 'esterno
                If mLobst = 0 Then
                    mAng(0) = 0
                Else
                    ' Elevation of the obstruction top seen from the window centre: Hobst=10,
                    ' H0=2, Hw=2, Lobst=9 gives atan(7/9), about 37.9 degrees.
                    mAng(0) = Math.Atan((mHobst - mH0 - mHw / 2) / mLobst)
                End If
            Case 1 'int
                If mHw + mLovh = 0 Then
                    mAng(1) = 0
                Else
                    ' Angle from the window centre to the overhang edge: Dovh=1, Hw=2, Lovh=0
                    ' gives atan(1/1) = 45 degrees.
                    mAng(1) = Math.Atan(mDovh / (mHw / 2 + mLovh))
                End If
            Case 2 'estR
                If mLw + mLfinR = 0 Then
                    mAng(2) = 0
                Else
                    mAng(2) = Math.Atan(mDfinR / (mLw / 2 + mLfinR))
                End If
            Case 3 'estL
                If mLw + mLfinL = 0 Then
                    mAng(3) = 0
                Else
                    mAng(3) = Math.Atan(mDfinL / (mLw / 2 + mLfinL))
                End If
        End Select

        ' Only the entry just computed is converted, so each tipo must be recalculated from
        ' radians before conversion.
        mAng(tipo) = mAng(tipo) * 180 / Math.PI

    End Sub

    '--------proprietà -----------------------------------------------------------
    Public ReadOnly Property Clima() As ClsClimaOra
        Get
            Clima = mClima
        End Get
    End Property

    Public ReadOnly Property Hsun() As Double
        Get
            Hsun = mHsun
        End Get
    End Property

    Public ReadOnly Property Wsun() As Double
        Get
            Wsun = mWsun
        End Get
    End Property

    Public ReadOnly Property Hovh() As Double
        Get
            Hovh = mHovh
        End Get
    End Property

    Public ReadOnly Property Hhor() As Double
        Get
            Hhor = mHhor
        End Get
    End Property

    Public ReadOnly Property WfinR() As Double
        Get
            WfinR = mWfinR
        End Get
    End Property

    Public ReadOnly Property WfinL() As Double
        Get
            WfinL = mWfinL
        End Get
    End Property

    ''' <summary>
    ''' Only stores the climate object; all dimensions start at zero, so FshDir returns 1 and the
    ''' monthly table stays all zeros until a setter runs.
    ''' </summary>
    Public Sub New(ByRef cli As ClsClimaOra)
        'sets default values for each property, basta dare una occhiata all'esterno

        mClima = cli

    End Sub

    ''' <summary>
    ''' The copy shares the same climate object and is rebuilt through the property setters, so each
    ''' assignment recomputes angles and the monthly table again.
    ''' </summary>
    Public Function Clone() As ClsOmbreOra
        Dim res As New ClsOmbreOra(mClima)
        With res
            .Hw = mHw
            .Lw = mLw

            .Bovh = mBovh
            .Dovh = mDovh
            .Lovh = mLovh

            .BfinR = mBfinR
            .DfinR = mDfinR
            .LfinR = mLfinR
            .BfinL = mBfinL
            .DfinL = mDfinL
            .LfinL = mLfinL

            .Bobst = mBobst
            .H0 = mH0
            .Hobst = mHobst
            .Lobst = mLobst

            .Beta = mBeta
            .Gamma = mGamma
        End With

        Clone = res
    End Function

    ''' <summary>
    ''' giorno is a day of the year starting at 1; its hours are the indices 24*(giorno-1)+1 to
    ''' 24*giorno, so day 2 covers hours 25 to 48.
    ''' </summary>
    Public Function FshGiorno(ByVal giorno As Integer, ByVal bov As Byte, ByVal bfi As Byte, ByVal bob As Byte) As Double
        Dim Num As Double
        Dim Den As Double
        Dim giornoi As Integer
        Dim i As Integer

        Num = 0
        Den = 0
        Dim radDir As Double

        giornoi = 24 * (giorno - 1)
        'cicla fsh bar per ogni elemento di giorno (24)
        For i = 1 To 24
            giornoi = giornoi + 1
            'non considero giorni con rad = 0 (notte)
            If FshDir(giornoi, bov, bfi, bob) >= 0 Then
                radDir = mClima.RadDir(mBeta, mGamma, giornoi)
                ' Each hour's sunlit fraction is weighted by its direct radiation, so bright hours
                ' dominate the daily value.
                Num = Num + FshDir(giornoi, bov, bfi, bob) * radDir
                Den = Den + radDir
            End If
        Next

        If Den = 0 Then
            ' A day with no usable hours, or with zero direct radiation throughout, counts as
            ' fully unshaded.
            FshGiorno = 1
        Else
            FshGiorno = Num / Den
        End If

    End Function

    ''' <summary>
    ''' Same weighted average as FshGiorno over all 8760 hours of a 365-day year, with all devices
    ''' enabled.
    ''' </summary>
    Public Function FshMedioAnno() As Double
        ' calcola il valor medio del fsh durante l'anno, only per controllo periodico dei dati
        Dim Num As Double
        Dim Den As Double
        Dim giornoi As Integer
        Dim radDir As Double

        ' cicla fsh bar per ogni elemento di giorno (24)

        giornoi = 0
        For g As Integer = 1 To 365
            For i As Integer = 1 To 24
                'non considero giorni con rad = 0 (notte)
                giornoi = giornoi + 1
                If FshDir(giornoi, 1, 1, 1) >= 0 Then
                    radDir = mClima.RadDir(mBeta, mGamma, giornoi)
                    Num = Num + FshDir(giornoi, 1, 1, 1) * radDir
                    Den = Den + radDir
                End If
            Next
        Next

        If Den = 0 Then
            FshMedioAnno = 1
        Else
            FshMedioAnno = Num / Den
        End If

    End Function

    ''' <summary>
    ''' Index is an hour of the year; bov, bfi and bob let callers switch off the overhang, both
    ''' fins or the obstruction for this call only.
    ''' </summary>
    Public Function FshDir(ByVal Index As Integer, ByVal bov As Byte, ByVal bfi As Byte, ByVal bob As Byte) As Double
        Dim Sh As Double
        Dim Gh As Double
        Dim Y0 As Double

        ' With a zero window area there is nothing to shade, so the result is 1 and the stored
        ' shadow fields are left as they were.
        If (mHw * mLw = 0) Then FshDir = 1 : Exit Function

        Sh = mClima.AlphaS(Index)
        Gh = mClima.GammaS(Index)

        ' se il sole è sotto l'orizzonte esce attribuendo hsun=0 e wsun= 0
        If Sh <= 0 Or (mGamma - Gh) > Math.PI / 2 And (mGamma - Gh) < 3 * Math.PI / 2 Or
                        (mGamma - Gh) < -Math.PI / 2 And (mGamma - Gh) > -3 * Math.PI / 2 Or
                        (mBeta - Sh) > Math.PI / 2 Or (mBeta - Sh) < -Math.PI / 2 Then
            ' This covers the sun below the horizon, a sun azimuth more than 90 degrees from Gamma
            ' within the ±270 degree band, or a sun elevation differing from Beta by more than 90
            ' degrees.
            mHsun = 0 : mWsun = 0
            FshDir = -1 : Exit Function
        End If

        If mBovh = 0 Or bov = 0 Then
            mHovh = 0
        Else
            Y0 = mDovh
            ' Depth times the ratio of sun elevation tangent to the cosine of the azimuth
            ' difference gives the shadow drop, reduced by the overhang's offset above the window:
            ' Dovh=0.5, Lovh=0.2, elevation 45 degrees facing the sun gives 0.3.
            mHovh = Y0 * Math.Tan(Sh) / Math.Cos(Gh - mGamma) - mLovh
            If mHovh < 0 Then mHovh = 0
            If mHovh > mHw Then mHovh = mHw
        End If

        If mBfinR = 0 Or bfi = 0 Then 'R
            mWfinR = 0
        Else
            Dim temp As Double
            Y0 = mDfinR
            ' The right fin uses tan(Gamma - sun azimuth) and the left fin the opposite sign, so
            ' for a given hour at most one fin gives a positive shadow and the other is clipped to
            ' zero.
            temp = Math.Tan(mGamma - Gh)
            mWfinR = Y0 * temp - mLfinR
            If mWfinR < 0 Then mWfinR = 0
            If mWfinR > mLw Then mWfinR = mLw
        End If

        If mBfinL = 0 Or bfi = 0 Then ' L
            mWfinL = 0
        Else
            Dim temp As Double
            Y0 = mDfinL
            temp = Math.Tan(Gh - mGamma)
            mWfinL = Y0 * temp - mLfinL
            If mWfinL < 0 Then mWfinL = 0
            If mWfinL > mLw Then mWfinL = mLw
        End If

        If mBobst = 0 Or bob = 0 Then
            mHhor = 0
        Else
            ' Part of the window height hidden by the obstruction: its height above the window
            ' bottom minus the rise of the sun ray over distance Lobst.
            mHhor = mHobst - mH0 - mLobst * Math.Tan(Sh)
            If mHhor < 0 Then mHhor = 0
            If mHhor > mHw Then mHhor = mHw
        End If
        ' Shadows are subtracted without checking overlap, so the remainder can go negative and is
        ' clipped to zero.
        mHsun = mHw - mHovh - mHhor
        If mHsun < 0 Then mHsun = 0


        mWsun = mLw - mWfinR - mWfinL
        If mWsun < 0 Then mWsun = 0

        ' Continuing the overhang example with Hw=2, Lw=1 and no other devices: Hsun=1.7, Wsun=1,
        ' result 1.7/2 = 0.85.
        FshDir = mHsun * mWsun / (mHw * mLw)
        Exit Function

    End Function

    '------ proprietà -----------------------------------------------------------

    Default Public ReadOnly Property Ang(ByVal tipo As Integer) As Double
        Get
            ' Returns the angle in degrees for tipo 0 to 3 as set by CalcAng; it is 0 until the
            ' related dimensions are assigned.
            Ang = mAng(tipo)
        End Get
    End Property

    Public Property Hw() As Double
        Get
            Hw = mHw
        End Get

        Set(ByVal Value As Double)
            ' Every setter rebuilds the whole monthly table (12 months × 4 columns × 24 hours). Hw
            ' and Lw also refresh the angles measured from the window centre.
            mHw = Value
            ' CalcAng(0) and CalcAng(1) both use the window height, so both are refreshed here.
            CalcAng(0)
            CalcAng(1)
            CalcFshMedio()

        End Set
    End Property

    Public Property Lw() As Double
        Get
            Lw = mLw
        End Get
        Set(ByVal Value As Double)
            mLw = Value
            ' The fin angles for both sides are measured from the window's horizontal centre, so
            ' both depend on Lw.
            CalcAng(2)
            CalcAng(3)
            CalcFshMedio()

        End Set
    End Property

    Public Property Dovh() As Double
        Get
            Dovh = mDovh
        End Get
        Set(ByVal Value As Double)
            mDovh = Value
            CalcAng(1)

            CalcFshMedio()

        End Set
    End Property

    Public Property Lovh() As Double
        Get
            Lovh = mLovh
        End Get
        Set(ByVal Value As Double)
            mLovh = Value

            CalcAng(1)
            CalcFshMedio()
        End Set
    End Property

    '** --estR
    Public Property DfinR() As Double
        Get
            DfinR = mDfinR
        End Get
        Set(ByVal Value As Double)
            mDfinR = Value

            CalcAng(2)
            CalcFshMedio()
        End Set
    End Property

    Public Property LfinR() As Double
        Get
            LfinR = mLfinR
        End Get
        Set(ByVal Value As Double)
            mLfinR = Value

            CalcAng(2)
            CalcFshMedio()
        End Set
    End Property

    '** --estL
    Public Property DfinL() As Double
        Get
            DfinL = mDfinL
        End Get
        Set(ByVal Value As Double)
            mDfinL = Value

            CalcAng(3)
            CalcFshMedio()
        End Set
    End Property

    Public Property LfinL() As Double
        Get
            LfinL = mLfinL
        End Get
        Set(ByVal Value As Double)
            mLfinL = Value

            CalcAng(3)
            CalcFshMedio()

        End Set
    End Property

    '** --estH
    Public Property H0() As Double
        Get
            H0 = mH0
        End Get
        Set(ByVal Value As Double)
            mH0 = Value

            CalcAng(0)
            CalcFshMedio()
        End Set
    End Property

    Public Property Hobst() As Double
        Get
            Hobst = mHobst
        End Get
        Set(ByVal Value As Double)
            mHobst = Value

            CalcAng(0)
            CalcFshMedio()
        End Set
    End Property

    Public Property Lobst() As Double
        Get
            Lobst = mLobst
        End Get
        Set(ByVal Value As Double)
            mLobst = Value
            CalcAng(0)
            CalcFshMedio()
        End Set
    End Property

    Public Property Beta() As Double
        Get
            Beta = mBeta
        End Get
        Set(ByVal Value As Double)
            mBeta = Value
            ' Beta and Gamma feed no angle, only the sun tests and radiation weights, so only the
            ' table is rebuilt.
            CalcFshMedio()
        End Set
    End Property

    Public Property Gamma() As Double
        Get
            Gamma = mGamma
        End Get
        Set(ByVal Value As Double)
            mGamma = Value
            CalcFshMedio()

        End Set
    End Property


    Public Property Bovh() As Byte
        Get
            Bovh = mBovh
        End Get
        Set(ByVal Value As Byte)
            mBovh = Value
            CalcFshMedio()
        End Set
    End Property

    '** --estR
    Public Property BfinR() As Byte
        Get
            BfinR = mBfinR
        End Get
        Set(ByVal Value As Byte)
            mBfinR = Value
            CalcFshMedio()

        End Set
    End Property

    '** --estL
    Public Property BfinL() As Byte
        Get
            BfinL = mBfinL
        End Get
        Set(ByVal Value As Byte)
            mBfinL = Value
            CalcFshMedio()

        End Set
    End Property

    Public Property Bobst() As Byte
        Get
            Bobst = mBobst
        End Get
        Set(ByVal Value As Byte)
            mBobst = Value
            CalcFshMedio()

        End Set
    End Property


    '------------------ per tabella FshMedio ----------------------------------------------
    Public ReadOnly Property FshMedio(ByVal Index As Integer, ByVal tipo As Integer) As Double
        Get
            ' Index is the month 1 to 12 and tipo the column 0 to 3 described at the table field.
            FshMedio = mFshMedio(Index, tipo)
        End Get
    End Property

    'lettura da db sqlLite
    Public Sub Apri(ByVal cnn As SQLiteConnection, ByVal tipo As Byte, ByVal ID As Integer, ByVal nr As Integer)
        Dim cli As New ClsOmbreOra(mClima)

        Dim cmd As SQLiteCommand
        cmd = New SQLiteCommand(String.Format("SELECT * FROM ombreOra WHERE tipo={0} AND ID={1} AND nr={2}", tipo, ID, nr), cnn)

        Dim DR As SQLiteDataReader
        Try
            DR = cmd.ExecuteReader()
        Catch
            'senza it_clima non si fa nulla
            Exit Sub
        End Try

        Try
            If DR.HasRows Then

                DR.Read()
                ' Delegates to the IDataReader overload, which reads from the current row.
                Apri(DR)
            End If
        Finally
            DR.Close()
            cmd.Dispose()
        End Try
    End Sub

    'lettura database msAcess
    Public Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal tipo As Byte, ByVal ID As Integer, ByVal nr As Integer)
        Dim cli As New ClsOmbreOra(mClima)

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(String.Format("SELECT * FROM ombreOra WHERE tipo={0} AND ID={1} AND nr={2}", tipo, ID, nr), cnn)

        Dim DR As OleDb.OleDbDataReader
        Try
            DR = cmd.ExecuteReader()
        Catch
            'senza it_env2 non si fa nulla
            Exit Sub
        End Try

        Try
            If DR.HasRows Then
                DR.Read()
                Apri(DR)
            End If
        Finally
            DR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Every field passes through its property setter, so angles and the monthly table are rebuilt
    ''' after each column is read.
    ''' </summary>
    Public Sub Apri(ByVal DR As Data.IDataReader)
        Bovh = DR("Bovh")
        Dovh = DR("Dovh")
        Lovh = DR("Lovh")

        BfinR = DR("BfinR")
        DfinR = DR("DfinR")
        LfinR = DR("LfinR")

        BfinL = DR("BfinL")
        DfinL = DR("DfinL")
        LfinL = DR("LfinL")

        Bobst = DR("Bobst")
        H0 = DR("H0")
        Hobst = DR("Hobst")
        Lobst = DR("Lobst")

        Beta = DR("Beta")
        Gamma = DR("Gamma")

        ' retro compatibilità con vecchio database-> può non avere i campi Lw Hw
        Try
            ' Lw and Hw come last and inside a Try, so a table without these columns leaves the
            ' current window size in place while all other fields are still loaded.
            Lw = DR("Lw") : Hw = DR("Hw")
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new row without checking for an existing one with the same tipo, ID and nr.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal tipo As Byte, ByVal ID As Integer, ByVal nr As Integer)
        Dim cmd = New OleDb.OleDbCommand("", cnn)

        cmd.CommandText = "INSERT INTO ombreOra (tipo, ID, nr, Bovh, Dovh, Lovh, BfinR, DfinR, LfinR, BfinL, DfinL, LfinL, Bobst, H0, Hobst, Lobst, Beta, Gamma, Lw, Hw) VALUES (@tipo, @ID, @nr, @Bovh, @Dovh, @Lovh, @BfinR, @DfinR, @LfinR, @BfinL, @DfinL, @LfinL, @Bobst, @H0, @Hobst, @Lobst, @Beta, @Gamma, @Lw, @Hw)"
        With cmd.Parameters
            .AddWithValue("@tipo", tipo)
            .AddWithValue("@ID", ID)
            .AddWithValue("@nr", nr)

            ' The parameters are added in the same order as the column list, which matters because
            ' OleDb binds parameters by position rather than by name.
            .AddWithValue("@Bovh", Bovh)
            .AddWithValue("@Dovh", Dovh)
            .AddWithValue("@Lovh", Lovh)

            .AddWithValue("@BfinR", BfinR)
            .AddWithValue("@DfinR", DfinR)
            .AddWithValue("@LfinR", LfinR)

            .AddWithValue("@BfinL", BfinL)
            .AddWithValue("@DfinL", DfinL)
            .AddWithValue("@LfinL", LfinL)

            .AddWithValue("@Bobst", Bobst)
            .AddWithValue("@H0", H0)
            .AddWithValue("@Hobst", Hobst)
            .AddWithValue("@Lobst", Lobst)

            .AddWithValue("@Beta", Beta)
            .AddWithValue("@Gamma", Gamma)

            .AddWithValue("@Lw", Lw)
            .AddWithValue("@Hw", Hw)
        End With

        cmd.ExecuteNonQuery()
    End Sub
End Class
