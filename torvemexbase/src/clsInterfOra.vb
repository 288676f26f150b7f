''' <summary>
''' Stores a few public scalar settings alongside three parallel Double arrays indexed 0 through Nt,
''' each reached through an indexed property. temp is the default property, so obj(i) reads or
''' writes mTemp(i), and an index outside that range throws.
''' </summary>
Public Class clsInterfOra
    Public Sd As Double
    Public Res As Double
    Public spess As Double
    Public pCond As Byte = 0
    Public bCond As Boolean = False
    Public t1 As Byte
    Private mTemp(Nt) As Double
    Private mPress(Nt) As Double
    Private mMa(Nt) As Double
    Default Public Property temp(Index As Integer) As Double
        Get
            Return mTemp(Index)
        End Get
        Set(Value As Double)
            mTemp(Index) = Value
        End Set
    End Property
    Public Property press(Index As Integer) As Double
        Get
            Return mPress(Index)
        End Get
        Set(Value As Double)
            mPress(Index) = Value
        End Set
    End Property
    Public Property ma(Index As Integer) As Double
        Get
            Return mMa(Index)
        End Get
        Set(Value As Double)
            mMa(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Scans every entry of mMa with LINQ Max.
    ''' </summary>
    Public ReadOnly Property maMax As Double
        Get
            Return mMa.Max
        End Get
    End Property

End Class
