' Computes, for months 1 to 12, the temperatures, vapour pressures and relative humidities on both
' sides of a wall. From these it derives the minimum temperatures TsupMin80/TsupMin100 and the
' temperature factors against them, then the worst month, FrsiMax and a minimum resistance. Every
' input setter, Clone and each Apri overload calls CalcFattTemp, which runs CalcTemp, CalcPress
' and CalcUr in that order, because each stage reads the arrays the stage before it filled. It
' does nothing while no ClsClima is attached. The monthly arrays are shared state read by the
' indexed properties and by ScriviRis, which writes them into a grid. Apri and Salva load and
' store the inputs as one condInt row, plus the controTerra data when bSupE is 2 or 3.
Imports System.Data.OleDb
Imports System.Data.SQLite
Public Class ClsCondSup
    ''' <summary>
    ''' Climate data that every stage of the calculation reads. While it is Nothing, CalcFattTemp
    ''' exits at once and all result arrays keep their last values.
    ''' </summary>
    Dim mClima As ClsClima
    ''' <summary>
    ''' The setter only stores the reference and does not recalculate. Results refresh at the next
    ''' input change or Apri.
    ''' </summary>
    Public Property Clima As ClsClima
        Get
            Return mClima
        End Get
        Set(value As ClsClima)
            mClima = value
        End Set
    End Property

    Public bDefault As Byte = 1 '0=non è uno dei valori di default; 1=è valore di default 2=è valore definito dalla norma
    Dim mTipoCalcSup As Byte = 0 '0=Manuale, 1=Smith, 2=diagramma di Glaser
    Dim mBcc As Byte = 0 '0=non in zona di condensa, 1=in zona di condensa; 2=Bolzano
    ''' <summary>
    ''' Numerator of ResMin80/ResMin100. For example, with FrsiMax 0.6 it gives 0.25 / (1 - 0.6) =
    ''' 0.625.
    ''' </summary>
    Dim ReadOnly mResInt As Double = 1 / 4
    Dim mIndClass As Byte = 3 '1=Piccoli ambienti, alta umidità; mediocre isolamento; 
    '2=Ambienti di medio volume, media umidità; mediocre isolamento
    '3=Ambienti di medio volume, bassa umidità; buon isolamento
    '4=Grandi ambienti, alta umidità; mediocre isolamento
    '5=Grandi ambienti, alta umidità; grande volume
    Dim mPhiI As Double = 65 'umidità amb. da imporre per Smith
    Dim mG As Double = 1 / 4 'Produzione giornaliera standard di vapore in kg/g (da DIN EN ISO 13788)
    ''' <summary>
    ''' Air change rate used by TipoCalcSup 2 while mNconst is 1.
    ''' </summary>
    Dim mRicAria As Double = 0.3
    Dim mVol As Double = 0 'volume ambiente in m3
    ''' <summary>
    ''' When mNconst is 0, TipoCalcSup 2 uses the rate RicAria0 + RicAria1·Te instead. For example,
    ''' 0.2 + 0.04·5 = 0.4 for a month at 5 °C.
    ''' </summary>
    Dim mRicAria0 As Double = 0.2
    Dim mRicAria1 As Double = 0.04
    Dim mNconst As Byte = 1 '1=Costante; 0=da formula
    ''' <summary>
    ''' Each monthly array has 13 slots. Months are stored at 1 to 12 and index 0 is never written,
    ''' so the indexed properties expect 1 to 12.
    ''' </summary>
    Dim ReadOnly mPi(12) As Double 'pressione di vapore imposta
    Dim ReadOnly mPe(12) As Double
    Dim ReadOnly mTi(12) As Double
    Dim ReadOnly mTe(12) As Double
    Dim mTint As Double = 20 'solo se non in cond. di Bozano
    Dim ReadOnly mURi(12) As Double
    Dim ReadOnly mURe(12) As Double
    Dim ReadOnly mPsat80(12) As Double
    Dim ReadOnly mTsupMin80(12) As Double
    Dim ReadOnly mTsupMin100(12) As Double
    Dim ReadOnly mFattTemp80(12) As Double
    Dim ReadOnly mFattTemp100(12) As Double
    ''' <summary>
    ''' Chosen month and its factor for the 80 and 100 cases. A month index of 0 means no month
    ''' qualified (see CalcFattTemp).
    ''' </summary>
    Dim mIndMese80 As Integer
    Dim mFrsiMax80 As Double
    Dim mResMin80 As Double
    Dim mIndMese100 As Integer
    Dim mFrsiMax100 As Double
    Dim mResMin100 As Double
    ''' <summary>
    ''' Fraction used by BsupI 1 and BsupE 1 to pull a temperature toward the outdoor value of the
    ''' month.
    ''' </summary>
    Dim mBtr As Double 'coefficiente riduzione temperatura ambiente non riscaldato
    Dim mTipoAmbNrisc As Byte 'Valore default di Btr al momento
    Dim mBsupI As Byte = 0 'Esposizione della parete interna:
    'Parete esposta verso zona omogenea e tutti i locali controterra (in uso residenziale, commerciale o industriale
    '0 = Tutti i mesi riscaldati
    '1 = Mesi di non utilizzo
    Dim mBsupE As Byte = 4 'Esposizione della parete esterna:
    '0 = Superficie verso un ambiente interno
    '1 = Superficie verso un vano non riscaldato o Area di forte ricircolo d’aria
    '2 = Superficie verso il terreno
    '3 = Superficie esposta al vento (aria esterna, parcheggi all’aperto o vano aperto)
    '4 = Interno edificio e con ombreggiamento (verso sud,sud-est, sud-ovest e nord-ovest)
    Dim mOrient As Integer = 1
    'Ulteriori parametri necessari per la gestione esterna:
    Public controTerra As New ClsTerra(0)
    ''' <summary>
    ''' Read only when BsupE is 2, where it weights mTi against the ground temperature.
    ''' </summary>
    Dim mUp As Double 'Trasmittanza della parete a contatto col terreno in W/m2K
    ''' <summary>
    ''' Keyed by IndClass 1 to 5. Item1 is the pressure increment TipoCalcSup 0 adds for Te above
    ''' 20, and Item2 the one for Te at or below 0.
    ''' </summary>
    Private ReadOnly ClassiDp As New Dictionary(Of Integer, (Integer, Integer)) From {{1, (100, 270)}, {2, (100, 640)}, {3, (100, 810)}, {4, (100, 1080)}, {5, (200, 1360)}}
    ''' <summary>
    ''' An IndClass without an entry gives (0, 0), so TipoCalcSup 0 then sets Pi equal to the outer
    ''' pressure.
    ''' </summary>
    Public ReadOnly Property DpRange As (Integer, Integer)
        Get
            If ClassiDp.ContainsKey(mIndClass) Then
                Return ClassiDp(mIndClass)
            Else
                Return (0, 0)
            End If
        End Get
    End Property

    ''' <summary>
    ''' The initializer assigns through the property setters in the listed order, and each
    ''' assignment triggers a full recalculation. TipoAmbNrisc comes before Btr, so the copied Btr
    ''' overrides the table value. controTerra is replaced last, so the intermediate runs used the
    ''' new object's default ClsTerra. The explicit CalcFattTemp after construction recomputes with
    ''' the cloned data.
    ''' </summary>
    Public Function Clone() As ClsCondSup
        Dim nc As New ClsCondSup(mClima) With {.Bcc = mBcc,
            .TipoCalcSup = mTipoCalcSup, .IndClass = mIndClass, .Tint = mTint, .PhiI = mPhiI, .G = mG, .Vol = mVol, .Nconst = mNconst,
            .RicAria = mRicAria, .RicAria0 = mRicAria0, .RicAria1 = mRicAria1, .BsupI = mBsupI, .BsupE = mBsupE, .Orient = mOrient, .Up = mUp,
            .TipoAmbNrisc = mTipoAmbNrisc, .Btr = mBtr, .controTerra = controTerra.Clone}
        nc.CalcFattTemp()
        Return nc
    End Function

    ''' <summary>
    ''' Each input setter from here on stores its value and reruns the whole monthly calculation.
    ''' Setting several inputs in a row therefore repeats the full calculation once per assignment.
    ''' </summary>
    Public Property Up As Double
        Get
            Return mUp
        End Get
        Set(value As Double)
            mUp = value
            CalcFattTemp()
        End Set
    End Property
    Public Property TipoAmbNrisc As Byte
        Get
            Return mTipoAmbNrisc
        End Get
        Set(value As Byte)
            mTipoAmbNrisc = value
            ' The value is a 1-based index into ZenvozoCostanti.Btr. Zero or an out-of-range
            ' value leaves Btr, and the results, unchanged.
            If mTipoAmbNrisc > 0 And mTipoAmbNrisc < ZenvozoCostanti.Btr.Length + 1 Then Btr = ZenvozoCostanti.Btr(mTipoAmbNrisc - 1)
        End Set
    End Property
    Public Property Btr As Double
        Get
            Return mBtr
        End Get
        Set(value As Double)
            mBtr = value
            CalcFattTemp()
        End Set
    End Property
    Public Property BsupI As Byte
        Get
            Return mBsupI
        End Get
        Set(value As Byte)
            mBsupI = value
            CalcFattTemp()
        End Set
    End Property
    Public Property BsupE As Byte
        Get
            Return mBsupE
        End Get
        Set(value As Byte)
            mBsupE = value
            ' Bvesp becomes 1 only when BsupE is 3, and 0 for every other value.
            controTerra.Bvesp = Convert.ToByte(mBsupE = 3)
            CalcFattTemp()
        End Set
    End Property

    Public Property Orient As Integer
        Get
            Return mOrient
        End Get
        Set(value As Integer)
            mOrient = value
            CalcFattTemp()
        End Set
    End Property

    Public Property Tint As Double
        Get
            Return mTint
        End Get
        Set(value As Double)
            mTint = value
            CalcFattTemp()
        End Set
    End Property
    Public Property IndClass As Byte
        Get
            Return mIndClass
        End Get
        Set(value As Byte)
            mIndClass = value
            CalcFattTemp()
        End Set
    End Property
    Public Property G As Double
        Get
            Return mG
        End Get
        Set(value As Double)
            mG = value
            CalcFattTemp()
        End Set
    End Property
    Public Property RicAria As Double
        Get
            Return mRicAria
        End Get
        Set(value As Double)
            mRicAria = value
            CalcFattTemp()
        End Set
    End Property
    Public Property TipoCalcSup As Byte
        Get
            Return mTipoCalcSup
        End Get
        Set(value As Byte)
            mTipoCalcSup = value
            CalcFattTemp()
        End Set
    End Property
    Public Property Vol As Double
        Get
            Return mVol
        End Get
        Set(value As Double)
            mVol = value
            CalcFattTemp()
        End Set
    End Property
    Public Property PhiI As Double
        Get
            Return mPhiI
        End Get
        Set(value As Double)
            mPhiI = value
            CalcFattTemp()
        End Set
    End Property

    ''' <summary>
    ''' Passing Nothing leaves mClima unset, and every recalculation is skipped until Clima is
    ''' assigned.
    ''' </summary>
    Public Sub New(cli As ClsClima)
        If cli IsNot Nothing Then
            mClima = cli
        End If
    End Sub

    Public ReadOnly Property FrsiMax80 As Double
        Get
            Return mFrsiMax80
        End Get
    End Property
    Public ReadOnly Property FrsiMax100 As Double
        Get
            Return mFrsiMax100
        End Get
    End Property
    Public ReadOnly Property IndMese80 As Integer
        Get
            Return mIndMese80
        End Get
    End Property
    Public ReadOnly Property IndMese100 As Integer
        Get
            Return mIndMese100
        End Get
    End Property
    Public ReadOnly Property ResMin80 As Double
        Get
            Return mResMin80
        End Get
    End Property
    Public ReadOnly Property ResMin100 As Double
        Get
            Return mResMin100
        End Get
    End Property

    ''' <summary>
    ''' Default property, so obj(I) returns mPi(I).
    ''' </summary>
    Default Public ReadOnly Property Pi(Index As Integer) As Double
        Get
            Return mPi(Index)
        End Get
    End Property
    Public ReadOnly Property Pe(Index As Integer) As Double
        Get
            Return mPe(Index)
        End Get
    End Property
    Public ReadOnly Property URi(Index As Integer) As Double
        Get
            Return mURi(Index)
        End Get
    End Property
    Public ReadOnly Property URe(Index As Integer) As Double
        Get
            Return mURe(Index)
        End Get
    End Property
    ''' <summary>
    ''' Indoor vapour pressure the report prints in its p_i [Pa] column (ClsProg.ScriviClimaInt).
    ''' </summary>
    Public ReadOnly Property Urel(Index As Integer) As Double
        Get
            Return mPi(Index)
        End Get
    End Property
    Public ReadOnly Property Psat80(Index As Integer) As Double
        Get
            Return mPsat80(Index)
        End Get
    End Property
    Public ReadOnly Property Ti(Index As Integer) As Double
        Get
            Return mTi(Index)
        End Get
    End Property
    Public ReadOnly Property Te(Index As Integer) As Double
        Get
            Return mTe(Index)
        End Get
    End Property
    Public Property Bcc As Byte
        Get
            Return mBcc
        End Get
        Set(value As Byte)
            mBcc = value
            CalcFattTemp()
        End Set
    End Property
    Public ReadOnly Property TsupMin80(Index As Integer) As Double
        Get
            Return mTsupMin80(Index)
        End Get
    End Property
    Public ReadOnly Property TsupMin100(Index As Integer) As Double
        Get
            Return mTsupMin100(Index)
        End Get
    End Property
    Public ReadOnly Property FattTemp80(Index As Integer) As Double
        Get
            Return mFattTemp80(Index)
        End Get
    End Property
    Public ReadOnly Property FattTemp100(Index As Integer) As Double
        Get
            Return mFattTemp100(Index)
        End Get
    End Property

    ''' <summary>
    ''' Fills mTi first and then mTe. BsupE 0, 1 and 2 derive mTe from mTi, so the order matters.
    ''' </summary>
    Private Sub CalcTemp()
        'Prima le temperature interne
        If mTipoCalcSup = 1 OrElse mClima.IndNorma < 0 Then 'Calcolo alla Smith su tutto l'anno, non c'è intermittenza
            For I As Integer = 1 To 12
                mTi(I) = Math.Max(mTint, mClima.Mesi(I).Te)
            Next
        Else   '18°C o 20°C in funzione della stagione di riscaldamento
            For I As Integer = 1 To 12
                If mClima.Risc(I) > 0 Then
                    mTi(I) = 20
                Else
                    mTi(I) = Math.Max(18, mClima.Mesi(I).Te)
                End If
            Next
        End If
        ' Blend toward the outdoor value. For example, Te 0, Ti 20 and Btr 0.8 give 0 + 0.2·20 =
        ' 4.
        If mBsupI = 1 Then
            For I As Integer = 1 To 12
                mTi(I) = mClima.Mesi(I).Te + (1 - mBtr) * (mTi(I) - mClima.Mesi(I).Te)
            Next
        End If
        'Qui inizia la gestione delle molteplici opzioni 
        With controTerra
            ' There is no Case Else, so a BsupE outside 0 to 4 leaves mTe as the previous
            ' calculation left it.
            Select Case mBsupE
                Case 0
                    For I As Integer = 1 To 12
                        mTe(I) = mTi(I)
                    Next
                Case 1
                    For I As Integer = 1 To 12
                        mTe(I) = mClima.Mesi(I).Te + (1 - mBtr) * (mTi(I) - mClima.Mesi(I).Te)
                    Next
                Case 2
                    Dim TeTer(12) As Double
                    Dim Rinf As Double
                    For I As Integer = 1 To 12
                        TeTer(I) = mClima.TeTerra(I)
                    Next
                    ' Weighted mean of Ti and the ground temperature. For example, Up 0.5 and
                    ' Lambda 2 give Rinf 1, so Ti 20 and ground 10 give (10 + 10) / 1.5 ≈ 13.3.
                    ' When both weights are zero, the ground value is used directly, which avoids
                    ' dividing by zero.
                    Rinf = .Terra.Lambda / 2
                    For I As Integer = 1 To 12
                        If (mUp + Rinf = 0) Then
                            mTe(I) = TeTer(I)
                        Else
                            mTe(I) = (mTi(I) * mUp + TeTer(I) * Rinf) / (mUp + Rinf)
                        End If
                    Next
                Case 3
                    For I As Integer = 1 To 12
                        mTe(I) = mClima.Mesi(I).Te
                    Next
                Case 4
                    ' Bcc 2 takes precedence over orientation. Otherwise Orient 0 lowers every
                    ' month by 2 °C, and any other orientation uses the outdoor value as is.
                    If (mBcc = 2) Then
                        CaricaTeBZ()
                    ElseIf (mOrient = 0) Then
                        'Elaborazione del codice VB per il foglio elettronico poichè Tc è S
                        For I As Integer = 1 To 12
                            mTe(I) = mClima.Mesi(I).Te - 2 '°C
                        Next
                    Else
                        For I As Integer = 1 To 12
                            mTe(I) = mClima.Mesi(I).Te
                        Next
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Opens its own connection to datiClimatici.mdb and reads the comuniBZ row for mClima.ID. It
    ''' copies column ordinals 4 to 15 (I + 3) into mTe(1..12). With no matching row, mTe keeps its
    ''' previous values. A failure to open the connection propagates to the setter or Apri that
    ''' started the calculation.
    ''' </summary>
    Private Sub CaricaTeBZ()
        Dim CnnStr As String
        Dim bdZenvozo As New OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.OleDb, ZenvozoIO.percorsoAppl & "\DATI\datiClimatici.mdb", ZenvozoIO.psswd))
        bdZenvozo.Open()
        CnnStr = String.Format("SELECT * FROM comuniBZ WHERE ID={0}", mClima.ID)
        Dim cmd As New OleDbCommand(CnnStr, bdZenvozo)
        Dim dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            For I As Integer = 1 To 12
                mTe(I) = dr(I + 3)
            Next
        End If
        bdZenvozo.Close()
    End Sub

    ''' <summary>
    ''' Sets the outer pressures from the climate and then applies overrides, then sets the inner
    ''' pressures according to TipoCalcSup. It reads mTi and mTe, so it must run after CalcTemp.
    ''' </summary>
    Private Sub CalcPress()
        Dim DpLoc, Te, Pi As Double
        'Prima le pressioni esterne
        For I As Integer = 1 To 12
            mPe(I) = mClima.Mesi(I).Press
        Next
        ' Ground-facing walls take the saturation pressure at mTe. BsupE 4 with Orient 0 takes the
        ' month's Urel percentage of the saturation pressure at the lowered temperature.
        If mBsupE = 2 Then
            For I As Integer = 1 To 12
                mPe(I) = PressSat(mTe(I), 0)
            Next
        ElseIf mBsupE = 4 And mOrient = 0 Then
            For I As Integer = 1 To 12
                mPe(I) = mClima.Mesi(I).Urel / 100 * PressSat(mTe(I), 0)
            Next
        End If
        Select Case mTipoCalcSup
            Case 0
                For I As Integer = 1 To 12
                    ' For a ground-facing wall, case 0 interpolates on the climate's own Te and
                    ' pressure rather than the ground-adjusted mTe and mPe.
                    If mBsupE = 2 Then
                        Te = mClima.Mesi(I).Te
                        Pi = mClima.Mesi(I).Press
                    Else
                        Te = mTe(I)
                        Pi = mPe(I)
                    End If
                    ' Linear between the two limits. For class 3 (100, 810), Te 10 gives 100 +
                    ' 710·10/20 = 455; Te at or below 0 gives 810; Te above 20 gives 100.
                    If Te > 0 Then
                        If Te > 20 Then
                            DpLoc = DpRange.Item1
                        Else
                            DpLoc = DpRange.Item1 + (DpRange.Item2 - DpRange.Item1) * (20 - Te) / 20
                        End If
                    Else
                        DpLoc = DpRange.Item2
                    End If
                    mPi(I) = Pi + DpLoc
                Next
            Case 1
                'Calcolo Smith/Glaser della parete con umidità interna imposta
                Dim PiOld As Double
                ' PhiI percent of the saturation pressure at Ti, independent of the outer
                ' pressure. For example, PhiI 65 sets Pi to 0.65 times that saturation.
                For I As Integer = 1 To 12
                    PiOld = PressSat(mTi(I), 0)
                    mPi(I) = PiOld * mPhiI / 100
                Next
            Case 2
                'Calcolo Smith/Glaser della parete con produzione di vapore imposta
                Dim Ric As Double
                For I As Integer = 1 To 12
                    Dim Pe As Double
                    If mBsupE = 2 Then
                        Te = mClima.Mesi(I).Te
                        Pe = mClima.Mesi(I).Press
                    Else
                        Te = mTe(I)
                        Pe = mPe(I)
                    End If
                    Ric = mRicAria
                    ' With mNconst 0, the rate follows the temperature of the month instead of the
                    ' constant mRicAria.
                    If mNconst = 0 Then Ric = mRicAria0 + mRicAria1 * Te
                    ' For example, Ti 20, Te 0, G 0.25, Ric 0.5 and Vol 100 give 462·283·0.25/50 ≈
                    ' 654 added to Pe. A rate times volume of zero or less adds nothing.
                    If Ric * mVol > 0 Then
                        DpLoc = 462 * ((mTi(I) + Te) / 2 + 273) * mG / (Ric * mVol)
                        mPi(I) = Pe + DpLoc
                    Else
                        mPi(I) = Pe
                    End If
                Next
        End Select
        ' For a wall facing an interior space, the outer side takes the indoor pressure after Pi
        ' has been computed.
        If mBsupE = 0 Then
            For I As Integer = 1 To 12
                mPe(I) = mPi(I)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The ratios are capped at 1 but have no lower bound. ScriviRis shows them multiplied by 100.
    ''' </summary>
    Private Sub CalcUr()
        For I As Integer = 1 To 12
            mURi(I) = Math.Min(1, mPi(I) / PressSat(mTi(I), 0))
            mURe(I) = Math.Min(1, mPe(I) / PressSat(mTe(I), 0))
        Next
    End Sub
    Public Property Nconst As Byte
        Get
            Return mNconst
        End Get
        Set(value As Byte)
            mNconst = value
            CalcFattTemp()
        End Set
    End Property
    Public Property RicAria0 As Double
        Get
            Return mRicAria0
        End Get
        Set(value As Double)
            mRicAria0 = value
            CalcFattTemp()
        End Set
    End Property
    Public Property RicAria1 As Double
        Get
            Return mRicAria1
        End Get
        Set(value As Double)
            mRicAria1 = value
            CalcFattTemp()
        End Set
    End Property

    ''' <summary>
    ''' Runs the whole chain and then derives the per-month minima and factors, followed by the
    ''' worst month. Every setter and loader ends up here.
    ''' </summary>
    Private Sub CalcFattTemp()
        If mClima Is Nothing Then Exit Sub
        CalcTemp()
        CalcPress()
        CalcUr()
        For I As Integer = 1 To 12
            ' Psat80 is the pressure of which Pi is 80%, for example 1400 / 0.8 = 1750.
            mPsat80(I) = mPi(I) / 0.8
            ' With Bcc 1 or 2, fixed minima of 17 and 12.6 are used regardless of the pressures.
            If mBcc >= 1 Then
                mTsupMin80(I) = 17
                mTsupMin100(I) = 12.6
            Else
                mTsupMin80(I) = InvPressSat(mPsat80(I))
                mTsupMin100(I) = InvPressSat(mPi(I))
            End If
            ' When Ti equals Te there is no gradient. The value ±1000 only records whether the
            ' minimum lies above Ti; such months are skipped in the maximum search and ScriviRis
            ' shows them as "-".
            If mTi(I) - mTe(I) = 0 Then
                mFattTemp80(I) = If(mTsupMin80(I) > mTi(I), 1000, -1000)
                mFattTemp100(I) = If(mTsupMin100(I) > mTi(I), 1000, -1000)
            Else
                ' For example, TsupMin80 12, Te 0 and Ti 20 give (12 - 0) / 20 = 0.6.
                mFattTemp80(I) = (mTsupMin80(I) - mTe(I)) / (mTi(I) - mTe(I))
                mFattTemp100(I) = (mTsupMin100(I) - mTe(I)) / (mTi(I) - mTe(I))
            End If
        Next
        ' Picks the month with the lowest mTe and uses that month's factors as they are. Because
        ' the comparison is strict, ties keep the earliest month.
        If mBcc >= 1 Then
            'Viene usata la sola temperatura minima annuale
            Dim TsupMin As Double
            TsupMin = mTe(1)
            mIndMese80 = 1
            mIndMese100 = 1
            For I As Integer = 2 To 12
                If TsupMin > mTe(I) Then
                    TsupMin = mTe(I)
                    mIndMese80 = I
                    mIndMese100 = I
                End If
            Next
            mFrsiMax80 = mFattTemp80(mIndMese80)
            mFrsiMax100 = mFattTemp100(mIndMese100)
        Else
            'Vengono usati i fattori di temperatura calcolati annualmente
            mFrsiMax80 = 0
            ' The search starts from 0 and accepts only factors below 1 that are not the sentinel,
            ' so only a value strictly between 0 and 1 can be chosen. If none qualifies, the index
            ' stays 0 and FrsiMax stays 0, so ResMin equals mResInt.
            mFrsiMax100 = 0
            mIndMese80 = 0
            mIndMese100 = 0
            For I As Integer = 1 To 12
                If (mFattTemp80(I) > -1000 And mFattTemp80(I) < 1) Then
                    If mFrsiMax80 < mFattTemp80(I) Then
                        mFrsiMax80 = mFattTemp80(I)
                        mIndMese80 = I
                    End If
                End If
                If (mFattTemp100(I) > -1000 And mFattTemp100(I) < 1) Then
                    If mFrsiMax100 < mFattTemp100(I) Then
                        mFrsiMax100 = mFattTemp100(I)
                        mIndMese100 = I
                    End If
                End If
            Next
        End If
        ' For example, FrsiMax 0.6 gives 0.25 / 0.4 = 0.625.
        mResMin80 = mResInt / (1 - mFrsiMax80)
        mResMin100 = mResInt / (1 - mFrsiMax100)
    End Sub

    ''' <summary>
    ''' Writes months 1 to 12 into grid rows 0 to 11, columns 0 to 12, so the grid needs at least
    ''' that many rows and columns. Returns True when any shown factor is 1 or more, and marks those
    ''' cells red with "*".
    ''' </summary>
    Public Function ScriviRis(ByRef grd As DataGridView) As Boolean
        ScriviRis = False
        With grd
            For I As Integer = 1 To 12
                Dim RowI = .Rows(I - 1)
                RowI.Cells(0).Value = mTe(I).ToString("0.0")
                RowI.Cells(1).Value = mPe(I).ToString("0")
                RowI.Cells(2).Value = (100 * mURe(I)).ToString("0.0")
                RowI.Cells(3).Value = UmidAss(mPe(I)).ToString("0.0")
                RowI.Cells(4).Value = mTi(I).ToString("0.0")
                RowI.Cells(5).Value = mPi(I).ToString("0")
                RowI.Cells(6).Value = (100 * mURi(I)).ToString("0.0")
                RowI.Cells(7).Value = UmidAss(mPi(I)).ToString("0.0")
                RowI.Cells(8).Value = mPsat80(I).ToString("0")
                RowI.Cells(9).Value = mTsupMin80(I).ToString("0.0")
                RowI.Cells(10).Value = mTsupMin100(I).ToString("0.0")
                If (mFattTemp80(I) > -1000 And mFattTemp80(I) < 1000) Then
                    RowI.Cells(11).Value = mFattTemp80(I).ToString("0.000")
                    If mFattTemp80(I) >= 1 Then
                        RowI.Cells(11).Style.ForeColor = Color.Red
                        RowI.Cells(11).Value = RowI.Cells(11).Value.ToString & "*"
                        ScriviRis = True
                    Else
                        RowI.Cells(11).Style.ForeColor = Color.Black
                    End If
                Else
                    RowI.Cells(11).Value = "-"
                End If
                If (mFattTemp100(I) > -1000 And mFattTemp100(I) < 1000) Then
                    RowI.Cells(12).Value = mFattTemp100(I).ToString("0.000")
                    If mFattTemp100(I) >= 1 Then
                        RowI.Cells(12).Style.ForeColor = Color.Red
                        RowI.Cells(12).Value = RowI.Cells(12).Value.ToString & "*"
                        ScriviRis = True
                    Else
                        RowI.Cells(12).Style.ForeColor = Color.Black
                    End If
                Else
                    RowI.Cells(12).Value = "-"
                End If
            Next
            ' Every cell is first reset to white and then the chosen months are highlighted. The
            ' 80 month is painted after the 100 month, so a shared row ends up yellow. A month
            ' index of 0 highlights nothing.
            For J = 0 To 12
                For I As Integer = 1 To 12
                    .Rows(I - 1).Cells(J).Style.BackColor = Color.White
                Next
                If IndMese100 > 0 Then .Rows(mIndMese100 - 1).Cells(J).Style.BackColor = Color.LemonChiffon
                If IndMese80 > 0 Then .Rows(mIndMese80 - 1).Cells(J).Style.BackColor = Color.Yellow
            Next
        End With
        grd.CurrentCell = Nothing
    End Function

    ''' <summary>
    ''' With ID 0 the whole table is queried and only the first row is used. If the query fails, the
    ''' method returns with all state unchanged.
    ''' </summary>
    Public Sub Apri(cnn As SQLiteConnection, Optional ID As Integer = 0)
        Dim strSQL As String = "SELECT * FROM condInt"
        If ID <> 0 Then
            strSQL &= String.Format(" WHERE IDpar={0}", ID)
        End If
        Dim cmd As New SQLiteCommand(strSQL, cnn)
        Dim dr As SQLiteDataReader

        Try
            dr = cmd.ExecuteReader
        Catch
            Exit Sub
        End Try

        ' The reader overload writes fields directly, and the recalculation follows on the next
        ' line.
        dr.Read()
        Apri(dr)
        dr.Close()
        CalcFattTemp()
        ' controTerra is loaded only for BsupE 2 or 3, and the calculation is run again because
        ' the ground case reads controTerra.Terra.
        If mBsupE = 2 Or mBsupE = 3 Then
            controTerra.Apri(cnn, ID, 0)
            CalcFattTemp()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the SQLite overload, over OleDb.
    ''' </summary>
    Public Sub Apri(cnn As OleDbConnection, Optional ID As Integer = 0)
        Dim strSQL As String = "SELECT * FROM condInt"
        If ID <> 0 Then
            strSQL &= String.Format(" WHERE IDpar={0}", ID)
        End If
        Dim cmd As New OleDbCommand(strSQL, cnn)
        Dim dr As OleDbDataReader

        Try
            dr = cmd.ExecuteReader
        Catch

            Exit Sub
        End Try
        dr.Read()
        Apri(dr)
        dr.Close()
        CalcFattTemp()
        If mBsupE = 2 Or mBsupE = 3 Then
            controTerra.Apri(cnn, ID, 0)
            CalcFattTemp()
        End If
    End Sub

    ''' <summary>
    ''' Fields are assigned directly, bypassing the setters, so there is no recalculation per field.
    ''' mTipoAmbNrisc is set as a field, so the stored btr is not replaced by the table value. In
    ''' the first block, a failing column stops the block: earlier fields are kept and later ones
    ''' keep their old values.
    ''' </summary>
    Public Sub Apri(ByVal DR As IDataReader)
        Try
            mTipoCalcSup = DR("tipoCondInt")
            mIndClass = DR("indClass")
            mTint = DR("Tint")
            mPhiI = DR("PhiI")
            mG = DR("prodVap")
            mVol = DR("vol")
            mNconst = DR("nCost")
            mRicAria = DR("ricAria")
            mRicAria0 = DR("ricAria0")
            mRicAria1 = DR("ricAria1")
            mTipoAmbNrisc = DR("tipoAmbNrisc")
            mBtr = DR("btr")
            bDefault = DR("bDefault")
        Catch
        End Try
        Try
            ' Rows without Bcc leave the current value unchanged.
            mBcc = DR("Bcc")
        Catch
        End Try
        Try
            ' Assigned through the property, so Bvesp is updated and a recalculation runs. On
            ' failure the field falls back to 4.
            BsupE = DR("bSupE")
        Catch
            mBsupE = 4
        End Try
        Try
            mBsupI = DR("bSupI")
        Catch
            mBsupI = 0
        End Try
        CalcFattTemp()
    End Sub

    ''' <summary>
    ''' Inserts one condInt row keyed by IDpar, outside any transaction. For BsupE 2 or 3 it also
    ''' saves controTerra under the same ID, mirroring Apri.
    ''' </summary>
    Public Sub Salva(cnn As OleDbConnection, ID As Integer)
        Dim strSQL As String = "INSERT INTO condInt (IDpar, bDefault, tipoCondInt, indClass, Tint, PhiI, prodVap, vol, nCost, ricAria, ricAria0, ricAria1, tipoAmbNrisc, btr, bSupE, bSupI, Bcc)" &
            " VALUES (@IDpar, @bDefault, @tipoCondInt, @indClass, @Tint, @PhiI, @prodVap, @vol, @nCost, @ricAria, @ricAria0, @ricAria1, @tipoAmbNrisc, @btr, @bSupE, @bSupI, @Bcc)"
        Using cmd As New OleDbCommand(strSQL, cnn)
            With cmd.Parameters
                .AddWithValue("@IDpar", ID)
                .AddWithValue("@bDefault", bDefault)
                .AddWithValue("@tipoCondInt", mTipoCalcSup)
                .AddWithValue("@indClass", mIndClass)
                .AddWithValue("@Tint", mTint)
                .AddWithValue("@PhiI", mPhiI)
                .AddWithValue("@prodVap", mG)
                .AddWithValue("@vol", mVol)
                .AddWithValue("@nCost", mNconst)
                .AddWithValue("@ricAria", mRicAria)
                .AddWithValue("@ricAria0", mRicAria0)
                .AddWithValue("@ricAria1", mRicAria1)
                .AddWithValue("@tipoAmbNrisc", mTipoAmbNrisc)
                .AddWithValue("@btr", mBtr)
                .AddWithValue("@bSupE", mBsupE)
                .AddWithValue("@bSupI", mBsupI)
                .AddWithValue("@Bcc", mBcc)
            End With
            cmd.ExecuteNonQuery()
        End Using
        If mBsupE = 2 Or mBsupE = 3 Then
            controTerra.Salva(cnn, ID, 0)
        End If
    End Sub

End Class
