''' <summary>
''' Fills a rich text box with formatted import instructions when the form is built, and opens a web
''' page when the link label is clicked. The text is built by appending at the caret: plain pieces
''' go through SelectedText and styled pieces through ChangeStyle, so the calls run in reading
''' order.
''' </summary>
Public Class FrmInfoImportDB
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)
        ' Clearing first leaves the caret at the start, so each later append lands after the
        ' previous one.
        RtxtImport.Clear() : ChangeStyle(RtxtImport, "Istruzioni", 9, FontStyle.Bold)
        RtxtImport.SelectedText = vbCrLf + "È possibile importare database di Aziende ZENVOZO scaricabili " : ChangeStyle(RtxtImport, "qui", 9, FontStyle.Underline)
        RtxtImport.SelectedText = " (formato .mdb)."
        ChangeStyle(RtxtImport, vbCrLf + vbCrLf + "Database Aziende ZENVOZO", 9, FontStyle.Bold)
        RtxtImport.SelectedText = vbCrLf + vbTab + "1. Clicca ""Seleziona database"" e individua il file "
        ChangeStyle(RtxtImport, "in formato .mdb", 9, FontStyle.Bold) : RtxtImport.SelectedText = " salvato sul computer;"
        RtxtImport.SelectedText = vbCrLf + vbTab + "2. Utilizza il menù a tendina e seleziona i dati da importare;"
        RtxtImport.SelectedText = vbCrLf + vbTab + "3. Clicca ""Importa""."
        ChangeStyle(RtxtImport, vbCrLf + vbCrLf + "Attenzione!", 9, FontStyle.Bold)
        RtxtImport.SelectedText = " Importando l'aggiornamento di un database aziendale, i dati già presenti verranno eliminati e sostituiti con quelli nuovi."
    End Sub

    Private Sub ChangeStyle(ByRef Rtxt As RichTextBox, st As String, size As Single, fnt As FontStyle)
        ' Resets the font to regular size 9 after inserting, so the next plain SelectedText append
        ' does not inherit this piece's style.
        Rtxt.SelectionFont = New Font("Microsoft Sans Serif", size, fnt) : Rtxt.SelectedText = st : Rtxt.SelectionFont = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://www.isolamento-termico.example/banca-dati-software/")
    End Sub
End Class
