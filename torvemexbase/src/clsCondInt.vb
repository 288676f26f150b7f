''' <summary>
''' Classe per la definizione delle condizioni interne
''' </summary>
''' <remarks></remarks>
Public Class ClsCondInt
    ''' <summary>
    ''' The declared values are 0 and 1, but Temp and Press also handle 2 and 3. IndClass picks its
    ''' table only by whether this field is 0.
    ''' </summary>
    Private mTipoCondInt As Byte    '0=estiva / 1=Invernale
    Private mResInt As Double = 0.25
    Private mValMin As Double
    Private mValMax As Double
    Private mIndClass As Byte = 3
    Private mUrFix As Double = 0.65
    Private mTfix As Double = 20
    ''' <summary>
    ''' [kg/h] Portata umidità esterna per metro quadro
    ''' </summary>
    ''' <remarks>Usuale 0.25</remarks>
    Private mG As Double = 0.25
    ''' <summary>
    ''' [1/h] Ricambi Volorari Aria al'ora
    ''' </summary>
    Private mRicAria As Double = 0.3
    Private mVol As Double = 0

    ''' <summary>
    ''' Assigns the default class through the setter so the constructor fills mValMin and mValMax.
    ''' At that point the type is 0, so class 3 gives 100 and 810.
    ''' </summary>
    Public Sub New()
        IndClass = mIndClass
    End Sub

    Public Property Tfix() As Double
        Get
            Tfix = mTfix
        End Get
        Set(ByVal Value As Double)
            mTfix = Value
        End Set
    End Property

    Public Property IndClass() As Byte
        Get
            IndClass = mIndClass
        End Get
        Set(ByVal Value As Byte)
            ' Looks up a (min, max) pair in the first table when TipoCondInt is 0, and in the
            ' second otherwise. A class missing from the chosen table gives (0, 0); for example,
            ' class 3 with type 1 gives (0, 0) and class 2 gives (40, 70). Changing TipoCondInt
            ' later does not refresh these values, so set the type before the class.
            mIndClass = Value
            Dim vMin As Dictionary(Of Integer, (Double, Double)) = New Dictionary(Of Integer, (Double, Double))
            vMin.Add(1, (100.0, 270.0))
            vMin.Add(2, (100.0, 640.0))
            vMin.Add(3, (100.0, 810.0))
            vMin.Add(4, (100.0, 1080.0))
            vMin.Add(5, (200.0, 1360.0))
            Dim vMax As Dictionary(Of Integer, (Double, Double)) = New Dictionary(Of Integer, (Double, Double))
            vMax.Add(1, (35.0, 65.0))
            vMax.Add(2, (40.0, 70.0))
            Dim mM As Dictionary(Of Integer, (Double, Double)) = If(mTipoCondInt = 0, vMin, vMax)

            Dim v As (Double, Double) = If(mM.ContainsKey(mIndClass), mM(mIndClass), (0, 0))
            mValMin = v.Item1
            mValMax = v.Item2
        End Set
    End Property

    Public Property G() As Double
        Get
            G = mG
        End Get
        Set(ByVal Value As Double)
            mG = Value
        End Set
    End Property

    Public Property RicAria() As Double
        Get
            RicAria = mRicAria
        End Get
        Set(ByVal Value As Double)
            mRicAria = Value
        End Set
    End Property

    ''' <summary>
    ''' Tipo condizione interna
    ''' </summary>
    ''' <value></value>
    ''' <returns>0-estiva 1-invernale</returns>
    ''' <remarks></remarks>
    Public Property TipoCondInt() As Byte
        Get
            TipoCondInt = Me.mTipoCondInt
        End Get
        Set(ByVal Value As Byte)
            Me.mTipoCondInt = Value
        End Set
    End Property
    ''' <summary>
    ''' [m^3] Volume 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Vol() As Double
        Get
            Vol = Me.mVol
        End Get
        Set(ByVal Value As Double)
            Me.mVol = Value
        End Set
    End Property
    ''' <summary>
    ''' Umidità relativa (0.0-1.0)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UrFix() As Double
        Get
            Return Me.mUrFix
        End Get
        Set(ByVal Value As Double)
            Me.mUrFix = Value
        End Set
    End Property
    ''' <summary>
    ''' Resistenza superficiale interna [m²K/W]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ResInt() As Double
        Get
            Return Me.mResInt
        End Get
        Set(ByVal Value As Double)
            Me.mResInt = Value
        End Set
    End Property
    ''' <summary>
    ''' ValMin and ValMax can also be set directly. Those values hold until IndClass is assigned
    ''' again.
    ''' </summary>
    Public Property ValMin() As Double
        Get
            ValMin = Me.mValMin
        End Get
        Set(ByVal Value As Double)
            Me.mValMin = Value
        End Set
    End Property
    Public Property ValMax() As Double
        Get
            ValMax = Me.mValMax
        End Get
        Set(ByVal Value As Double)
            Me.mValMax = Value
        End Set
    End Property
    ''' <summary>
    ''' Interior temperature for outdoor te, by mode. Mode 1 gives Tfix. Modes 0 and 2 give 20 when
    ''' brisc is 1, otherwise te but never below 18. Mode 3 gives 20 up to te 10, 25 above te 20,
    ''' and interpolates between them. Any other mode gives 0.
    ''' </summary>
    Public Function Temp(ByVal te As Double, ByVal brisc As Byte) As Double
        Dim d As Dictionary(Of Integer, Func(Of Double, Byte, Double)) = New Dictionary(Of Integer, Func(Of Double, Byte, Double))
        d.Add(1, Function(t As Double, b As Byte) mTfix)
        d.Add(0, Function(t As Double, b As Byte) If(b = 1, 20.0, Math.Max(t, 18.0)))
        d.Add(2, Function(t As Double, b As Byte) If(b = 1, 20.0, Math.Max(t, 18.0)))
        d.Add(3, Function(t As Double, b As Byte)
                     If t <= 10 Then
                         Return 20.0
                     ElseIf t <= 20 Then
                         Return ZenvozoUtil.Interp(t, 10.0, 20, 20.0, 25.0)
                     Else
                         Return 25.0
                     End If
                 End Function)
        Return If(d.ContainsKey(mTipoCondInt), d(mTipoCondInt).Invoke(te, brisc), 0)
    End Function

    ''' <summary>
    ''' Relative humidity is pi divided by the saturation pressure at ti, capped at 1. For example,
    ''' if PressSat returns 2340, a pi of 1170 gives 0.5.
    ''' </summary>
    Public Function Ur(ByVal ti As Double, ByVal pi As Double) As Double
        Dim res As Double = pi / ZenvozoUtil.PressSat(ti, 0)
        If res > 1 Then res = 1
        Return res
    End Function

    Public Function Press(ByVal te As Double, ByVal pe As Double, ByVal bRisc As Byte) As Double
        ' Interior vapour pressure by mode. Any mode not listed leaves the result at 0.
        Dim res As Double = 0, x As Double
        Select Case mTipoCondInt
            Case 0
                ' Mode 0 adds an excess to pe. The excess is mValMax at te ≤ 0, mValMin above 20,
                ' and linear in between. For example, class 3 (100, 810) at te 10 gives 100 +
                ' 710*10/20 = 455.
                If te > 0 Then
                    If te > 20 Then
                        x = mValMin
                    Else
                        x = mValMin + (mValMax - mValMin) * (20 - te) / 20
                    End If
                Else
                    x = mValMax
                End If
                res = pe + x
            Case 1
                'invernale
                res = ZenvozoUtil.PressSat(mTfix, 0) * mUrFix
            Case 2
                ' Mode 2's excess grows with mG and the constant 462 times the mean of inner and
                ' outer temperature plus 273. It is divided by RicAria*Vol, and that product must
                ' be positive or the excess is 0.
                If (mRicAria * mVol) > 0 Then
                    x = 462 * ((Temp(te, bRisc) + te) / 2 + 273) * mG / (mRicAria * mVol)
                Else
                    x = 0
                End If
                res = pe + x
            Case 3
                Dim urFor As Double
                ' In mode 3, ValMin and ValMax are humidity percentages. The percentage goes from
                ' ValMin below -10 to ValMax at 20 and above, and is scaled by 0.01 times the
                ' saturation pressure at the interior temperature.
                If te < -10 Then
                    urFor = mValMin
                ElseIf te < 20 Then
                    urFor = ZenvozoUtil.Interp(te, -10, 20, mValMin, mValMax)
                Else
                    urFor = mValMax
                End If
                res = 0.01 * urFor * ZenvozoUtil.PressSat(Temp(te, bRisc), 0)
        End Select
        Return res
    End Function
End Class
