' Maps comparison outcomes to a glyph, colour and font triple. The triples come from one shared
' five-entry list, and both lookups fall back to the list's first entry when given an unusable
' index.
Imports System.Drawing

Public Module ZenvozoRif
    Public ReadOnly GglShRif As Double = 0.35
    Private ReadOnly legendResult As New List(Of Tuple(Of Char, Color, Font)) From {
        Tuple.Create("û"c, Color.Red, New Font("Wingdings", 14, FontStyle.Bold)),
        Tuple.Create("ü"c, Color.Green, New Font("Wingdings", 14, FontStyle.Bold)),
        Tuple.Create("¡"c, Color.Purple, New Font("Wingdings", 14, FontStyle.Bold)),
        Tuple.Create("K"c, Color.Orange, New Font("Wingdings", 14, FontStyle.Bold)),
        Tuple.Create("⚠"c, Color.Orange, New Font("Segoe UI Symbol", 14, FontStyle.Bold))
    }

    Public Function SetComparisonResult(index As Integer) As Tuple(Of Char, Color, Font)
        ' Out-of-range indexes, such as -1 or 5, return entry 0 instead of throwing.
        If index < 0 OrElse index > legendResult.Count - 1 Then Return legendResult(0)
        Return legendResult(index)
    End Function

    Public Function SetDinaVal(index As Integer) As Tuple(Of Char, Color, Font)
        ' Reduces any index to two outcomes: 0 or below gives entry 0, and any positive value
        ' gives entry 1.
        If index <= 0 Then Return legendResult(0)
        Return legendResult(1)
    End Function
End Module
