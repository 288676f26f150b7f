' Colours the row headers of a ten-row class grid. ColGrdClassi labels each row with Sclasse(i)
' and takes its background from ColClasse.
Imports System.Drawing
Module ModGraf

    Public Sub ColGrdClassi(ByRef grd As DataGridView)
        With grd
            .Rows.Add(10)
            For i As Integer = 0 To 9
                .Rows(i).HeaderCell.Value = Sclasse(i)
                .Rows(i).HeaderCell.Style.BackColor = ColClasse(Sclasse(i))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Matches labels exactly and case-sensitively, from dark green for "A4" to red for "G". Any
    ''' other string, including "a1" or an empty string, falls through to White.
    ''' </summary>
    Public Function ColClasse(classe As String) As Color
        Dim Col As Color = Color.White
        Select Case classe
            Case "A4"
                Col = Color.FromArgb(51, 102, 0)
            Case "A3"
                Col = Color.FromArgb(0, 102, 0)
            Case "A2"
                Col = Color.FromArgb(0, 153, 0)
            Case "A1"
                Col = Color.FromArgb(0, 204, 0)
            Case "B"
                Col = Color.FromArgb(153, 204, 0)
            Case "C"
                Col = Color.FromArgb(255, 255, 0)
            Case "D"
                Col = Color.FromArgb(255, 192, 0)
            Case "E"
                Col = Color.FromArgb(228, 108, 0)
            Case "F"
                Col = Color.FromArgb(192, 80, 0)
            Case "G"
                Col = Color.FromArgb(255, 0, 0)
        End Select
        Return Col
    End Function

End Module
