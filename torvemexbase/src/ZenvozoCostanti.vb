Public Module ZenvozoCostanti
    Public Const CalToJ As Double = 4184 'J
    Public Const sigma As Double = 0.0000000567 ' W/(m2) / K4
    Public Const deltaAria As Double = 0.000000000187 ' W/(m2) / K
    Public Const zeroAss As Double = -273.15 '°C
    Public Const rhoW As Double = 1000 ' kg / m3
    ''' <summary>
    ''' Same water value as cl but in kJ, so mixing the two is off by 1000.
    ''' </summary>
    Public Const cw As Double = 4.184 'kJ / (kg K)
    Public Const cl As Double = 4184 'J / (kg K)    'liquidi
    Public Const cv As Double = 2050 'J / (kg K)    'vapori
    Public Const hwv As Double = 2544 'kJ / kg
    Public Const hwe As Double = 2466000 'j / kg
    ''' <summary>
    ''' 4184 J/(kg K) / 3600 = 1.16 Wh/(kg K).
    ''' </summary>
    Public Const calSpecAcqua As Double = 1.16 'Wh / (kg K)
    Public Const rhoAria As Double = 1.204 'kg / m3
    Public Const calSpecAriaJ As Double = 1006  'J / kg K
    Public Const calSpecAriaKwh As Double = 0.27778 'Wh / kg K
    Public Const capAriaJ As Double = 1200  'J   / m3K
    Public Const capAriaWh As Double = 0.34  'Wh / m3K
    Public Const c0A As Double = 343    'm/s
    Public Const g As Double = 9.81 'm/s2 accelerazione di gravità
    'base di normalizzazione
    Public Const PeriodoH24 As Long = 24 * 60 * 60
    Public Const Patm As Double = 101325 'Pa      pressione atmosferica

    ''' <summary>
    ''' Hours in a 365-day year: 365 × 24 = 8760.
    ''' </summary>
    Public Const Nt As Integer = 8760

    'costanti per gestione PDF
    Public Const MARGIN_LEFT = 10
    Public Const MARGIN_TOP = 10
    Public Const MARGIN_RIGHT = 20
    Public Const MARGIN_BOTTOM = 20

    Private ReadOnly _Btr() As Double = New Double() {1, 0.9, 0.7, 0.4, 0.5, 0.6, 0.8, 0.5, 0.8, 0, 1, 0.45, 0.8}
    Public ReadOnly Property Btr() As Double()
        Get
            ' Returns the same array instance, so a caller writing an element changes it for every
            ' later reader; ReadOnly only blocks reassigning the field.
            Return _Btr
        End Get
    End Property

End Module
