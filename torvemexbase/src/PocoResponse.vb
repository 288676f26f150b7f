''' <summary>
''' Carries a success flag defaulting to False, a message defaulting to empty, and a nested
''' PocoData.
''' </summary>
Public Class PocoResponse
    Public Property success As Boolean = False
    Public Property message As String = ""
    Public Property data As PocoData
End Class
