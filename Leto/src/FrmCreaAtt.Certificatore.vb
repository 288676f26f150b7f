' Builds parts of an energy performance certificate page as MigraDoc tables, each appended to the
' Section passed in, so the order in which the caller invokes these methods is the order of the
' blocks in the document. Most blocks share one layout: a heading table with a thick top rule and
' one cell shaded with verde, then a 2-point spacer, then a bordered content table. The
' certificate-specific methods turn IDcert into a certificate of edif (-1 certConv, 0 certEdif, n
' certificati(n - 1)); with -1, some parts print greyed "not required" text instead of data.
' Details about the certifier come from the shared Certificatore object, not from the selected
' certificate. DefTabImp only sets up the columns of a table that the caller creates and fills.
Imports System.Data.SQLite

Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.RtfRendering
Imports torvemex.base

Partial Public Class FrmCreaAtt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the software block in the name/producer/declaration layout: the program name with the
    ''' running assembly's version, the producer, and the conformity statement, all as fixed text
    ''' apart from the version.
    ''' </summary>
    Private Sub ScriviSoftwareAQE(ByRef sec As Section)
        Dim tab As Table
        Dim row As Row

        tab = sec.AddTable
        ' The heading table's widths add up to 18.4cm (7.6 + 10.8), the same as the content table
        ' below (8.6 + 9.8), so both blocks line up; only the first cell holds the heading.
        tab.AddColumn("7.6cm")
        tab.AddColumn("10.8cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde

        row = tab.AddRow

        ' The table's borders have width 0, so this width-3 top border of the row is the only rule
        ' drawn above the heading.
        row.Borders.Top.Width = 3
        With row(0)
            .Shading.Color = verde
            .AddParagraph("SOFTWARE UTILIZZATO")
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With

        ' An empty 2-point paragraph makes a thin gap; without it the heading table and the
        ' content table would touch.
        sec.AddParagraph.Format.Font.Size = 2

        tab = sec.AddTable
        tab.AddColumn("8.6cm")
        tab.AddColumn("9.8cm")
        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.Format.Font.Bold = True

        row = tab.AddRow
        row(0).AddParagraph("Denominazione")
        ' The version is read at run time from the application's assembly info, so the printed
        ' value follows the build that produces the document.
        row(1).AddParagraph("LETO " + My.Application.Info.Version.ToString)
        row = tab.AddRow
        row(0).AddParagraph("Produttore")
        row(1).AddParagraph("Produttore Esempio")
        row = tab.AddRow
        row(0).AddParagraph("Dichiarazione di rispondenza e garanzia di scostamento massimo dei risultati conseguiti.")
        row(1).AddParagraph("Certificato di conformità ai sensi del D.lgs. 192/05 e s.m.i. di software per il calcolo delle prestazioni energetiche degli edifici e degli impianti N. 61, rilasciato da CTI il 29/09/2015")
    End Sub

    ''' <summary>
    ''' Writes the software block as two fixed yes/no questions; the answers are constants and are
    ''' not read from any certificate data.
    ''' </summary>
    Private Sub ScriviSoftware(ByRef sec As Section)
        Dim tab As Table
        Dim row As Row

        tab = sec.AddTable
        tab.AddColumn("7.6cm")
        tab.AddColumn("10.8cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde

        row = tab.AddRow

        row.Borders.Top.Width = 3
        With row(0)
            .Shading.Color = verde
            .AddParagraph("SOFTWARE UTILIZZATO")
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With

        sec.AddParagraph.Format.Font.Size = 2

        tab = sec.AddTable
        tab.AddColumn("14.5cm")
        tab.AddColumn("3.9cm")
        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.Format.Font.Bold = True

        ' Column 1 is centred so the short Sì/No answers sit in the middle of the narrow 3.9cm
        ' cell.
        tab.Columns(1).Format.Alignment = ParagraphAlignment.Center

        row = tab.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row(0).AddParagraph("Il software utilizzato risponde ai requisiti di rispondenza e garanzia di scostamento massimo dei risultati conseguiti rispetto ai valori ottenuti per mezzo dello strumento di riferimento nazionale?")
        row(1).AddParagraph("Sì")
        row = tab.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row(0).AddParagraph("Ai fini della redazione del presente attestato è stato utilizzato un software che impieghi un metodo di calcolo semplificato?")
        row(1).AddParagraph("No")


    End Sub

    ''' <summary>
    ''' IDcert picks the certificate: -1 gives certConv, 0 gives certEdif, any other value indexes
    ''' certificati from one, e.g. IDcert 3 reads certificati(2).
    ''' </summary>
    Private Sub ScriviSopralluoghi(ByRef sec As Section, ByVal IDcert As Integer)
        Dim cert As New ClsCertificato
        Select Case IDcert
            Case -1
                cert = edif.certConv
            Case 0
                cert = edif.certEdif
            Case Else
                cert = edif.certificati(IDcert - 1)
        End Select

        Dim datiCert As ClsDatiCert = cert.datiCert

        Dim tab As Table
        Dim row As Row

        tab = sec.AddTable
        tab.AddColumn("7.6cm")
        tab.AddColumn("10.8cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde

        row = tab.AddRow

        row.Borders.Top.Width = 3
        With row(0)
            .Shading.Color = verde
            .AddParagraph("SOPRALLUOGHI E DATI IN INGRESSO")
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With

        sec.AddParagraph.Format.Font.Size = 2

        tab = sec.AddTable
        tab.AddColumn("14.5cm")
        tab.AddColumn("3.9cm")
        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.Format.Font.Bold = True

        row = tab.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row(0).AddParagraph("E’ stato eseguito almeno un sopralluogo/rilievo sull’edificio obbligatorio per la redazione del presente APE?")
        ' The cell is centred before its paragraph is added. "Sì" is printed only when bSoprall
        ' equals 1; any other value, such as 0 or 2, prints "No".
        row(1).Format.Alignment = ParagraphAlignment.Center
        If datiCert.bSoprall = 1 Then
            row(1).AddParagraph("Sì")
        Else
            row(1).AddParagraph("No")

        End If

    End Sub

    ''' <summary>
    ''' With bAQE 1 the heading reads COMPILATORE. The type checkboxes and the independence
    ''' declaration appear only when bAQE is 0, so a value such as 2 gives the CERTIFICATORE heading
    ''' without them. Every printed field comes from Certificatore; datiCert is resolved but not
    ''' read.
    ''' </summary>
    Private Sub ScriviCertificatore(ByRef sec As Section, ByVal IDcert As Integer, ByVal bAQE As Byte)
        Dim cert As New ClsCertificato
        Select Case IDcert
            Case -1
                cert = edif.certConv
            Case 0
                cert = edif.certEdif
            Case Else
                cert = edif.certificati(IDcert - 1)
        End Select

        Dim datiCert As ClsDatiCert = cert.datiCert
        Dim tab As Table
        Dim row As Row

        tab = sec.AddTable
        With tab
            .AddColumn("6.6cm")
            .AddColumn("11.8cm")
            .Borders.Width = 0
            .Borders.Color = verde
        End With

        row = tab.AddRow
        row.Borders.Top.Width = 3

        With row(0)
            .Shading.Color = verde
            If bAQE = 1 Then
                .AddParagraph("SOGGETTO COMPILATORE")
            Else
                .AddParagraph("SOGGETTO CERTIFICATORE")
            End If
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With

        sec.AddParagraph.Format.Font.Size = 2

        ' The checkbox row has three pairs of a 0.8cm box cell and a label cell, 2.4 + 5.4 + 5.3 +
        ' 5.3 = 18.4cm. Removing the right border of each box and the left border of its label
        ' makes each pair read as one cell.
        If bAQE = 0 Then
            tab = sec.AddTable
            With tab
                .AddColumn("0.8cm")
                .AddColumn("5.4cm")
                .AddColumn("0.8cm")
                .AddColumn("5.3cm")
                .AddColumn("0.8cm")
                .AddColumn("5.3cm")
                .Borders.Width = 1
                .Borders.Color = verde
                .TopPadding = "0.2cm"
                .BottomPadding = "0.2cm"
                .Format.Font.Bold = True
            End With

            row = tab.AddRow
            row.VerticalAlignment = VerticalAlignment.Center
            With row(0)
                .Borders.Right.Width = 0
                ' Exactly one of the three boxes is crossed, matched on tipo 1, 2 or 3. Any
                ' other tipo leaves all three boxes empty. The images are loaded from
                ' Resources\APE under ZenvozoIO.percorsoAppl.
                If Certificatore.tipo = 1 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
            End With
            With row(1)
                .Borders.Left.Width = 0
                .AddParagraph("Ente/Organismo pubblico")
            End With
            With row(2)
                .Borders.Right.Width = 0
                If Certificatore.tipo = 2 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
            End With
            With row(3)
                .Borders.Left.Width = 0
                .AddParagraph("Tecnico abilitato")
            End With
            With row(4)
                .Borders.Right.Width = 0
                If Certificatore.tipo = 3 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
            End With
            With row(5)
                .Borders.Left.Width = 0
                .AddParagraph("Organismo/Società")
            End With
            ' This spacer is written only together with the checkbox table, so the compiler layout
            ' places the details table straight after the heading gap.
            sec.AddParagraph.Format.Font.Size = 2
        End If

        tab = sec.AddTable
        With tab
            .AddColumn("5.6cm")
            .AddColumn("12.8cm")
            .Borders.Width = 1
            .Borders.Color = verde
            .Format.Font.Bold = True
        End With


        ' Every tipo other than 2 prints Denomin, so tipo 1 or 3 shows the organisation name, and
        ' tipo 2 joins Nome and Cognome with one space.
        row = tab.AddRow
        row(0).AddParagraph("Nome e Cognome/Denominazione")
        If Certificatore.tipo = 2 Then
            row(1).AddParagraph(Certificatore.Nome + " " + Certificatore.Cognome)
        Else
            row(1).AddParagraph(Certificatore.Denomin)
        End If
        row = tab.AddRow
        row(0).AddParagraph("Indirizzo")
        row(1).AddParagraph(Certificatore.Indir)
        row = tab.AddRow
        row(0).AddParagraph("E-mail")
        row(1).AddParagraph(Certificatore.Email)
        row = tab.AddRow
        row(0).AddParagraph("Telefono")
        row(1).AddParagraph(Certificatore.Tel)
        row = tab.AddRow
        row(0).AddParagraph("Titolo")
        row(1).AddParagraph(Certificatore.titolo)
        row = tab.AddRow
        row(0).AddParagraph("Ordine/iscrizione")
        row(1).AddParagraph(Certificatore.ordine)
        ' With IDcert -1 the whole row is greyed and shows a fixed notice. The added empty
        ' paragraph gives that cell an extra blank line; otherwise DichIndip() supplies the text.
        If bAQE = 0 Then
            row = tab.AddRow
            row.VerticalAlignment = VerticalAlignment.Top
            row(0).AddParagraph("Dichiarazione di indipendenza")
            If IDcert = -1 Then
                row.Format.Font.Color = Colors.DarkGray
                row(1).AddParagraph("NON RICHIESTA NELL'APE CONVENZIONALE")
                row(1).AddParagraph()
            Else
                row(1).AddParagraph(Certificatore.DichIndip())
            End If
        End If
        ' The additional-information row is written for every bAQE value, after the optional
        ' declaration row.
        row = tab.AddRow
        row.VerticalAlignment = VerticalAlignment.Top
        row(0).AddParagraph("Informazioni aggiuntive")
        row(1).AddParagraph(Certificatore.Info)

    End Sub

    ''' <summary>
    ''' Writes the heading, the fixed introduction and the improvement text in one table. For IDcert
    ''' -1 the borders, heading shading and text use DarkGray instead of verde.
    ''' </summary>
    Private Sub ScriviMiglioramenti(ByRef sec As Section, ByVal IDcert As Integer)
        Dim cert As New ClsCertificato
        Select Case IDcert
            Case -1
                cert = edif.certConv
            Case 0
                cert = edif.certEdif
            Case Else
                cert = edif.certificati(IDcert - 1)
        End Select

        Dim datiCert As ClsDatiCert = cert.datiCert
        Dim row As Row

        With sec.AddTable
            With .AddColumn("15.0cm")
            End With
            With .AddColumn("3.4cm")
            End With
            .Borders.Width = 0
            If IDcert = -1 Then
                .Borders.Color = Colors.DarkGray
            Else
                .Borders.Color = verde
            End If

            row = .AddRow
            row.Borders.Top.Width = 3
            With row(0)
                If IDcert = -1 Then
                    .Shading.Color = Colors.DarkGray
                Else
                    .Shading.Color = verde
                End If
                .AddParagraph("INFORMAZIONI SUL MIGLIORAMENTO DELLA PRESTAZIONE ENERGETICA")
                .Style = "Heading1"
                .Format.Alignment = ParagraphAlignment.Center
            End With

            row = .AddRow

            ' MergeRight = 1 spreads the cell over both columns, so the text uses the full 15.0 +
            ' 3.4 = 18.4cm width.
            row(0).MergeRight = 1
            If IDcert = -1 Then
                row(0).Format.Font.Color = Colors.DarkGray
            End If

            row(0).AddParagraph("La sezione riporta informazioni sulle opportunità, anche in termini di strumenti di sostegno nazionali o locali, legate all’esecuzione di diagnosi energetiche e interventi di riqualificazione energetica, comprese le ristrutturazioni importanti.")

            ' Only the merged content cell gets a width-1 border; the table border stays at 0, so
            ' the box is drawn around this row alone.
            row = .AddRow
            row.TopPadding = "0.2cm"
            row.BottomPadding = "0.2cm"
            row(0).MergeRight = 1
            row(0).Borders.Width = 1
            If IDcert = -1 Then
                row(0).Format.Font.Color = Colors.DarkGray
                row(0).AddParagraph("NON RICHIESTE NELL'APE CONVENZIONALE")
                row(0).AddParagraph()
            Else
                ' For the real certificates (IDcert 0 or above) the free text stored in
                ' datiCert.info is printed as one paragraph.
                row(0).AddParagraph(datiCert.info)
            End If


        End With
    End Sub

    ''' <summary>
    ''' Only two cases are told apart here: 0 reads certEdif, and any other IDcert reads
    ''' certificati(IDcert - 1).
    ''' </summary>
    Private Sub ScriviNote(ByRef sec As Section, ByVal IDcert As Integer)
        Dim datiCert As ClsDatiCert
        If IDcert = 0 Then
            datiCert = edif.certEdif.datiCert
        Else
            datiCert = edif.certificati(IDcert - 1).datiCert
        End If

        Dim tab As Table
        Dim row As Row

        tab = sec.AddTable
        With tab
            .AddColumn("7.6cm")
            .AddColumn("10.8cm")
            .Borders.Width = 0
            .Borders.Color = verde
        End With

        row = tab.AddRow
        row.Borders.Top.Width = 3

        With row(0)
            .Shading.Color = verde
            .AddParagraph("NOTE")
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With

        ' Here the gap is a merged row with a 2-point font inside the same table, not a separate
        ' paragraph as in the other blocks.
        row = tab.AddRow
        row(0).MergeRight = 1
        row.Format.Font.Size = 2
        row = tab.AddRow
        row.TopPadding = "0.2cm"
        row.BottomPadding = "0.2cm"
        row(0).MergeRight = 1
        row(0).Borders.Width = 1
        ' The note text from datiCert is placed in a bordered cell that spans the full width, with
        ' 0.2cm padding above and below.
        row(0).AddParagraph(datiCert.note)

    End Sub

    ''' <summary>
    ''' Adds ten columns to a table the caller has already created and adds no rows. The widths add
    ''' up to 18.4cm (2.7 + 4.0 + 1.9 + 3 × 1.5 + 1.1 + 1.0 + 2 × 1.6). Column 0 is shaded and uses
    ''' 10pt against the table's 9pt, column 1 is bold and column 3 is 7pt.
    ''' </summary>
    Private Sub DefTabImp(ByRef tab As Table, ByVal IDc As Integer)
        With tab
            .AddColumn("2.7cm")
            .AddColumn("4.0cm")
            .AddColumn("1.9cm")
            .AddColumn("1.5cm")
            .AddColumn("1.5cm")
            .AddColumn("1.5cm")
            .AddColumn("1.1cm")
            .AddColumn("1.0cm")
            .AddColumn("1.6cm")
            .AddColumn("1.6cm")
            .Columns(0).Shading.Color = verdino1
            .Borders.Width = 1
            .Borders.Color = verde
            .TopPadding = "0.1cm"
            .BottomPadding = "0.1cm"
            .Format.Font.Size = 9
            .Columns(0).Format.Font.Size = 10
            .Columns(1).Format.Font.Bold = True
            .Columns(3).Format.Font.Size = 7
            .Columns(5).Format.Alignment = ParagraphAlignment.Right
            .Columns(6).Format.Alignment = ParagraphAlignment.Right
            .Columns(8).Format.Alignment = ParagraphAlignment.Right
            .Columns(9).Format.Alignment = ParagraphAlignment.Right
            ' This runs after the right alignment is set, so for IDc -1 column 6 ends up centred.
            ' Moving it earlier would let the Right setting win.
            If IDc = -1 Then
                .Columns(6).Format.Alignment = ParagraphAlignment.Center
                .Columns(6).Format.Font.Color = Colors.DarkGray
                .Columns(7).Format.Font.Color = Colors.DarkGray
            End If
        End With
    End Sub

End Class
