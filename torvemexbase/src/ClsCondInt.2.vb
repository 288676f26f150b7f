''' <remarks>Calcolo pressione, temperatura interna in funzione di tipo impianto</remarks>
Public Class ClsCondInt
    Private mTipoCondInt As Byte '0:amb.vicinato,1:amb.risc,2:vicinato molto vent
    Private mResInt As Double = 0.25 'Resistenza interna
    Private mValMin As Double
    Private mValMax As Double
    Private mIndClass As Byte = 3 'Indice Classificazione,default=C zona clima E,
    'Parametri per TipoCondInt=1
    Private mUrFix As Double = 0.65 'Umidita' relativa interna fissa
    Private mTfix As Double = 20 'T interna fissa
    'Parametri per TipoCondInt=2
    Private mG As Double = 0.25 'Dissipazione termica [kW] (potenza termica totale ceduta all'ambiente)
    Private mRicAria As Double = 0.3 'Ricambi aria (volume totale al secondo uscente e rientrante)
    Private mVol As Double = 0 'Volume ambiente

    Public Sub New()
        IndClass = mIndClass
    End Sub

    Public Property Tfix() As Double
        Get
            Return mTfix
        End Get
        Set(ByVal Value As Double)
            mTfix = Value
        End Set
    End Property
    Public Property IndClass() As Byte
        Get
            Return mIndClass
        End Get
        Set(ByVal Value As Byte)
            mIndClass = Value
            Dim dict1 = New Dictionary(Of Integer, (Double, Double)) From {
                {1, (100, 270)}, {2, (100, 640)}, {3, (100, 810)}, {4, (100, 1080)}, {5, (200, 1360)}
            }
            Dim dict2 = New Dictionary(Of Integer, (Double, Double)) From {
                {1, (35, 65)}, {2, (40, 70)}
            }
            ' The table is chosen from the type held at the moment IndClass is set, so TipoCondInt
            ' must be set first; changing the type afterwards leaves ValMin and ValMax from the
            ' old table.
            Dim dict = If(mTipoCondInt = 0, dict1, dict2)
            ' An unknown class gives 0 and 0. With type other than 0 only classes 1 and 2 exist,
            ' so classes 3 to 5 also give 0 and 0.
            Dim result = If(dict.ContainsKey(mIndClass), dict(mIndClass), (0, 0))
            mValMin = result.Item1
            mValMax = result.Item2
        End Set
    End Property
    Public Property G() As Double
        Get
            Return mG
        End Get
        Set(ByVal Value As Double)
            mG = Value
        End Set
    End Property
    Public Property RicAria() As Double
        Get
            Return mRicAria
        End Get
        Set(ByVal Value As Double)
            mRicAria = Value
        End Set
    End Property
    Public Property TipoCondInt() As Byte
        Get
            Return mTipoCondInt
        End Get
        Set(ByVal Value As Byte)
            mTipoCondInt = Value
        End Set
    End Property
    Public Property Vol() As Double
        Get
            Return mVol
        End Get
        Set(ByVal Value As Double)
            mVol = Value
        End Set
    End Property
    Public Property UrFix() As Double 'Umidita' relativa fissa
        Get
            Return mUrFix
        End Get
        Set(ByVal Value As Double)
            mUrFix = Value
        End Set
    End Property
    Public Property ResInt() As Double
        Get
            Return mResInt
        End Get
        Set(ByVal Value As Double)
            mResInt = Value
        End Set
    End Property
    Public Property ValMin() As Double
        Get
            Return mValMin
        End Get
        Set(ByVal Value As Double)
            mValMin = Value
        End Set
    End Property
    Public Property ValMax() As Double
        Get
            Return mValMax
        End Get
        Set(ByVal Value As Double)
            mValMax = Value
        End Set
    End Property
    ''' <summary>Calcolo della Temperatura interna (da utilizzare anche per pressione parziale come Press-ValAbs(temp))</summary>
    ''' <param name="te">Temperatura esterna media</param>
    ''' <param name="brisc">0:senza riscaldamento sotto le 20 gradi,1:esiste riscaldamento che porta l'ambiente a 20 gradi sotto 18,2:riscaldamento debole</param>
    ''' <returns>Temperatura interna in °C</returns>
    Public Function Temp(te As Double, brisc As Byte) As Double
        ' Types 0 and 2 share one rule: 20 °C when b = 1, otherwise never below 18 °C. Type 3
        ' holds 20 °C up to 10 °C outside and 25 °C from 20 °C, with Interp in between.
        Dim dict = New Dictionary(Of Integer, Func(Of Double, Byte, Double)) From {
            {1, Function(t, b) mTfix},
            {0, Function(t, b) If(b = 1, 20, Math.Max(t, 18))},
            {2, Function(t, b) If(b = 1, 20, Math.Max(t, 18))},
            {3, Function(t, b) If(t <= 10, 20, If(t <= 20, ZenvozoUtil.Interp(t, 10, 20, 20, 25), 25))}
        }
        ' Any type without an entry returns 0.
        Return If(dict.ContainsKey(mTipoCondInt), dict(mTipoCondInt)(te, brisc), 0)
    End Function
    ''' <summary>Calcolo Umidità relativa</summary>
    ''' <param name="ti">Temperatura interna °C</param>
    ''' <param name="pi">Pressione parziale interna Pa</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Ur(ti As Double, pi As Double) As Double
        ' The result is a fraction, not a percent. It is capped at 1 so an oversaturated pressure
        ' reports saturation, and there is no lower bound.
        Ur = pi / ZenvozoUtil.PressSat(ti, 0)
        If Ur > 1 Then
            Ur = 1
        End If
    End Function
    ''' <summary> 'Pressione vapore interna</summary>
    ''' <param name="te">Temperatura esterna</param>
    ''' <param name="pe">Pressione vapore esterna</param>
    ''' <param name="bRisc">0:senza riscaldamento,1:riscaldamento che porta a 20 °C intervengono sotto i 18 gradi</param>
    ''' <returns>Pressione </returns>
    ''' <remarks></remarks>
    Public Function Press(te As Double, pe As Double, bRisc As Byte) As Double
        Dim ris As Double = 0
        Dim valAbs As Double
        Select Case mTipoCondInt
            Case 0 'ambiente vicinato
                ' A te of exactly 0 takes the else branch; both branches give ValMax there, so the
                ' curve has no step.
                If te > 0 Then 'sopra zero segue esterno
                    If te > 20 Then
                        valAbs = mValMin
                    Else
                        ' Linear from ValMax at 0 °C to ValMin at 20 °C. With ValMin 100, ValMax
                        ' 810 and te 10: 100 + 710 × 10 / 20 = 455 Pa added to pe.
                        valAbs = mValMin + (mValMax - mValMin) * (20 - te) / 20
                    End If
                Else 'sotto zero si usa il max
                    valAbs = mValMax
                End If
                ris = pe + valAbs
            Case 1 'pressione di vapore fissa da specifiche
                ' Ignores te, pe and bRisc, so indoor pressure is the same all year.
                ris = ZenvozoUtil.PressSat(mTfix, 0) * mUrFix
            Case 2 'calcolo della pressione da vapore saturo
                ' A zero volume or zero air change rate would divide by zero; indoor pressure then
                ' equals outdoor.
                If mRicAria * mVol > 0 Then
                    ' 462 J/(kg·K) is the gas constant of water vapour, applied to the mean of
                    ' indoor and outdoor temperature in kelvin.
                    valAbs = 462 * ((Temp(te, bRisc) + te) / 2 + 273) * mG / (mRicAria * mVol)
                Else
                    valAbs = 0
                End If
                ris = pe + valAbs
            Case 3 'The interior humidity of the room is calculated as a function of the external temperature of the site with the formula: 0,01xF(Te)xPsat(Ti)
                Dim F As Double
                If te < -10 Then
                    F = mValMin
                ElseIf te < 20 Then
                    ' F is a percent taken from ValMin at -10 °C and ValMax at 20 °C; 0.01 turns
                    ' it into a fraction of saturation at the indoor temperature.
                    F = ZenvozoUtil.Interp(te, -10, 20, mValMin, mValMax)
                Else
                    F = mValMax
                End If
                ris = 0.01 * F * ZenvozoUtil.PressSat(Temp(te, bRisc), 0)
        End Select
        ' Types outside 0 to 3 return 0.
        Press = ris
    End Function
End Class
