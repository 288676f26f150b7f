''' <summary>
''' Hands out glyph, colour and font triples from a fixed five-entry legend so that callers can mark
''' a result. SetComparisonResult selects an entry by position, while SetDinaVal reduces its
''' argument to a choice between the first two entries. Both fall back to entry 0 instead of
''' failing.
''' </summary>
Public Module ZenvozoRif

    Public ReadOnly GglShRif As Double = 0.35

    ''' <summary>
    ''' Entries are indexed 0 to 4. Both functions below use entry 0 as their fallback, so
    ''' reordering this list changes what invalid or non-positive inputs show.
    ''' </summary>
    Private ReadOnly legendResult As New List(Of Tuple(Of Char, Color, Font))() From {Tuple.Create(ChrW(CInt(&HFB)), Color.Red, New Font("Wingdings", 14, FontStyle.Bold)),
                                                                             Tuple.Create(ChrW(CInt(&HFC)), Color.Green, New Font("Wingdings", 14, FontStyle.Bold)),
                                                                             Tuple.Create(ChrW(CInt(&HA1)), Color.Purple, New Font("Wingdings", 14, FontStyle.Bold)),
                                                                             Tuple.Create(ChrW(CInt(&H4B)), Color.Orange, New Font("Wingdings", 14, FontStyle.Bold)),
                                                                             Tuple.Create(ChrW(&H26A0), Color.Orange, New Font("Segoe UI Symbol", 14, FontStyle.Bold))}

    Public Function SetComparisonResult(index As Integer) As Tuple(Of Char, Color, Font)

        ' Any index outside 0..Count-1, such as -1 or 5, returns entry 0 instead of raising an
        ' error.
        If (index < 0 OrElse index > legendResult.Count - 1) Then
            Return legendResult(0)
        Else
            SetComparisonResult = legendResult(index)
        End If
    End Function

    Public Function SetDinaVal(index As Integer) As Tuple(Of Char, Color, Font)

        ' Only the sign matters here. Zero or a negative value gives entry 0, and any positive
        ' value (1, 7 or 100) gives entry 1, so entries 2 to 4 are never returned.
        If (index <= 0) Then
            Return legendResult(0)
        Else
            SetDinaVal = legendResult(1)
        End If
    End Function


End Module
