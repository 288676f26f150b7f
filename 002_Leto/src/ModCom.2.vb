Imports System.Windows.Forms
Imports torvemex.base

Module ModCom
    Public config As Int32 = 0

    Public applCol As New ClsSistCol(Color.White, Color.Black, ZenvozoGraf.colLeto, Color.Black, Color.DarkGray, Color.White)

    ''' <summary>
    ''' tempo is the number of days left; zero or less counts as expired. The demo branch ignores
    ''' it.
    ''' </summary>
    Public Sub AvviaSoftware(tempo As Int32)
        ' COMUNISSIMO
        Select Case ZenvozoAttiv.bTipoAttiv
            ' The trial always shows the password form; Avanti is enabled only while days remain.
            Case ZenvozoAttiv.TipoAttiv.Versione_prova
                ' VERSIONE PROVA
                If tempo > 0 Then
                    FrmPW.lblTempo.Text = "Versione prova. Tempo rimanente: " + CStr(tempo) + " giorni."
                    FrmPW.btnAvanti.Enabled = True
                Else
                    FrmPW.lblTempo.Text = "Versione prova. Tempo scaduto."
                    FrmPW.btnAvanti.Enabled = False
                End If
                FrmPW.ShowDialog()
            Case ZenvozoAttiv.TipoAttiv.Demo
                ' VERSIONE DEMO
                If FrmMainLeto Is Nothing Then
                    FrmMainLeto.Show()
                End If
            ' Every activation type other than trial and demo is treated as the suite, which skips
            ' the password form while days remain.
            Case Else
                ' VERSIONE SUITE
                If tempo > 0 Then
                    If FrmMainLeto Is Nothing Then
                        FrmMainLeto.Show()
                    End If
                Else
                    FrmPW.lblTempo.Text = "Suite Termoforte. Tempo scaduto."
                    FrmPW.btnAvanti.Enabled = False
                    FrmPW.ShowDialog()
                End If
        End Select
    End Sub

End Module
