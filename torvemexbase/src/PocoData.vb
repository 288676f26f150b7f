''' <summary>
''' Extends PocoBody with three integer and three string properties; it holds only data and has no
''' behaviour.
''' </summary>
Public Class PocoData
    Inherits PocoBody
    Public Property codice_attivazione As Integer
    Public Property codice_licenza As Integer
    Public Property user_token As String
    Public Property data_attivazione As String
    Public Property data_scadenza As String
    Public Property postazioni_attivabili As Integer
End Class
