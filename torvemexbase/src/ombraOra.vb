''' <summary>
''' ClsOstacolo holds one shading element's length, height, angle in degrees and twelve monthly
''' factors, and raises ValueChanged with its index whenever L, H or Ang really changes. ClsOmbraOra
''' extends ClsOmbra for a window of size Hw by Lw and builds four such elements, indexed 0 to 3 to
''' match CalcAng's cases. Every geometry setter recomputes the affected element angle and then
''' rebuilds the 12-by-4 monthly table through CalcFshMedio, FshGiorno and FshDir, which take sun
''' angles and radiation weights from the hourly Clima. Apri loads one ombreOra row by tipo, ID and
''' nr, and Salva inserts one.
''' </summary>
Public Class ClsOstacolo

    ''' <summary>
    ''' F(0) is never set here; months use slots 1 to 12, all starting at 1.
    ''' </summary>
    Public Sub New(_tipo As Integer, _indice As Integer)
        Indice = _indice
        Tipo = _tipo

        For j = 1 To 12
            F(j) = 1
        Next
    End Sub

#Region "properties"
    Public Property Indice As Integer
    Public Property Tipo As Integer
    Private mL As Double = 1
    Private mH As Double = 0
    Private mAng As Double = 0

    Public F(12) As Double
    Public FD As Double = 1

    Public Event ValueChanged(indTipo As Integer)
    ''' <summary>
    ''' Setting L recomputes Ang in degrees as atan(H/L), but only when the new L is positive, so L
    ''' at or below zero keeps the previous angle; for H=1 and L=1 Ang becomes 45.
    ''' </summary>
    Public Property L() As Double
        Set(ByVal value As Double)
            If (mL <> value) Then
                mL = value
                If (mL > 0) Then mAng = 180 * Math.Atan(mH / mL) / Math.PI
                RaiseEvent ValueChanged(Indice)
            End If
        End Set
        Get
            Return mL
        End Get
    End Property
    ''' <summary>
    ''' Same rule as L: Ang is refreshed from the new H only while L is positive.
    ''' </summary>
    Public Property H() As Double
        Set(ByVal value As Double)
            If (mH <> value) Then
                mH = value
                If (mL > 0) Then mAng = 180 * Math.Atan(mH / mL) / Math.PI
                RaiseEvent ValueChanged(Indice)
            End If
        End Set
        Get
            Return mH
        End Get
    End Property
    ''' <summary>
    ''' Setting Ang directly does not change L or H, so the three can disagree until L or H is set
    ''' again.
    ''' </summary>
    Public Property Ang() As Double
        Set(ByVal value As Double)
            If (mAng <> value) Then
                mAng = value
                RaiseEvent ValueChanged(Indice)
            End If
        End Set
        Get
            Return mAng
        End Get
    End Property

#End Region

    Public Overloads Function Clone() As ClsOstacolo
        ' The initializer sets L, then H, then Ang. Each of the first two recomputes the angle
        ' from the pair, so Ang goes last to restore the source's angle unchanged.
        Dim obst As New ClsOstacolo(Tipo, Indice) With {
            .L = L, .H = H, .Ang = Ang, .FD = FD
        }
        For j = 1 To 12
            obst.F(j) = F(j)
        Next
        Return obst
    End Function
End Class
Public Class ClsOmbraOra
    Inherits ClsOmbra

    ''' <summary>
    ''' CType throws if the base Clima is not a ClsClimaOra, so every hourly calculation below needs
    ''' that climate type.
    ''' </summary>
    Public Shadows ReadOnly Property Clima As ClsClimaOra
        Get
            Return CType(MyBase.Clima, ClsClimaOra)
        End Get
    End Property

    Public Sub New(indOrient As Integer, bt As Byte)
        MyBase.New(indOrient, bt)
        ' Slots 0 to 3 follow CalcAng's cases: 0 for obst, 1 for ovh, 2 for finR, 3 for finL.
        ReDim Ostacoli(3)
        For k = 0 To 3
            Ostacoli(k) = New ClsOstacolo(mTipo, k)
        Next
        ' For indOrient above zero the surface is set vertical and turned in 45-degree steps: 1
        ' gives Gamma 0, 3 gives -PI/2, 5 gives -PI, and 6 gives -5PI/4, which is below -PI and so
        ' is wrapped to 3PI/4.
        If (indOrient > 0) Then
            Beta = Math.PI / 2
            Gamma = -(indOrient - 1) * Math.PI / 4
            If (Gamma < -Math.PI) Then
                Gamma = (9 - indOrient) * Math.PI / 4
            End If
        End If
    End Sub

    ''' <summary>
    ''' The copy is built through the property setters, so each one recomputes angles and the
    ''' monthly table. Its Ostacoli come fresh from its own constructor, with L, H, F and FD at
    ''' their defaults.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsOmbra
        Return New ClsOmbraOra(mIndOrient, mTipo) With {
            .mQta = mQta,
            .Hw = mHw,
            .Lw = mLw,
            .Bovh = mBovh,
            .Dovh = mDovh,
            .Lovh = mLovh,
            .BfinR = mBfinR,
            .DfinR = mDfinR,
            .LfinR = mLfinR,
            .BfinL = mBfinL,
            .DfinL = mDfinL,
            .LfinL = mLfinL,
            .Bobst = mBobst,
            .H0 = mH0,
            .Hobst = mHobst,
            .Lobst = mLobst,
            .Beta = mBeta,
            .Gamma = mGamma
        }
    End Function
    Public Overloads Function Clone() As ClsOmbraOra
        Return CreaCopia()
    End Function
    ''' <summary>
    ''' Column 0 of each month counts all elements, column 1 only ovh, column 2 only the fins and
    ''' column 3 only obst. s sums the days of the months before, so s + GiornoDeclMedia(i) is a day
    ''' of the year. Any exception, such as a missing climate, leaves the later months unchanged.
    ''' </summary>
    Private Sub CalcFshMedio()
        Dim s As Integer = 0
        Try
            For i = 1 To 12
                mFshMedio(i, 0) = FshGiorno(s + Clima.GiornoDeclMedia(i), 1, 1, 1)
                mFshMedio(i, 1) = FshGiorno(s + Clima.GiornoDeclMedia(i), 1, 0, 0)
                mFshMedio(i, 2) = FshGiorno(s + Clima.GiornoDeclMedia(i), 0, 1, 0)
                mFshMedio(i, 3) = FshGiorno(s + Clima.GiornoDeclMedia(i), 0, 0, 1)

                s += ZenvozoUtil.GiorniMese(i)
            Next
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' The cases compute atan in radians, and the shared last line turns the result into degrees,
    ''' so ValueChanged can fire twice. When the tested sum is zero the angle is 0.
    ''' </summary>
    Private Sub CalcAng(tipo As Integer)
        Select Case tipo
            Case 0
                Ostacoli(0).Ang = If(mLobst = 0, 0, Math.Atan((mHobst - mH0 - mHw / 2) / mLobst))
            Case 1
                Ostacoli(1).Ang = If((mHw + mLovh) = 0, 0, Math.Atan(mDovh / (mHw / 2 + mLovh)))
            Case 2
                Ostacoli(2).Ang = If((mLw + mLfinR) = 0, 0, Math.Atan(mDfinR / (mLw / 2 + mLfinR)))
            Case 3
                Ostacoli(3).Ang = If((mLw + mLfinL) = 0, 0, Math.Atan(mDfinL / (mLw / 2 + mLfinL)))
        End Select
        Ostacoli(tipo).Ang = Ostacoli(tipo).Ang * 180 / Math.PI
    End Sub

