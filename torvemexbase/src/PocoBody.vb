''' <summary>
''' Carries four string properties and no logic, serving as the base shape for PocoData.
''' </summary>
Public Class PocoBody
    Public Property email As String
    Public Property password As String
    Public Property codice_software As String
    Public Property codice_macchina As String
End Class
