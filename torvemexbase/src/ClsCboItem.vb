''' <summary>
''' Item for a list: ToString returns testo, so controls that show items through ToString display
''' it. Each constructor fills only its own fields, and the others keep their defaults (0 or
''' Nothing).
''' </summary>
Public Structure ClsCboItem
    Public testo As String
    Public indice As Integer
    Public valore As Double
    Public valore2 As Double
    Public azione() As Action
    Public Sub New(newDescr As String, newIndex As Integer)
        testo = newDescr
        indice = newIndex
    End Sub
    Public Sub New(newDescr As String, newVal As Double, Optional newVal2 As Double = 0)
        testo = newDescr
        valore = newVal
        valore2 = newVal2
    End Sub
    Public Sub New(text As String, action() As Action)
        testo = text
        azione = action
    End Sub
    Public Overrides Function ToString() As String
        Return testo
    End Function
End Structure
