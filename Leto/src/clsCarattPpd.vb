Public Class ClsCarattPpd
    Friend PNomiFiles() As List(Of String)
    Friend iStratiPas As Integer 'n strati passeggiata
    Friend iFascePerimetrali As Integer 'n fasce perimetrali

    Public Sub New()
        iStratiPas = 7
        iFascePerimetrali = 1
    End Sub

    ''' <summary>
    ''' Each of the iStratiPas layers gets iFascePerimetrali + 1 empty names, since the loop
    ''' includes iFascePerimetrali; the defaults give 7 lists of 2.
    ''' </summary>
    Friend Sub rstNomiFiles()
        ReDim PNomiFiles(iStratiPas - 1)
        For i As Integer = 0 To iStratiPas - 1
            PNomiFiles(i) = New List(Of String)
            For j As Integer = 0 To iFascePerimetrali
                PNomiFiles(i).Add("")
            Next
        Next
    End Sub

    Public Sub CopyA(Cc As ClsCarattPpd)
        iFascePerimetrali = Cc.iFascePerimetrali
        iStratiPas = Cc.iStratiPas
        ReDim PNomiFiles(Cc.PNomiFiles.Length - 1)
        ' Each inner list is copied, so the lists are not shared with Cc.
        For i As Integer = 0 To Cc.PNomiFiles.Length - 1
            If Cc.PNomiFiles(i) IsNot Nothing Then PNomiFiles(i) = New List(Of String)(Cc.PNomiFiles(i))
        Next
    End Sub
End Class
