''' <summary>
''' Stores six building descriptors (zona_climatica, classificazione_dpr412, tipologia_costruttiva,
''' superficie_riscaldata, volume_riscaldato and rapporto_sv), each as a plain String behind a
''' get/set property that neither parses nor checks the value, so numeric quantities such as the
''' volume stay text until a caller converts them.
''' </summary>
Public Class EneaBody
    Private _zona_climatica As String
    Public Property zona_climatica() As String
        Get
            Return _zona_climatica
        End Get
        Set(ByVal Value As String)
            _zona_climatica = Value
        End Set
    End Property
    Private _classificazione_dpr412 As String
    Public Property classificazione_dpr412() As String
        Get
            Return _classificazione_dpr412
        End Get
        Set(ByVal Value As String)
            _classificazione_dpr412 = Value
        End Set
    End Property
    Private _tipologia_costruttiva As String
    Public Property tipologia_costruttiva() As String
        Get
            Return _tipologia_costruttiva
        End Get
        Set(ByVal Value As String)
            _tipologia_costruttiva = Value
        End Set
    End Property
    Private _superficie_riscaldata As String
    Public Property superficie_riscaldata() As String
        Get
            Return _superficie_riscaldata
        End Get
        Set(ByVal Value As String)
            _superficie_riscaldata = Value
        End Set
    End Property
    Private _volume_riscaldato As String
    Public Property volume_riscaldato() As String
        Get
            Return _volume_riscaldato
        End Get
        Set(ByVal Value As String)
            _volume_riscaldato = Value
        End Set
    End Property
    Private _rapporto_sv As String
    Public Property rapporto_sv() As String
        Get
            Return _rapporto_sv
        End Get
        Set(ByVal Value As String)
            _rapporto_sv = Value
        End Set
    End Property
End Class
