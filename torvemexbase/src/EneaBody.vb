' Carries six building-description values as plain strings with no validation or logic.
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Converters
Public Class EneaBody
    Public Property zona_climatica As String
    Public Property classificazione_dpr412 As String
    Public Property tipologia_costruttiva As String
    ''' <summary>
    ''' Measurements stay strings, so no number format is enforced.
    ''' </summary>
    Public Property superficie_riscaldata As String
    Public Property volume_riscaldato As String
    Public Property rapporto_sv As String

End Class
