Imports System.Windows.Forms
''' <summary>
''' Shows read-only import instructions whose mixed-format text is built once in the constructor.
''' </summary>
Public Class FrmInfoImportDB

    Sub New()
        InitializeComponent()
        Prog.ColForm(Me)
        ' After Clear the caret sits at the end, so each later SelectedText assignment appends
        ' there and the text appears in call order.
        RtxtImport.Clear()
        ChangeStyle(RtxtImport, "Istruzioni", 9, FontStyle.Bold)
        RtxtImport.SelectedText = vbCrLf &
                                "È possibile importare database di Aziende ZENVOZO scaricabili "
        ' This word is only underlined text; clicks are handled by LinkLabel1, whose fixed
        ' position does not follow this text.
        ChangeStyle(RtxtImport, "qui", 9, FontStyle.Underline)
        RtxtImport.SelectedText = " (formato .mdb)."
        ChangeStyle(RtxtImport, vbCrLf & vbCrLf & "Database Aziende ZENVOZO", 9, FontStyle.Bold)
        RtxtImport.SelectedText = vbCrLf & vbTab &
                                "1. Clicca ""Seleziona database"" e individua il file "
        ChangeStyle(RtxtImport, "in formato .mdb", 9, FontStyle.Bold)
        RtxtImport.SelectedText = " salvato sul computer;"
        RtxtImport.SelectedText = vbCrLf & vbTab &
                                "2. Utilizza il menù a tendina e seleziona i dati da importare;"
        RtxtImport.SelectedText = vbCrLf & vbTab &
                                "3. Clicca ""Importa""."
        ChangeStyle(RtxtImport, vbCrLf & vbCrLf & "Attenzione!", 9, FontStyle.Bold)
        RtxtImport.SelectedText = " Importando l'aggiornamento di un database aziendale, i dati già presenti verranno eliminati e sostituiti con quelli nuovi."


    End Sub


    ''' <summary>
    ''' Inserts the text in the requested style, then resets the selection font to regular 9 pt so
    ''' later plain appends are unstyled.
    ''' </summary>
    Private Sub ChangeStyle(ByRef Rtxt As RichTextBox, st As String, size As Single, fnt As FontStyle)
        Rtxt.SelectionFont = New Font("Microsoft Sans Serif", size, fnt)
        Rtxt.SelectedText = st
        Rtxt.SelectionFont = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' On .NET Framework, Process.Start with a web address opens it in the default browser.
        Process.Start("https://www.software-data.example/banca-dati-software/")
    End Sub
End Class
