Imports System.Drawing

''' <remarks>Dati ausiliari per grafici su form</remarks>
Public Class ClsImpGraf
    Public bordoX As Integer 'bordo left e right in pixel su form 
    Public bordoY As Integer   'bordo top e bottom in pixel su form
    Public dx As Single  'variazione sull'asse X per un'ora
    Public iIni As Integer 'Indice dati Inizio campo da visualizzare
    Public iFin As Integer 'Indice dati Fine campo da visualizzare
    ''' <summary>
    ''' The arrays run from 0 to 5. Index 0 is unused, and series 1 to 5 are the quantities listed
    ''' in um. col must match the brushes used in InitG.
    ''' </summary>
    Public scala(5) As Double
    Public valMax(5) As Double 'Valori Max dati
    Public valMin(5) As Double 'Valori Min dati
    Public bGraf(5) As Byte  'Indica se il campo è soggetto a grafico
    Public um(5) As String 'Unita' di misura
    Public col(5) As Color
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
