Imports System.Windows.Forms
Imports torvemex.base

Partial Module ModCom
    Public applCol As New ClsSistCol(Color.White, Color.Black, ZenvozoGraf.colLeto, Color.Black, Color.DarkGray, Color.White)

    ''' <summary>
    ''' tempo is the number of days left; zero or less counts as expired.
    ''' </summary>
    Public Sub AvviaSoftware(tempo As Int32)
        ' The licence dialog and its cases are the library's (FrmPW); the main window opens
        ' only where that check lets it.
        ZenvozoAttiv.AvviaSoftware(tempo, Sub() FrmMainLeto.Show())
    End Sub

End Module