#Region "functions"
    Public ReadOnly Property Hsun As Double
        Get
            Return mHsun
        End Get
    End Property
    Public ReadOnly Property Wsun As Double
        Get
            Return mWsun
        End Get
    End Property
    Public ReadOnly Property Hovh As Double
        Get
            Return mHovh
        End Get
    End Property
    Public ReadOnly Property Hhor As Double
        Get
            Return mHhor
        End Get
    End Property
    Public ReadOnly Property WfinR As Double
        Get
            Return mWfinR
        End Get
    End Property
    Public ReadOnly Property WfinL As Double
        Get
            Return mWfinL
        End Get
    End Property

    ''' <summary>
    ''' Hours 24*(giorno-1)+1 to 24*giorno are scanned; day 2 covers 25 to 48. Hours where FshDir
    ''' gives -1 are skipped, and the rest are averaged with Clima.RadDir as weights. With no weight
    ''' at all the result is 1, meaning no shading.
    ''' </summary>
    Public Function FshGiorno(giorno As Integer, bov As Byte, bfi As Byte, bob As Byte) As Double
        Dim FshD = 0.0
        Dim Par = 0.0
        Dim Ind = 24 * (giorno - 1)
        Dim Rd As Double
        For i = 1 To 24
            Ind = Ind + 1
            If FshDir(Ind, bov, bfi, bob) >= 0 Then
                Rd = Clima.RadDir(mBeta, mGamma, Ind)
                FshD += FshDir(Ind, bov, bfi, bob) * Rd
                Par += Rd
            End If
        Next
        If Par = 0 Then
            Return 1
        Else
            Return FshD / Par
        End If
    End Function

    ''' <summary>
    ''' Scans every hour from 1 to 8760 with all elements on, weighting each hour by RadDir as
    ''' FshGiorno does.
    ''' </summary>
    Public Function FshMedioAnno() As Double
        Dim FshD = 0.0
        Dim Par = 0.0
        Dim Ind = 0
        Dim Rd As Double
        For j = 1 To 365
            For i = 1 To 24
                Ind = Ind + 1
                If FshDir(Ind, 1, 1, 1) >= 0 Then
                    Rd = Clima.RadDir(mBeta, mGamma, Ind)
                    FshD += FshDir(Ind, 1, 1, 1) * Rd
                    Par += Rd
                End If
            Next
        Next
        If Par = 0 Then
            Return 1
        Else
            Return FshD / Par
        End If
    End Function
    ''' <summary>
    ''' Returns the sunlit fraction of the Hw*Lw area for one hour, or -1 when the sun is below the
    ''' horizon or behind the surface. It also leaves the shadow sizes in mHovh, mHhor, mWfinR,
    ''' mWfinL, mHsun and mWsun, which the read-only properties expose from the last call.
    ''' </summary>
    Public Function FshDir(ByVal Index As Integer, ByVal bov As Byte, ByVal bfi As Byte, ByVal bob As Byte) As Double
        Dim alpha_s As Double, gamma_s As Double
        ' A zero area counts as fully sunlit before Clima is read.
        If (mHw * mLw = 0) Then
            Return 1
        End If
        alpha_s = Clima.AlphaS(Index)
        gamma_s = Clima.GammaS(Index)
        ' And binds tighter than Or, so each azimuth range is tested as its own pair. The sun is
        ' rejected when its azimuth differs from Gamma by between 90 and 270 degrees either way,
        ' or when its altitude differs from Beta by more than 90 degrees.
        If alpha_s <= 0 Or (mGamma - gamma_s) > Math.PI / 2 And (mGamma - gamma_s) < 3 * Math.PI / 2 Or (mGamma - gamma_s) < -Math.PI / 2 And (mGamma - gamma_s) > -3 * Math.PI / 2 Or (mBeta - alpha_s) > Math.PI / 2 Or (mBeta - alpha_s) < -Math.PI / 2 Then
            mHsun = 0
            mWsun = 0
            Return -1
        End If

        If mBovh = 0 Or bov = 0 Then
            mHovh = 0
        Else
            ' The ovh shadow depth is D*tan(altitude)/cos(relative azimuth) minus L, clamped to
            ' 0..Hw. For example D=1, altitude 45 degrees, sun straight ahead and L=0.2 give 0.8.
            mHovh = (mDovh * Math.Tan(alpha_s) / Math.Cos(gamma_s - mGamma)) - mLovh
            If mHovh < 0 Then mHovh = 0
            If mHovh > mHw Then mHovh = mHw
        End If

        If mBfinR = 0 Or bfi = 0 Then
            mWfinR = 0
        Else
            ' The tangent's sign tracks the side the sun is on, so for the sun on the far side the
            ' width goes negative and is clamped to 0.
            Dim b As Double = Math.Tan(gamma_s - mGamma)
            mWfinR = mDfinR * b - mLfinR
            If mWfinR < 0 Then mWfinR = 0
            If mWfinR > mLw Then mWfinR = mLw
        End If

        If mBfinL = 0 Or bfi = 0 Then
            mWfinL = 0
        Else
            ' The sign is reversed compared with finR, so at most one fin gives a positive width
            ' for a given azimuth, unless L is negative.
            Dim b As Double = Math.Tan(mGamma - gamma_s)
            mWfinL = mDfinL * b - mLfinL
            If mWfinL < 0 Then mWfinL = 0
            If mWfinL > mLw Then mWfinL = mLw
        End If

        If mBobst = 0 Or bob = 0 Then
            mHhor = 0
        Else
            ' Example: Hobst=10, H0=2, Lobst=5 and altitude 45 degrees give 3, clamped to 0..Hw.
            mHhor = mHobst - mH0 - mLobst * Math.Tan(alpha_s)
            If mHhor < 0 Then mHhor = 0
            If mHhor > mHw Then mHhor = mHw
        End If

        mHsun = mHw - mHovh - mHhor
        If mHsun < 0 Then mHsun = 0

        mWsun = mLw - mWfinR - mWfinL
        If mWsun < 0 Then mWsun = 0

        ' Example: Hw=2, Lw=1, Hovh=0.5 and no other shading give 1.5*1/2 = 0.75.
        Return mHsun * mWsun / (mHw * mLw)
    End Function
