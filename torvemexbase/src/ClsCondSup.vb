''' <summary>
''' Computes, for months 1 to 12, the indoor and outer-side temperatures and vapour pressures, the
''' relative humidities, the minimum surface temperatures for the 80% and 100% cases, and the
''' temperature factors, then the worst month and the minimum resistance. Changing any input
''' property recomputes everything through CalcFattTemp, so the arrays track the settings as long as
''' Clima is set.
''' </summary>
Public Class ClsCondSup
    ''' <summary>
    ''' Not used in the calculation; it is only read from and written to the condInt row.
    ''' </summary>
    Public bDefault As Byte = 1
    Private mTipoCalcSup As Byte = 0
    Private mBcc As Byte = 0
    Private ReadOnly mResInt As Double = 0.25 'resistenza interna convenzionale


    Private mIndClass As Byte = 3
    Private mPhiI As Double = 65
    Private mG As Double = 0.25
    Private mRicAria As Double = 0.3
    Private mVol As Double = 0
    Private mRicAria0 As Double = 0.2
    Private mRicAria1 As Double = 0.04
    Private mNconst As Byte = 1

    ''' <summary>
    ''' Month arrays are sized 0 to 12 and used from index 1; index 0 stays unused.
    ''' </summary>
    Private ReadOnly mPi(12) As Double
    Private ReadOnly mPe(12) As Double

    Private ReadOnly mTi(12) As Double
    Private ReadOnly mTe(12) As Double

    Private mTint As Double = 20
    Private ReadOnly mURi(12) As Double
    Private ReadOnly mURe(12) As Double
    Private ReadOnly mPsat80(12) As Double
    Private ReadOnly mTsupMin80(12) As Double
    Private ReadOnly mTsupMin100(12) As Double
    Private ReadOnly mFattTemp80(12) As Double
    Private ReadOnly mFattTemp100(12) As Double
    ''' <summary>
    ''' Index of the month that sets FrsiMax; 0 means no month qualified.
    ''' </summary>
    Private mIndMese80 As Integer
    Private mFrsiMax80 As Double
    Private mResMin80 As Double
    Private mIndMese100 As Integer
    Private mFrsiMax100 As Double
    Private mResMin100 As Double

    Private mBtr As Double
    Private mTipoAmbNrisc As Byte

    Private mBsupI As Byte = 0
    Private mBsupE As Byte = 4
    Private mOrient As Integer = 1
    Private mUp As Double

    Public controTerra As New ClsTerra(0)

    ''' <summary>
    ''' Maps IndClass to the vapour pressure excess range used by the norma calculation. The first
    ''' value applies at outer temperatures above 20, the second at 0 or below.
    ''' </summary>
    Private ReadOnly ClassiDp As New Dictionary(Of Integer, (Integer, Integer)) From {{1, (100, 270)}, {2, (100, 640)}, {3, (100, 810)}, {4, (100, 1080)}, {5, (200, 1360)}}
    Public ReadOnly Property DpRange As (Integer, Integer)
        Get
            ' Any class outside 1 to 5 yields (0, 0), so the norma case then adds no excess
            ' pressure.
            If ClassiDp.ContainsKey(mIndClass) Then
                Return ClassiDp(mIndClass)
            Else
                Return (0, 0)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reads the shared Prog.Clima, so every instance uses the same climate data. Changing it does
    ''' not recompute this object until a setter or Apri runs.
    ''' </summary>
    Public ReadOnly Property Clima As ClsClima
        Get
            Return Prog.Clima
        End Get
    End Property
    ''' <summary>
    ''' Copies the input fields and a clone of controTerra, then rebuilds the month arrays with
    ''' CalcFattTemp instead of copying them.
    ''' </summary>
    Public Function Clone() As ClsCondSup
        Dim cnd = New ClsCondSup With {.mBcc = mBcc, .mTipoCalcSup = mTipoCalcSup, .mIndClass = mIndClass, .mTint = mTint, .mPhiI = mPhiI, .mG = mG, .mVol = mVol, .mNconst = mNconst, .mRicAria = mRicAria, .mRicAria0 = mRicAria0, .mRicAria1 = mRicAria1, .mBsupI = mBsupI, .mBsupE = mBsupE, .mOrient = mOrient, .mUp = mUp, .mBtr = mBtr, .mTipoAmbNrisc = mTipoAmbNrisc, .controTerra = controTerra.Clone()}
        cnd.CalcFattTemp()
        Return cnd
    End Function
    Public Property Up As Double
        Get
            Return mUp
        End Get
        Set(value As Double)
            mUp = value
            CalcFattTemp()
        End Set
    End Property
    Public Property TipoAmbNrisc() As Byte
        Get
            Return mTipoAmbNrisc
        End Get
        Set(value As Byte)
            ' Only an actual change reloads btr, so setting the same type again keeps a btr
            ' entered by hand.
            If mTipoAmbNrisc <> value Then
                mTipoAmbNrisc = value
                ' Types 1 to Btr.Length map to ZenvozoCostanti.Btr(type - 1), so type 2 reads
                ' element 1; 0 or out of range gives btr 0. Assigning through the Btr property
                ' triggers the recompute.
                If mTipoAmbNrisc > 0 AndAlso mTipoAmbNrisc < ZenvozoCostanti.Btr.Length + 1 Then
                    btr = ZenvozoCostanti.Btr(mTipoAmbNrisc - 1)
                Else
                    btr = 0
                End If
            End If
        End Set
    End Property
    Public Property Btr() As Double
        Get
            Return mBtr
        End Get
        Set(value As Double)
            mBtr = value
            CalcFattTemp()
        End Set
    End Property
    Public Property BsupI() As Byte
        Get
            Return mBsupI
        End Get
        Set(value As Byte)
            mBsupI = value
            CalcFattTemp()
        End Set
    End Property

    Public Property BsupE() As Byte
        Get
            Return mBsupE
        End Get
        Set(value As Byte)
            mBsupE = value
            ' Keeps the ground object's Bvesp at 1 only when the outer side is type 3, and 0
            ' otherwise.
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
    ''' Default indexed property, so indexing an instance directly as obj(i) returns the indoor
    ''' vapour pressure of month i.
    ''' </summary>
    Default ReadOnly Property Pi(Index As Integer) As Double
        Get
            Return mPi(Index)
        End Get
    End Property

    ReadOnly Property Pe(Index As Integer) As Double
        Get
            Return mPe(Index)
        End Get
    End Property

    ReadOnly Property URi(Index As Integer) As Double
        Get
            Return mURi(Index)
        End Get
    End Property

    ReadOnly Property URe(Index As Integer) As Double
        Get
            Return mURe(Index)
        End Get
    End Property

    ReadOnly Property Psat80(Index As Integer) As Double
        Get
            Return mPsat80(Index)
        End Get
    End Property


    ReadOnly Property Ti(Index As Integer) As Double
        Get
            Return mTi(Index)
        End Get
    End Property

    ReadOnly Property Te(Index As Integer) As Double
        Get
            Return mTe(Index)
        End Get
    End Property

    Property Bcc As Byte
        Get
            Return (mBcc)
        End Get
        Set(value As Byte)
            mBcc = value
            CalcFattTemp()
        End Set
    End Property

    ReadOnly Property TsupMin80(Index As Integer) As Double
        Get
            Return (mTsupMin80(Index))
        End Get
    End Property

    ReadOnly Property TsupMin100(Index As Integer) As Double
        Get
            Return (mTsupMin100(Index))
        End Get
    End Property

    ReadOnly Property FattTemp80(Index As Integer) As Double
        Get
            Return (mFattTemp80(Index))
        End Get
    End Property

    ReadOnly Property FattTemp100(Index As Integer) As Double
        Get
            Return (mFattTemp100(Index))
        End Get
    End Property


    ''' <summary>
    ''' Fills mTi, then derives mTe from it according to mBsupE. CalcPress and the condensation step
    ''' depend on both, so this must run first.
    ''' </summary>
    Private Sub CalcTemp()
        Dim i As Integer
        If (mTipoCalcSup = 1 OrElse Clima.IndNorma < 0) Then
            For i = 1 To 12
                mTi(i) = Math.Max(mTint, Clima.Mesi(i).Te)
            Next
        Else
            ' Heated months (Risc > 0) use 20; other months use the outdoor temperature, but not
            ' below 18.
            For i = 1 To 12
                mTi(i) = If((Clima.Risc(i) > 0), 20, Math.Max(18, Clima.Mesi(i).Te))
            Next
        End If

        If (mBsupI = 1) Then
            'condominio
            For i = 1 To 12
                ' Pulls the indoor temperature toward outdoors by btr: with outdoor 0, Ti 20 and
                ' btr 0.4 the result is 0 + 0.6 × 20 = 12.
                mTi(i) = (Clima.Mesi(i).Te + (1 - mBtr) * (mTi(i) - (Clima.Mesi(i).Te)))
            Next
        End If

        Select Case (mBsupE)
            Case 0
                ' The outer side equals the indoor side, so the temperature difference is zero and
                ' the factors take the ±1000 values.
                For i = 1 To 12 : mTe(i) = mTi(i) : Next
            Case 1
                For i = 1 To 12
                    mTe(i) = (Clima.Mesi(i).Te) + (1 - mBtr) * (mTi(i) - (Clima.Mesi(i).Te))
                Next

            Case 2  'controterra
                Dim t(12) As Double
                For i = 1 To 12
                    t(i) = Clima.TeTerra(i)
                Next

                ' Weighted average of the indoor and ground temperatures, with weights Up and half
                ' the soil lambda. For example, Up 0.5, lambda 2, Ti 20 and ground 8 give (10 + 8)
                ' / 1.5 = 12. When the weights sum to zero, the ground temperature is used alone.
                Dim UrTerr As Double = controTerra.Terra.Lambda / 2
                For i = 1 To 12
                    If mUp + urTerr = 0 Then
                        mTe(i) = t(i)
                    Else
                        mTe(i) = (mTi(i) * mUp + t(i) * urTerr) / (mUp + urTerr)
                    End If
                Next
            Case 3 'zona climatica
                For i = 1 To 12
                    mTe(i) = (Clima.Mesi(i).Te)
                Next

            Case 4
                ' Bcc 2 reads the month temperatures from the database; otherwise orientation 0
                ' lowers the climate temperature by 2.
                If mBcc = 2 Then
                    'dbZoneClimatiche
                    CaricaTeBZ()
                Else
                    If mOrient = 0 Then
                        For i = 1 To 12
                            mTe(i) = Clima.Mesi(i).Te - 2
                        Next
                    Else
                        For i = 1 To 12
                            mTe(i) = Clima.Mesi(i).Te
                        Next
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Reads the comuniBZ row whose ID is Clima.ID and takes columns at ordinals 4 to 15 (i + 3) as
    ''' months 1 to 12. With no such row, mTe keeps its earlier values.
    ''' </summary>
    Private Sub CaricaTeBZ()

        Using cnn = New OleDb.OleDbConnection(StringaConn(TipoConn.OleDb, percorsoAppl & "\DATI\datiClimatici.mdb", psswd))
            cnn.Open()
            Dim myComm = New OleDb.OleDbCommand(String.Format("SELECT * FROM comuniBZ WHERE ID={0}", Clima.ID), cnn)
            Dim myReader = myComm.ExecuteReader

            If myReader.HasRows Then
                myReader.Read()
                For i = 1 To 12
                    mTe(i) = CDbl(myReader(i + 3))
                Next
            End If

            cnn.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Fills mPe and mPi from mTe and mTi, so CalcTemp must have run before it.
    ''' </summary>
    Private Sub CalcPress()
        'pressioni
        Dim psat As Double, dP As Double
        Dim i As Integer

        'iniz a temp estern
        For i = 1 To 12 : mPe(i) = Clima.Mesi(i).Press : Next

        ' A ground side (2) is taken as saturated at its temperature. Outer side 4 with
        ' orientation 0 applies the climate relative humidity to the saturation pressure at mTe.
        If mBsupE = 2 Then
            For i = 1 To 12 : mPe(i) = PressSat(mTe(i), 0) : Next
        ElseIf mBsupE = 4 And mOrient = 0 Then
            For i = 1 To 12 : mPe(i) = Clima.Mesi(i).Urel / 100 * PressSat(mTe(i), 0) : Next
        End If

        Select Case (mTipoCalcSup)
            Case 0 'norma
                For i = 1 To 12
                    Dim Te = mTe(i), Pext As Double
                    Pext = mPe(i)
                    ' For ground contact, the excess is based on the outdoor climate temperature
                    ' and pressure, not on the ground values in mTe and mPe.
                    If mBsupE = 2 Then 'controterra
                        Te = (Clima.Mesi(i).Te)
                        Pext = Clima.Mesi(i).Press
                    End If
                    ' Linear interpolation across the class range. For class 3 (100, 810) and Te
                    ' 10, dP = 100 + 710 × 10 / 20 = 455; Te of 0 or below gives 810, and above 20
                    ' gives 100.
                    If Te > 0 Then
                        If Te > 20 Then
                            dP = DpRange.Item1
                        Else
                            dP = DpRange.Item1 + (DpRange.Item2 - DpRange.Item1) * (20 - Te) / 20
                        End If
                    Else
                        dP = DpRange.Item2
                    End If
                    mPi(i) = (Pext + dP)
                Next

            Case 1 'Umidità controllata
                For i = 1 To 12
                    psat = PressSat(mTi(i), 0)
                    ' Indoor pressure is PhiI percent of saturation at Ti, so PhiI 65 gives 0.65 ×
                    ' PressSat(Ti).
                    mPi(i) = (psat * mPhiI / 100)
                Next
            Case 2 'calcolo
                Dim ricariaaria As Double = mRicAria
                For i = 1 To 12
                    Dim Te = mTe(i), Pext As Double
                    Pext = mPe(i)
                    If mBsupE = 2 Then 'controterra
                        Te = (Clima.Mesi(i).Te)
                        Pext = Clima.Mesi(i).Press
                    End If
                    ' With Nconst 0, the air change rate varies with temperature: 0.2 + 0.04 × 10
                    ' = 0.6 at Te 10.
                    If mNconst = 0 Then
                        RicariaAria = mRicAria0 + mRicAria1 * Te
                    End If
                    ' Excess pressure from vapour production over the ventilated volume. Ti 20, Te
                    ' 0, G 0.25, rate 0.5 and Vol 100 give 462 × 283 × 0.25 / 50 ≈ 653.7. A zero
                    ' or negative rate or volume gives no excess instead of a division by zero.
                    If ricariaaria * mVol > 0 Then
                        dP = (462 * ((mTi(i) + Te) / 2 + 273) * (mG) / (ricariaaria * mVol))
                    Else
                        dP = 0
                    End If

                    mPi(i) = (Pext + dP)
                Next
        End Select

        'temp Pext -> Ti+1
        If mBsupE = 0 Then
            ' For outer side 0 the external pressure is set to the indoor one, mirroring the
            ' temperature copy in CalcTemp.
            For i = 1 To 12 : mPe(i) = mPi(i) : Next
        End If
    End Sub
    Private Sub CalcUr()
        For i = 1 To 12
            ' Ratios are fractions capped at 1; ScriviRis multiplies them by 100 for display.
            mURi(i) = Math.Min(1, mPi(i) / PressSat(mTi(i), 0))
            mURe(i) = Math.Min(1, mPe(i) / PressSat(mTe(i), 0))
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
    ''' Runs temperatures, pressures and humidities in that order, then computes per month the
    ''' minimum surface temperatures and factors, and finally the worst month and the minimum
    ''' resistances. Without Clima it returns at once and leaves every array as it was.
    ''' </summary>
    Private Sub CalcFattTemp()


        'tempse
        If (Clima Is Nothing) Then Exit Sub

        CalcTemp()

        'pressioni
        CalcPress()

        'umidità relative
        CalcUr()

        Dim i As Integer
        'condens

        For i = 1 To 12
            ' Saturation pressure at which the indoor vapour pressure would be 80% relative
            ' humidity; Pi 1400 gives 1750.
            mPsat80(i) = (mPi(i) / 0.8)
            ' Bcc 1 or more uses fixed minimum surface temperatures instead of inverting the
            ' saturation curve.
            If mBcc >= 1 Then
                mTsupMin80(i) = 17.0
                mTsupMin100(i) = (17.0 - 4.4)
            Else
                mTsupMin80(i) = (InvPressSat(mPsat80(i)))
                mTsupMin100(i) = (InvPressSat(mPi(i)))
            End If

            ' A zero difference would divide by zero, so the factor becomes 1000 when the required
            ' surface temperature exceeds Ti and -1000 otherwise. Later steps treat these values
            ' as markers.
            If (mTi(i) - mTe(i)) = 0 Then
                mFattTemp80(i) = If((mTsupMin80(i) > mTi(i)), 1000, -1000)
                mFattTemp100(i) = If((mTsupMin100(i) > mTi(i)), 1000, -1000)
            Else
                ' Factor = (Tsup - Te) / (Ti - Te), so Ti 20, Te 0 and Tsup 12 give 0.6.
                mFattTemp80(i) = (mTsupMin80(i) - mTe(i)) / (mTi(i) - mTe(i))
                mFattTemp100(i) = (mTsupMin100(i) - mTe(i)) / (mTi(i) - mTe(i))
            End If
        Next


        ' With Bcc set, the worst month is the coldest outer month, taking the first one on ties,
        ' and its factors are used unfiltered.
        If (mBcc >= 1) Then
            Dim te As Double
            te = (mTe(1))
            mIndMese80 = 1
            mIndMese100 = 1
            For i = 2 To 12
                If te > (mTe(i)) Then
                    te = (mTe(i))
                    mIndMese80 = i
                    mIndMese100 = i
                End If
            Next
            mFrsiMax80 = (mFattTemp80(mIndMese80))
            mFrsiMax100 = (mFattTemp100(mIndMese100))

        Else
            mFrsiMax80 = 0
            mFrsiMax100 = 0
            mIndMese80 = 0
            mIndMese100 = 0
            ' Otherwise the largest factor below 1 is chosen. Starting from 0 means only positive
            ' factors count, and -1000 markers are skipped. When no month qualifies, both index
            ' and factor stay 0.
            For i = 1 To 12
                If (mFattTemp80(i) > -1000 And mFattTemp80(i) < 1) Then
                    If (mFrsiMax80 < mFattTemp80(i)) Then
                        mFrsiMax80 = (mFattTemp80(i))
                        mIndMese80 = i
                    End If
                End If
                If (mFattTemp100(i) > -1000 And mFattTemp100(i) < 1) Then
                    If (mFrsiMax100 < mFattTemp100(i)) Then
                        mFrsiMax100 = (mFattTemp100(i))
                        mIndMese100 = i
                    End If
                End If
            Next

        End If

        ' Minimum resistance = 0.25 / (1 - FrsiMax): a factor of 0.6 gives 0.625, and a factor of
        ' 0 gives 0.25.
        mResMin80 = (mResInt / (1 - mFrsiMax80))
        mResMin100 = (mResInt / (1 - mFrsiMax100))
    End Sub

    ''' <summary>
    ''' Writes the months into the first 12 rows and 13 columns of the grid, which must already
    ''' exist. Returns True when any month's factor is 1 or more.
    ''' </summary>
    Public Function ScriviRis(ByVal grd As DataGridView) As Boolean

        Dim rit As Boolean = False

        With grd
            For i = 1 To 12
                With .Rows(i - 1)
                    .Cells(0).Value = CStr(mTe(i).ToString("0.0"))
                    .Cells(1).Value = CStr(mPe(i).ToString("0"))
                    .Cells(2).Value = CStr((100 * mURe(i)).ToString("0.0"))
                    .Cells(3).Value = CStr((UmidAss(mPe(i))).ToString("0.0"))
                    .Cells(4).Value = CStr(mTi(i).ToString("0.0"))
                    .Cells(5).Value = CStr(mPi(i).ToString("0"))
                    .Cells(6).Value = CStr((100 * mURi(i)).ToString("0.0"))
                    .Cells(7).Value = CStr((UmidAss(mPi(i))).ToString("0.0"))
                    .Cells(8).Value = CStr(mPsat80(i).ToString("0"))
                    .Cells(9).Value = CStr(mTsupMin80(i).ToString("0.0"))
                    .Cells(10).Value = CStr(mTsupMin100(i).ToString("0.0"))
                    ' Markers of ±1000 are shown as "-"; factors of 1 or more are printed red with
                    ' a trailing "*".
                    If (mFattTemp80(i) > -1000 And mFattTemp80(i) < 1000) Then
                        .Cells(11).Value = CStr(mFattTemp80(i).ToString("0.000"))
                        If (mFattTemp80(i) >= 1) Then
                            .Cells(11).Style.ForeColor = Color.Red
                            .Cells(11).Value = .Cells(11).Value.ToString + "*"
                            rit = True
                        Else
                            .Cells(11).Style.ForeColor = Color.Black
                        End If
                    Else
                        .Cells(11).Value = CStr("-")
                    End If
                    If (mFattTemp100(i) > -1000 And mFattTemp100(i) < 1000) Then
                        .Cells(12).Value = CStr(mFattTemp100(i).ToString("0.000"))
                        If (mFattTemp100(i) >= 1) Then
                            .Cells(12).Style.ForeColor = Color.Red
                            .Cells(12).Value = .Cells(12).Value.ToString + "*"
                            rit = True
                        Else
                            .Cells(12).Style.ForeColor = Color.Black
                        End If
                    Else
                        .Cells(12).Value = CStr("-")
                    End If

                End With
            Next

            ' Every row is reset to white, then the 100% month and the 80% month are tinted. When
            ' both are the same month, yellow wins because it is applied last.
            For j = 0 To 12
                For i = 1 To 12
                    .Rows(i - 1).Cells(j).Style.BackColor = Color.White
                Next
                If IndMese100 > 0 Then .Rows(mIndMese100 - 1).Cells(j).Style.BackColor = Color.LemonChiffon
                If IndMese80 > 0 Then .Rows(mIndMese80 - 1).Cells(j).Style.BackColor = Color.Yellow
            Next
        End With

        ' Clearing the current cell leaves no cell shown as selected.
        grd.CurrentCell = Nothing

        ScriviRis = rit
    End Function

    ''' <summary>
    ''' With ID 0 the first row of the whole table is loaded; otherwise the first row whose IDpar
    ''' equals ID. If the query fails, the current settings are kept.
    ''' </summary>
    Sub Apri(ByVal cnn As SQLite.SQLiteConnection, Optional ID As Integer = 0)
        Dim myComm As SQLite.SQLiteCommand

        Dim comm As String = "SELECT * FROM condInt"
        If ID <> 0 Then
            comm += String.Format(" WHERE IDpar={0}", ID)
        End If
        myComm = New SQLite.SQLiteCommand(comm, cnn)

        Dim myReader As SQLite.SQLiteDataReader
        Try
            myReader = myComm.ExecuteReader()
        Catch
            Exit Sub
        End Try
        myReader.Read()
        Apri(myReader)

        myReader.Close()

        CalcFattTemp()

        ' Ground data is loaded only for outer side 2 or 3, matching what Salva writes.
        If mBsupE = 2 OrElse mBsupE = 3 Then
            controTerra.Apri(cnn, ID, 0)
            CalcFattTemp()
        End If
    End Sub

    ''' <summary>
    ''' Same as the SQLite overload, but over OLE DB.
    ''' </summary>
    Sub Apri(ByVal cnn As OleDb.OleDbConnection, Optional ID As Integer = 0)
        Dim myComm As OleDb.OleDbCommand

        Dim comm As String = "SELECT * FROM condInt"
        If ID <> 0 Then
            comm += String.Format(" WHERE IDpar={0}", ID)
        End If
        myComm = New OleDb.OleDbCommand(comm, cnn)

        Dim myReader As OleDb.OleDbDataReader
        Try
            myReader = myComm.ExecuteReader()
        Catch
            Exit Sub
        End Try
        myReader.Read()
        Apri(myReader)

        myReader.Close()

        CalcFattTemp()

        If mBsupE = 2 OrElse mBsupE = 3 Then
            controTerra.Apri(cnn, ID, 0)
            CalcFattTemp()
        End If
    End Sub


    ''' <summary>
    ''' Copies the columns straight into the fields, bypassing the setters, and recomputes once at
    ''' the end.
    ''' </summary>
    Sub Apri(DR As IDataReader)
        ' If any column in this block is missing or cannot be converted, the remaining ones are
        ' skipped and keep their previous values.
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
        ' Separate blocks let rows that lack the later columns still load: Bcc keeps its value,
        ' the outer side defaults to 4 and the inner side to 0.
        Try
            mBcc = DR("Bcc")
        Catch

        End Try
        Try
            ' Assigned through the property so controTerra.Bvesp stays in step; the fallback sets
            ' the field directly.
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
    ''' Always inserts a new condInt row linked to ID through IDpar. Parameters are bound by
    ''' position, so their order must match the column list.
    ''' </summary>
    Sub Salva(ByVal cnn As OleDb.OleDbConnection, ID As Integer)
        Dim Fields = "INSERT INTO condInt (IDpar, bDefault, tipoCondInt, indClass, Tint, PhiI, prodVap, vol, nCost, ricAria, ricAria0, ricAria1, tipoAmbNrisc, btr, bSupE, bSupI, Bcc) VALUES (@IDpar, @bDefault, @tipoCondInt, @indClass, @Tint, @PhiI, @prodVap, @vol, @nCost, @ricAria, @ricAria0, @ricAria1, @tipoAmbNrisc, @btr, @bSupE, @bSupI, @Bcc)"
        Using myComm As New OleDb.OleDbCommand(Fields, cnn)

            With myComm.Parameters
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

            myComm.ExecuteNonQuery()
        End Using

        ' Ground data is written only for outer side 2 or 3, mirroring Apri.
        If mBsupE = 2 OrElse mBsupE = 3 Then
            controTerra.Salva(cnn, ID, 0)
        End If
    End Sub
End Class
