Imports MigraDoc.DocumentObjectModel
Imports torvemex.base
Imports Xunit

''' <summary>The wall report the library writes through ClsProg, rendered to PDF.</summary>
Public Class RelazioneTests
    ''' <summary>ClsProg is abstract: its report is the library's own Scrivi* routines in one section.</summary>
    Private Class Prog
        Inherits ClsProg
        ''' <summary>
        ''' CreaDoc calls ScriviPar on this wall, so it must be set before CreaDoc runs.
        ''' </summary>
        Public Parete As ClsPareteTermica

        Public Overrides Function CreaDoc() As Document
            ' The report's order is climate, indoor conditions, then the wall, all in one section;
            ' styles are defined on the section before any content is written.
            Dim doc As New Document
            Dim sec = doc.AddSection
            DefinisciStili(sec)
            ScriviClima(sec)
            ScriviClimaInt(sec)
            Parete.ScriviPar(sec)
            Return doc
        End Function
        ''' <summary>
        ''' Only the report path is tested, so the form hook is left empty and the file routines
        ''' throw.
        ''' </summary>
        Public Overrides Sub ColForm(ByRef frm As Form)
        End Sub
        Public Overrides Function ApriAsync(cnn As OleDb.OleDbConnection) As Task(Of ClsProg)
            Throw New NotSupportedException
        End Function
        Public Overrides Function ApriAsync(cnn As SQLite.SQLiteConnection) As Task(Of ClsProg)
            Throw New NotSupportedException
        End Function
        Public Overrides Function SalvaAsync(cnn As OleDb.OleDbConnection) As Task
            Throw New NotSupportedException
        End Function
    End Class

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Avvia runs before every test.
    ''' </summary>
    Public Sub New()
        Avvio.Avvia()
    End Sub

    <Fact>
    Public Sub RelazioneDellaPareteInPdf()
        Dim muro = PareteTests.Muro()
        ' The third layer gets a distinctive name so that it can be found in the extracted text.
        muro.materiali(2).Descr = "Pannello in polistirene espanso"
        Dim prog As New Prog With {.Clima = ClimaTests.Comune("TO", 2), .Parete = muro}
        prog.CondInt = New ClsCondSup(prog.Clima) With {.IndClass = 3}
        ' True asks MigraDoc for Unicode encoding, which the expected "m²" heading needs.
        Dim r As New MigraDoc.Rendering.PdfDocumentRenderer(True) With {.Document = prog.CreaDoc()}
        r.RenderDocument()
        Dim pdf = System.IO.Path.Combine(Avvio.Cartella, "parete.pdf")
        r.PdfDocument.Save(pdf)
        ' The "-" output argument makes pdftotext write the text to standard output, which is
        ' redirected here.
        Dim psi As New ProcessStartInfo("pdftotext", String.Format("-layout ""{0}"" -", pdf)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim testo As String
        Using p = Process.Start(psi)
            ' Reading to the end before WaitForExit keeps a full output pipe from blocking the
            ' child process.
            testo = p.StandardOutput.ReadToEnd
            p.WaitForExit()
        End Using
        For Each atteso In {"Moncalieri", "Pannello in polistirene espanso", "Trasmittanza [W/m²K]", muro.U.ToString("0.000"),
                            prog.CondInt.ResMin80.ToString("0.000"), ZenvozoUtil.Mese(prog.CondInt.IndMese80)}
            Assert.Contains(atteso, testo)
        Next
    End Sub

    ''' <summary>The report viewer: a page number too long for an integer shows the last page.</summary>
    <Fact>
    Public Sub PaginaOltreLUltima()
        Dim doc As New Document
        doc.AddSection.AddParagraph("1")
        doc.AddSection.AddParagraph("2")
        Using f As New FrmMyRtfRep
            f.Mostra(doc)
            ' Eleven digits exceed Int32.MaxValue (2147483647). The two sections give two pages,
            ' so the expected page is 2.
            f.txtPag.Text = "99999999999"
            Assert.Equal(2, f.view.Page)
        End Using
    End Sub
End Class
