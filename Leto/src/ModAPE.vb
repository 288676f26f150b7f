' Builds an energy performance certificate as a MigraDoc document and fetches a reference value
' for similar buildings from a remote web service. EPglNrenENEA fills an EneaBody from the
' certificate and the project's climate zone, posts it as JSON through InsertBody, and reads the
' reply by fixed text offsets. CreaAPE adds all content to one section in a fixed order. It then
' calls DefinisciPdpAPE, which adds headers and footers to every existing section, so that call
' must come after the content. IDcert -1 selects the conventional certificate, 0 the building
' certificate, and any other value unit IDcert-1.
Imports torvemex.base
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports Newtonsoft.Json
Imports System.Net


Partial Module ModAPE
    ''' <summary>
    ''' CMYK components in percent; verde colours the footer's top border and the shaded page-number
    ''' cell.
    ''' </summary>
    Private verde As Color = Color.FromCmyk(50, 0, 100, 60)
    Private verdino1 As Color = Color.FromCmyk(4.5, 0, 8.9, 12.2)
    Private verdino2 As Color = Color.FromCmyk(10.8, 0, 21.1, 23.9)
    Public Function EPglNrenENEA(ByRef cert As ClsCertificato) As Double
        Dim dt As New EneaBody
        dt.zona_climatica = Prog.Clima.ZC
        dt.classificazione_dpr412 = DU412(cert.DestUso).ToString
        dt.tipologia_costruttiva = cert.datiCert.IDtipoCostr.ToString
        ' Numbers get fixed decimals and are then passed through VirgPunto, so a comma decimal
        ' separator from the current culture is sent as a point.
        dt.superficie_riscaldata = ZenvozoUtil.VirgPunto(cert.SupL.ToString("0.00"))
        dt.volume_riscaldato = ZenvozoUtil.VirgPunto(cert.VolL.ToString("0.00"))
        dt.rapporto_sv = ZenvozoUtil.VirgPunto(cert.SV.ToString("0.0000"))

        ' The endpoint is the configured base URL plus a fixed path.
        Dim request As WebRequest = WebRequest.Create(My.Settings.UrlEnea & "/api/edificisimili/request")
        request.Method = "POST"
        request.ContentType = "application/json; charset=utf-8"

        Dim responseFromServer As String
        Dim EPglN As Double = 0
        Dim strErrore As String = ""
        Try
            ' The body must be written before GetResponse is called, because the request is sent
            ' when the response is requested.
            InsertBody(request, dt)
            ' Get the original response.
            Dim response As WebResponse = request.GetResponse()

            ' Get the stream containing content returned by the server.
            ' The using block ensures the stream is automatically closed.
            Using m_stream = response.GetResponseStream()
                Dim reader As New System.IO.StreamReader(m_stream)
                responseFromServer = reader.ReadToEnd()
            End Using
            'Entrare nella variabile "datainfo" e ne estrae il suo array "progetti"
            'Per il tag "epglnren" occorre prendere il suo valore, sostituire eventualmente la virgola con il punto e arrotondare al secondo decimale


            If ZenvozoUtil.Val(responseFromServer.Substring(responseFromServer.IndexOf("statusCode") + 13, 3)) = 200 Then
                ' The value is a fixed 7-character window starting 12 past the start of the
                ' "epglnren" key; commas are turned into points before parsing.
                EPglN = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(responseFromServer.Substring(responseFromServer.IndexOf("epglnren") + 12, 7)))
                If EPglN = 0 Then strErrore = "Valore EPgl,nren edifici simili non calcolabile per dati esigui"
            End If
        Catch ex As Exception
            ' Network, HTTP and substring failures all end up as the shown message, and the
            ' function then returns 0.
            strErrore = ex.Message
        End Try
        If strErrore <> "" Then MessageBox.Show(strErrore)
        Return EPglN
    End Function


    ''' <summary>
    ''' ASCIIEncoding replaces any non-ASCII character with '?'. ContentLength is set from the byte
    ''' count before the request stream is opened, as WebRequest requires.
    ''' </summary>
    Private Sub InsertBody(ByVal request As WebRequest, ByVal body As EneaBody)
        Dim dataInput As String = JsonConvert.SerializeObject(body)

        Dim encoding As New System.Text.ASCIIEncoding
        Dim byteArray As Byte() = encoding.GetBytes(dataInput)
        request.ContentLength = byteArray.Length
        Dim postStream As System.IO.Stream = request.GetRequestStream()
        postStream.Write(byteArray, 0, byteArray.Length)
        postStream.Close()

    End Sub

    ''' <summary>
    ''' Page breaks group the content into pages in a fixed order; the legend page is added only for
    ''' real certificates, not for IDcert -1.
    ''' </summary>
    Public Function CreaAPE(IDcert As Integer) As Document
        Dim docAPE As New Document With {.UseCmykColor = True}
        DefinisciStiliAPE(docAPE)

        Dim sect As Section = docAPE.AddSection
        ScriviDatiGen(sect, IDcert)

        ' An empty 4-point paragraph acts as a small vertical spacer.
        sect.AddParagraph().Format.Font.Size = 4

        ScriviEPgl(sect, IDcert)
        sect.AddPageBreak()
        ScriviEPimp(sect, IDcert)
        sect.AddParagraph().Format.Font.Size = 4
        ScriviRacc(sect, IDcert)

        sect.AddPageBreak()
        ScriviAltriDati(sect, IDcert)
        sect.AddParagraph()
        ScriviImpianti(sect, IDcert)

        sect.AddPageBreak()
        ScriviMiglioramenti(sect, IDcert)
        sect.AddParagraph()
        ScriviCertificatore(sect, IDcert, 0)

        sect.AddParagraph()
        ScriviSopralluoghi(sect, IDcert)

        sect.AddParagraph()
        ScriviSoftware(sect)

        sect.AddParagraph()
        sect.AddParagraph()
        ScriviFirma(sect, IDcert)
        If IDcert <> -1 Then
            sect.AddPageBreak()
            ScriviLegenda(sect)
        End If

        ' Runs last so the header and footer reach every section added above.
        DefinisciPdpAPE(docAPE, IDcert)
        Return docAPE
    End Function


    Private Sub DefinisciPdpAPE(doc As Document, IDcert As Int32)
        'Introduco header e footer
        Dim certx As New ClsCertificato
        Dim dCx As ClsDatiCert
        ' Same IDcert mapping as in CreaAPE: -1 conventional, 0 whole building, n unit at index
        ' n-1.
        Select Case IDcert
            Case -1
                certx = Prog.edif.certConv
            Case 0
                certx = Prog.edif.certEdif
            Case Else
                certx = Prog.edif.UnitImm(IDcert - 1)
        End Select
        dCx = certx.datiCert
        Dim testoPag As New Paragraph
        testoPag.AddText("Pag.")
        testoPag.Format.SpaceAfter = "0.1cm"
        ' The page field is resolved by MigraDoc at render time, so each page shows its own
        ' number.
        testoPag.AddPageField()

        ' Two columns, 17.2 cm + 1.2 cm; only the top border is drawn, 3 points wide.
        Dim footer As New Table
        With footer
            .AddColumn("17.2cm")
            .AddColumn("1.2cm")
            .Borders.Width = 0
            .Borders.Top.Width = 3
            .Borders.Color = verde
        End With

        Dim row As Row = footer.AddRow()
        ' Only the conventional certificate gets a label in the footer's left cell.
        If IDcert = -1 Then
            row.Cells(0).Format.Alignment = ParagraphAlignment.Center
            row.Cells(0).Format.Font.Bold = True
            row.Cells(0).AddParagraph("APE CONVENZIONALE - punto 12.2, allegato A del D.I. 6 agosto 2020")
        End If

        With row.Cells(1)
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Color = Colors.White
            .Shading.Color = verde
            .Add(testoPag)
        End With

        Dim headerTab As New Table
        ' The conventional header is a single full-width image; otherwise a six-column, two-row
        ' grid is built.
        If IDcert = -1 Then
            headerTab.AddColumn("18.3cm")
            row = headerTab.AddRow()
            row(0).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headApeConv.png")
        Else
            With headerTab
                .AddColumn("2.2cm")
                .AddColumn("6.2cm")
                .AddColumn("2.2cm")
                .AddColumn("3.7cm")
                .AddColumn("1.8cm")
                .AddColumn("2.2cm")

                .Borders.Width = 0
            End With
            row = headerTab.AddRow()
            With row(0)
                .Borders.Width = 1
                .Borders.Color = Color.FromCmyk(0, 81.1, 100, 16.9)
                ' The logo cell spans both rows. Column 5 does the same, and row 1 column 1 spans
                ' columns 1–4, so the second row fills columns 1–4 with the code and validity
                ' date.
                .MergeDown = 1
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                ' With no logo path, placeholder text is shown instead of an image.
                If dCx.logo = "" Then
                    .AddParagraph("Logo Regione")
                    .Format.Font.Color = Colors.LightGray
                    .Format.Font.Bold = True
                Else
                    .AddImage(ZenvozoGraf.RidFoto(dCx.logo, 2, 1.8))
                End If
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
            End With
            With row(1)
                .MergeRight = 3
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headApe0.png")
            End With
            With row(5)
                .MergeDown = 1
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\logo.png")
            End With
            row = headerTab.AddRow()
            With row
                .Format.Alignment = ParagraphAlignment.Left
                .VerticalAlignment = VerticalAlignment.Top
                .Format.Font.Bold = True
                .Format.Font.Size = 9
                .Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headApe1.png")
                .Cells(2).AddParagraph(dCx.codAPE)
                .Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headApe2.png")
                .Cells(4).AddParagraph(dCx.validAPE.ToShortDateString)
            End With
        End If

        ' OddAndEvenPages is on, so primary and even-page slots both get the same content, each as
        ' its own clone so one table object is never attached to two places.
        For Each sect As Section In doc.Sections
            sect.PageSetup.OddAndEvenPagesHeaderFooter = True
            sect.PageSetup.TopMargin = "3.4cm"
            sect.PageSetup.BottomMargin = "0.1cm"
            sect.PageSetup.LeftMargin = "1.5cm"
            sect.Footers.Primary.Add(footer.Clone())
            sect.Footers.EvenPage.Add(footer.Clone())
            sect.Headers.Primary.Add(headerTab.Clone())
            sect.Headers.EvenPage.Add(headerTab.Clone())
        Next sect
    End Sub

End Module