#End Region

#Region "Proprietà"
    ''' <summary>
    ''' Hw enters the obst and ovh angles, so both are recomputed before the monthly table.
    ''' </summary>
    Public Property Hw() As Double
        Get
            Return mHw
        End Get
        Set(ByVal Value As Double)
            mHw = Value
            CalcAng(0)
            CalcAng(1)
            CalcFshMedio()
        End Set
    End Property
    ''' <summary>
    ''' Lw enters both fin angles, so both are recomputed.
    ''' </summary>
    Public Property Lw() As Double
        Get
            Return mLw
        End Get
        Set(ByVal Value As Double)
            mLw = Value
            CalcAng(2)
            CalcAng(3)
            CalcFshMedio()
        End Set
    End Property

    Public Property Dovh() As Double
        Get
            Return mDovh
        End Get
        Set(ByVal Value As Double)
            mDovh = Value
            CalcAng(1)
            CalcFshMedio()
        End Set
    End Property

    Public Property Lovh() As Double
        Get
            Return mLovh
        End Get
        Set(ByVal Value As Double)
            mLovh = Value
            CalcAng(1)
            CalcFshMedio()
        End Set
    End Property

    Public Property DfinR() As Double
        Get
            Return mDfinR
        End Get
        Set(ByVal Value As Double)
            mDfinR = Value
            CalcAng(2)
            CalcFshMedio()
        End Set
    End Property

    Public Property LfinR() As Double
        Get
            Return mLfinR
        End Get
        Set(ByVal Value As Double)
            mLfinR = Value
            CalcAng(2)
            CalcFshMedio()
        End Set
    End Property
    Public Property DfinL() As Double
        Get
            Return mDfinL
        End Get
        Set(ByVal Value As Double)
            mDfinL = Value
            CalcAng(3)
            CalcFshMedio()
        End Set
    End Property

    Public Property LfinL() As Double
        Get
            Return mLfinL
        End Get
        Set(ByVal Value As Double)
            mLfinL = Value
            CalcAng(3)
            CalcFshMedio()
        End Set
    End Property

    Public Property H0() As Double
        Get
            Return mH0
        End Get
        Set(ByVal Value As Double)
            mH0 = Value
            CalcAng(0)
            CalcFshMedio()
        End Set
    End Property

    Public Property Hobst() As Double
        Get
            Return mHobst
        End Get
        Set(ByVal Value As Double)
            mHobst = Value
            CalcAng(0)
            CalcFshMedio()
        End Set
    End Property

    Public Property Lobst() As Double
        Get
            Return mLobst
        End Get
        Set(ByVal Value As Double)
            mLobst = Value
            CalcAng(0)
            CalcFshMedio()
        End Set
    End Property

    ''' <summary>
    ''' Beta and Gamma change no element angle, only the monthly table.
    ''' </summary>
    Public Property Beta() As Double
        Get
            Return mBeta
        End Get
        Set(ByVal value As Double)
            mBeta = value
            CalcFshMedio()
        End Set
    End Property

    Public Property Gamma() As Double
        Get
            Return mGamma
        End Get
        Set(ByVal value As Double)
            mGamma = value
            CalcFshMedio()
        End Set
    End Property

    Public Property Bovh() As Byte
        Get
            Return mBovh
        End Get
        Set(ByVal value As Byte)
            mBovh = value
            CalcFshMedio()
        End Set
    End Property

    Public Property BfinR() As Byte
        Get
            Return mBfinR
        End Get
        Set(ByVal value As Byte)
            mBfinR = value
            CalcFshMedio()
        End Set
    End Property
    Public Property BfinL() As Byte
        Get
            Return mBfinL
        End Get
        Set(ByVal value As Byte)
            mBfinL = value
            CalcFshMedio()
        End Set
    End Property

    Public Property Bobst() As Byte
        Get
            Return mBobst
        End Get
        Set(ByVal value As Byte)
            mBobst = value
            CalcFshMedio()
        End Set
    End Property

    ''' <summary>
    ''' Index is the month, 1 to 12, and tipo is the column 0 to 3 filled by CalcFshMedio. Row 0 is
    ''' never filled.
    ''' </summary>
    Default Public ReadOnly Property FshMedio(Index As Integer, tipo As Integer) As Double
        Get
            Return mFshMedio(Index, tipo)
        End Get
    End Property
#End Region

#Region "variabili private"
    Private mHw, mLw As Double
    Private mDovh, mLovh, mDfinR, mLfinR, mDfinL, mLfinL, mH0, mHobst, mLobst As Double
    Private mBovh, mBfinR, mBfinL, mBobst As Byte
    Private mBeta, mGamma, mHovh, mWfinR, mWfinL, mHhor, mHsun, mWsun As Double
    Private mFshMedio(12, 3) As Double


#End Region

#Region "salvataggio/recupero dati"
    ''' <summary>
    ''' Values are assigned through the setters, so each field triggers a recalculation. Lw and Hw
    ''' come last so their setters recompute all four angles with final values. If those two columns
    ''' are missing, the error is swallowed and the old sizes stay.
    ''' </summary>
    Private Overloads Sub Apri(ByVal DR As System.Data.IDataReader)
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
        Try
            Lw = DR("Lw")
            Hw = DR("Hw")
        Catch

        End Try
    End Sub

    Public Overrides Sub Apri(cnn As SQLite.SQLiteConnection, ID As Integer)
        MyBase.Apri(cnn, ID)
        ' Only the first matching row is read. If the query fails, the method returns quietly with
        ' just the base data loaded.
        Dim cmd As New SQLite.SQLiteCommand(String.Format("SELECT * FROM ombreOra WHERE tipo={0} AND ID={1} AND nr={2}", mTipo, ID, mIndOrient), cnn)

        Dim DR As SQLite.SQLiteDataReader

        Try
            DR = cmd.ExecuteReader
        Catch
            Exit Sub
        End Try
        Try
            If DR.HasRows Then

                DR.Read()
                Apri(DR)
            End If
        Finally
            ' Finally closes the reader even if reading a column throws.
            DR.Close()
        End Try
    End Sub

    Public Overrides Sub Apri(cnn As OleDb.OleDbConnection, ID As Integer)
        MyBase.Apri(cnn, ID)
        ' Same flow as the SQLite overload, on an OleDb connection.
        Dim cmd As New OleDb.OleDbCommand(String.Format("SELECT * FROM ombreOra WHERE tipo={0} AND ID={1} AND nr={2}", mTipo, ID, mIndOrient), cnn)

        Dim DR As OleDb.OleDbDataReader

        Try
            DR = cmd.ExecuteReader
        Catch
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


    Public Overrides Sub Salva(ByVal cnn As OleDb.OleDbConnection, ID As Integer)
        MyBase.Salva(cnn, ID)
        ' A new row is always inserted and no existing one is updated.
        Dim cmd As New OleDb.OleDbCommand("", cnn) With {
            .CommandText = "INSERT INTO ombreOra (tipo, ID, nr, Bovh, Dovh, Lovh, BfinR, DfinR, LfinR, BfinL, DfinL, LfinL, Bobst, H0, Hobst, Lobst, Beta, Gamma, Lw, Hw) VALUES (@tipo, @ID, @nr, @Bovh, @Dovh, @Lovh, @BfinR, @DfinR, @LfinR, @BfinL, @DfinL, @LfinL, @Bobst, @H0, @Hobst, @Lobst, @Beta, @Gamma, @Lw, @Hw)"
        }


        ' OleDb binds parameters by position, so the AddWithValue order must match the VALUES
        ' list.
        With cmd.Parameters
            .AddWithValue("@tipo", mTipo)
            .AddWithValue("@ID", ID)
            .AddWithValue("@nr", mIndOrient)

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
#End Region
End Class
