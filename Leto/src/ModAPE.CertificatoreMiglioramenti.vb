' Builds two blocks of the APE document by appending MigraDoc tables to the given section:
' ScriviCertificatore writes the certifier or compiler block and ScriviMiglioramenti writes the
' energy-improvement block. Both choose the certificate from IDcert in the same way: -1 is the
' conventional certificate, 0 is the whole building, and any other value is a building unit. The
' certifier's data is read from Prog.Certificatore, and the colours come from the module's verde.
' Each call adds its tables after whatever the section already holds, so the caller's order of
' calls sets the order on the page.
Imports System.Data.SqlClient
Imports torvemex.base
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Shapes.Charts
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.DocumentObjectModel.Fields

Partial Module ModAPE
    ''' <summary>
    ''' These numbers are compared with Prog.Certificatore.tipo to decide which checkbox gets the
    ''' crossed image, so they must match the values stored in tipo.
    ''' </summary>
    Private Enum TipoCertificatore As Byte
        EnteOrgPubb = 1
        TecnicoAbilitato = 2
        OrganismSociet = 3
    End Enum

    'Riferimento del colore verde (permette di cambiare il colore direttamente dal modulo)

    Private Sub ScriviCertificatore(ByRef sec As Section, IDcert As Integer, bAQE As Byte)
        ' IDcert -1 gives certConv, 0 gives certEdif, and n of 1 or more gives UnitImm(n-1); for
        ' example, IDcert 3 reads UnitImm(2).
        Dim cert As New ClsCertificato
        Select Case IDcert
            Case -1
                cert = Prog.edif.certConv
            Case 0
                cert = Prog.edif.certEdif
            Case Else
                cert = Prog.edif.UnitImm(IDcert - 1)
        End Select
        Dim dcert As ClsDatiCert = cert.datiCert
        'IMPORTANTE: non usare costanti nell'aggiunta dei testi ma usare
        'sempre variabili o parametri

        Dim table As Table

        ' The header columns add up to 18.4cm (6.6+11.8), the same total width used by every other
        ' table in this module.
        table = sec.AddTable
        With table
            .AddColumn("6.6cm")
            .AddColumn("11.8cm")
            .Borders.Width = 0
            .Borders.Color = verde
        End With

        Dim row As Row = table.AddRow()
        ' The only border this table draws is this width-3 top line, which combines with the
        ' shaded first cell to form the title band.
        row.Borders.Top.Width = 3
        With row.Cells(0)
            .Shading.Color = verde
            ' A bAQE of 1 selects the compiler heading and any other value selects the certifier
            ' heading. The checkbox row and the independence row further down are added only when
            ' bAQE is 0.
            If bAQE = 1 Then
                .AddParagraph("SOGGETTO COMPILATORE")
            Else
                .AddParagraph("SOGGETTO CERTIFICATORE")
            End If
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With
        ' This empty 2-point paragraph acts as a thin spacer, so the next table does not touch
        ' this one.
        sec.AddParagraph.Format.Font.Size = 2

        If bAQE = 0 Then
            table = sec.AddTable
            With table
                ' Narrow 0.8cm image cells alternate with label cells, and the widths again add up
                ' to 18.4cm (0.8+5.4+0.8+5.3+0.8+5.3).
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

            row = table.AddRow()
            row.VerticalAlignment = VerticalAlignment.Center
            With row.Cells(0)
                ' The right border of each image cell and the left border of its label cell are
                ' both removed, so each pair looks like a single bordered box.
                .Borders.Right.Width = 0
                ' When tipo is 1, 2 or 3, exactly one of the three cells gets quadrCroce.png. Any
                ' other value leaves all three showing the empty quadrato.png.
                If Prog.Certificatore.tipo = TipoCertificatore.EnteOrgPubb Then
                    ' The image path is built from ZenvozoIO.percorsoAppl, so the Resources\APE
                    ' folder must exist under that directory.
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
            End With
            With row.Cells(1)
                .Borders.Left.Width = 0
                .AddParagraph("Ente/Organismo pubblico")
            End With
            With row.Cells(2)
                .Borders.Right.Width = 0
                If Prog.Certificatore.tipo = TipoCertificatore.TecnicoAbilitato Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
            End With
            With row.Cells(3)
                .Borders.Left.Width = 0
                .AddParagraph("Tecnico abilitato")
            End With
            With row.Cells(4)
                .Borders.Right.Width = 0
                If Prog.Certificatore.tipo = TipoCertificatore.OrganismSociet Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
            End With
            With row.Cells(5)
                .Borders.Left.Width = 0
                .AddParagraph("Organismo/Società")
            End With
            sec.AddParagraph().Format.Font.Size = 2
        End If

        table = sec.AddTable
        With table
            ' Labels go in the 5.6cm column and values in the 12.8cm column, which together make
            ' the same 18.4cm width.
            .AddColumn("5.6cm")
            .AddColumn("12.8cm")
            .Borders.Width = 1
            .Borders.Color = verde
            .Format.Font.Bold = True
        End With

        row = table.AddRow()
        row.Cells(0).AddParagraph("Nome e Cognome/Denominazione")
        ' A TecnicoAbilitato shows Nome and Cognome joined by a space, while every other type
        ' shows Denomin.
        If Prog.Certificatore.tipo = TipoCertificatore.TecnicoAbilitato Then
            row.Cells(1).AddParagraph(Prog.Certificatore.Nome + " " + Prog.Certificatore.Cognome)
        Else
            row.Cells(1).AddParagraph(Prog.Certificatore.Denomin)
        End If
        row = table.AddRow()
        row.Cells(0).AddParagraph("Indirizzo")
        row.Cells(1).AddParagraph(Prog.Certificatore.Indir)
        row = table.AddRow()
        row.Cells(0).AddParagraph("E-mail")
        row.Cells(1).AddParagraph(Prog.Certificatore.Email)
        row = table.AddRow()
        row.Cells(0).AddParagraph("Telefono")
        row.Cells(1).AddParagraph(Prog.Certificatore.Tel)
        row = table.AddRow()
        row.Cells(0).AddParagraph("Titolo")
        row.Cells(1).AddParagraph(Prog.Certificatore.titolo)
        row = table.AddRow()
        row.Cells(0).AddParagraph("Ordine/iscrizione")
        row.Cells(1).AddParagraph(Prog.Certificatore.ordine)
        If bAQE = 0 Then
            row = table.AddRow
            row.VerticalAlignment = VerticalAlignment.Top
            row.Cells(0).AddParagraph("Dichiarazione di indipendenza")
            ' For the conventional certificate the row is greyed and a fixed notice plus an empty
            ' paragraph replace the DichIndip() text.
            If IDcert = -1 Then
                row.Format.Font.Color = Colors.DarkGray
                row.Cells(1).AddParagraph("NON RICHIESTA NELL'APE CONVENZIONALE")
                row.Cells(1).AddParagraph()
            Else
                row.Cells(1).AddParagraph(Prog.Certificatore.DichIndip())
            End If
        End If
        ' The additional-information row is added whatever the value of bAQE, so it always closes
        ' the block.
        row = table.AddRow()
        row.VerticalAlignment = VerticalAlignment.Top
        row.Cells(0).AddParagraph("Informazioni aggiuntive")
        row.Cells(1).AddParagraph(Prog.Certificatore.Info)
    End Sub

    Private Sub ScriviMiglioramenti(ByRef sec As Section, IDcert As Integer)
        Dim cert As New ClsCertificato
        Select Case IDcert
            Case -1
                cert = Prog.edif.certConv
            Case 0
                cert = Prog.edif.certEdif
            Case Else
                cert = Prog.edif.UnitImm(IDcert - 1)
        End Select
        Dim dcert As ClsDatiCert = cert.datiCert
        'IMPORTANTE: non usare costanti nell'aggiunta dei testi ma usare
        'sempre variabili o parametri

        Dim table As Table = sec.AddTable
        With table
            ' The 15.0cm and 3.4cm columns add up to 18.4cm. Rows below this one merge both
            ' columns into a single wide cell.
            .AddColumn("15.0cm")
            .AddColumn("3.4cm")
            .Borders.Width = 0
            ' For IDcert -1, dark gray replaces verde for the borders, the title shading and the
            ' text, so the conventional certificate prints in grey.
            If IDcert = -1 Then
                .Borders.Color = Colors.DarkGray
            Else
                .Borders.Color = verde
            End If
        End With

        Dim row As Row = table.AddRow()
        row.Borders.Top.Width = 3
        With row.Cells(0)
            If IDcert = -1 Then
                .Shading.Color = Colors.DarkGray
            Else
                .Shading.Color = verde
            End If
            .AddParagraph("INFORMAZIONI SUL MIGLIORAMENTO DELLA PRESTAZIONE ENERGETICA")
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With
        row = table.AddRow()
        ' MergeRight = 1 makes cell 0 span both columns, so the explanatory text uses the full
        ' 18.4cm width.
        row.Cells(0).MergeRight = 1
        If IDcert = -1 Then
            row.Cells(0).Format.Font.Color = Colors.DarkGray
        End If
        row.Cells(0).AddParagraph("La sezione riporta informazioni sulle opportunità, anche in termini di strumenti di " +
                                  "sostegno nazionali o locali, legate all’esecuzione di diagnosi energetiche e interventi di " +
                                  "riqualificazione energetica, comprese le ristrutturazioni importanti.")
        row = table.AddRow
        row.TopPadding = "0.2cm"
        row.BottomPadding = "0.2cm"
        row.Cells(0).MergeRight = 1
        ' Only this merged cell gets a width-1 border, which frames the content box under the
        ' explanation.
        row.Cells(0).Borders.Width = 1
        If IDcert = -1 Then
            row.Cells(0).Format.Font.Color = Colors.DarkGray
            row.Cells(0).AddParagraph("NON RICHIESTE NELL'APE CONVENZIONALE")
            row.Cells(0).AddParagraph
        Else
            ' For every certificate other than the conventional one, the box shows the info text
            ' of the selected certificate's datiCert.
            row.Cells(0).AddParagraph(dcert.info)
        End If
    End Sub

End Module
