''' <summary>
''' Classe per la parametrizzazione del grafico
''' </summary>
''' <remarks></remarks>
Public Class ClsImpGraf
    Public bordoX As Integer
    Public bordoY As Integer
    Public dx As Single
    Public iIni As Integer
    Public iFin As Integer
    ''' <summary>
    ''' Arrays hold six slots, but series use indices 1 to 5, as InitG loops them.
    ''' </summary>
    Public scala As Double() = New Double(5) {}
    Public valMax As Double() = New Double(5) {}
    Public valMin As Double() = New Double(5) {}
    Public bGraf As Byte() = New Byte(5) {}
    Public um As String() = New String(5) {}
    Public col As Color() = New Color(5) {}

    ''' <summary>
    ''' Sets the unit and colour for each series; the colours match InitG's label brushes.
    ''' </summary>
    Public Sub New()
        um(1) = "°C"
        um(2) = "Pa"
        um(3) = "%"
        um(4) = "g/m²"
        um(5) = "W/m²"
        col(1) = Color.Red
        col(2) = Color.Fuchsia
        col(3) = Color.Green
        col(4) = Color.Blue
        col(5) = Color.Orange
    End Sub

End Class
