' Adds the global energy performance section of a certificate to a MigraDoc section, using one
' certificate picked from the shared edif object by the IDcert argument. It first adds a
' two-column header table, then a tiny spacer paragraph, then a 22-column grid whose merged cells
' form three bordered panels: building performance on the left, global performance in the middle,
' reference values on the right. Every value shown (class, reference class, EPnren, EPnrenRif, the
' BnZeb flag and the two face indicators) is read from that one certificate. Icons and scales are
' PNG files loaded from Resources\APE under ZenvozoIO.percorsoAppl. Merge spans count rows by the
' order of the AddRow calls, so the sequence of rows is part of the layout.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports System.Drawing.Printing
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports MigraDoc.RtfRendering
Imports torvemex.base


Partial Public Class FrmCreaAtt
    Inherits System.Windows.Forms.Form


#Region "Methods"

    ''' <summary>
    ''' sec is filled in place; nothing is returned. IDcert -1 and 0 select the two named
    ''' certificates on edif, and any higher value is a 1-based position in edif.certificati.
    ''' </summary>
    Private Sub ScriviEPgl(ByRef sec As Section, IDcert As Integer)
        Dim cert As New ClsCertificato

        ' Example: IDcert = 3 reads edif.certificati(2). A value below -1 also reaches Case Else
        ' and gives a negative index.
        Select Case IDcert
            Case -1
                cert = edif.certConv
            Case 0
                cert = edif.certEdif
            Case Else
                cert = edif.certificati(IDcert - 1)
        End Select

        Dim tab As Table
        Dim riga As Row
        ' The header widths add up to 18.4 cm, the same total as the 22 columns of the grid below,
        ' so both tables line up at both edges.
        tab = sec.AddTable
        With tab
            .AddColumn("12.2cm")
            .AddColumn("6.2cm")

            ' With a zero default width, only the borders given a width later are drawn, and they
            ' take this color unless a cell sets black.
            .Borders.Width = 0
            .Borders.Color = verde
            ' Row
            riga = tab.AddRow()

            ' The thick top rule sits above the title row only. The right cell of this row stays
            ' empty.
            riga.Borders.Top.Width = 3

            With riga(0)
                .Shading.Color = verde
                .AddParagraph("PRESTAZIONE ENERGETICA GLOBALE E DEL FABBRICATO")
                .Style = "Heading1"
                .Format.Alignment = ParagraphAlignment.Center
            End With
            ' MergeRight = 1 spreads the description across both header columns (18.4 cm).
            riga = tab.AddRow
            riga(0).MergeRight = 1
            riga(0).AddParagraph("La sezione riporta l’indice di prestazione energetica globale non rinnovabile in funzione del fabbricato e dei servizi energetici presenti, nonché la prestazione energetica del fabbricato, al netto del rendimento degli impianti presenti.")
        End With
        ' An empty paragraph with a 2-point font acts as a very small vertical gap between the two
        ' tables.
        sec.AddParagraph.Format.Font.Size = 2

        ''''''''''''''''''''''''''''''''''''''''
        'CLASSE
        ''''''''''''''''''''''''''''''''''''''''
        tab = sec.AddTable
        ' Columns are grouped into panels: 0–8 is the left panel, 9 is a gap, 10–17 is the middle
        ' panel, 18 is a gap, and 19–21 is the right panel. The narrow columns (0.1–0.2 cm) are
        ' margins or gaps. The grid has 16 rows in total (indices 0–15), and every MergeDown below
        ' counts within that range.
        With tab
            .AddColumn("0.2cm") '0
            .AddColumn("0.8cm") '1
            .AddColumn("1.1cm") '2
            .AddColumn("0.8cm") '3
            .AddColumn("0.1cm") '4
            .AddColumn("0.8cm") '5
            .AddColumn("1.1cm") '6
            .AddColumn("0.8cm") '7
            .AddColumn("0.2cm") '8
            .AddColumn("0.1cm") '9
            .AddColumn("2.1cm") '10
            .AddColumn("3.4cm") '11
            .AddColumn("0.8cm") '12
            .AddColumn("0.1cm") '13
            .AddColumn("1.7cm") '14
            .AddColumn("0.8cm") '15
            .AddColumn("0.1cm") '16
            .AddColumn("0.1cm") '17
            .AddColumn("0.1cm") '18
            .AddColumn("0.4cm") '19
            .AddColumn("2.4cm") '20
            .AddColumn("0.4cm") '21
            .Borders.Color = verde
            .Borders.Width = 0

            ' Row 0 holds the three panel titles. The row-level top width draws the upper edge of
            ' every cell, and the gap columns then have theirs removed so the panels look like
            ' separate boxes.
            riga = tab.AddRow()
            riga.Borders.Top.Width = 1

            With riga(0)
                ' Columns 0–8 merge into one cell. MergeDown = 1 lets the left title also fill row
                ' 1, which is why the left panel has no content in row 1.
                .MergeRight = 8
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .MergeDown = 1
                .AddParagraph("Prestazione energetica del fabbricato")
                .Style = "Heading2"
            End With

            riga(9).Borders.Top.Width = 0

            ' MergeRight = 7 covers columns 10–17, the whole middle panel.
            With riga(10)
                .MergeRight = 7
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .AddParagraph("Prestazione energetica globale")
                .Style = "Heading2"
            End With

            riga(18).Borders.Top.Width = 0

            With riga(19)
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .MergeRight = 2

                ' For the certificate chosen by -1, a single grey image replaces the whole
                ' reference panel. MergeDown = 15 from row 0 reaches row 15, the last row, so
                ' adding or removing rows changes how far it reaches.
                If IDcert = -1 Then

                    .MergeDown = 15
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\RifAltriGrigia.png")


                Else
                    .AddParagraph("Riferimenti")
                    .Style = "Heading2"
                End If

            End With

            ' Column 21 carries the right edge of the reference panel. Later rows also set its
            ' right border one row at a time.
            With riga(21)
                .Borders.Right.Width = 1
                .MergeDown = 5

            End With


            ' Row 1 starts the middle panel's nZEB checkbox line. The extra top padding moves it
            ' down from the title.
            riga = tab.AddRow()

            riga.TopPadding = "0.1cm"


            With riga(9)
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .MergeDown = 12


            End With

            ' Columns 13–14 here and 13–16 in the next row form a two-line label. The checkbox
            ' image sits beside the first line in columns 15–16.
            With riga(13)
                .MergeRight = 1
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(100, 0, 100, 49.8) 'Green
                .Format.Font.Color = Colors.White
                .Format.Font.Bold = True
                .Format.Font.Size = 9
                .AddParagraph("EDIFICIO A ENERGIA")
            End With

            With riga(15)
                .MergeRight = 1
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(100, 0, 100, 49.8) 'Green
                ' BnZeb = 2 shows the crossed box. Any other value, including 0, shows the empty
                ' box.
                If cert.BnZeb = 2 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceNero.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoNero.png")
                End If
            End With

            ' Column 18 is the gap between the middle and right panels. Its side borders, merged
            ' over rows 1–13, draw the right edge of the middle panel and the left edge of the
            ' reference panel. Column 9 does the same between the left and middle panels.
            With riga(18)
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .MergeDown = 12
            End With

            ' The explanatory text fills columns 19–21 over rows 1–3. The class value then starts
            ' at row 4.
            With riga(19)
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .MergeRight = 2
                .MergeDown = 2

                .Format.Font.Color = verde
                .Format.Font.Bold = True
                .AddParagraph("Gli immobili simili avrebbero in media la seguente classificazione:")

            End With

            With riga(21)
                .Borders.Right.Width = 1
                .MergeDown = 3
            End With

            riga = tab.AddRow()

            ' Column 0 merged over rows 2–14 is the left margin of the left panel and carries its
            ' left border. Row 15 closes the panel with its own merged cell.
            With riga(0)
                .Borders.Left.Width = 1
                .MergeDown = 12
            End With

            ' The season header spans columns 1–3 over rows 2–3. It uses a black full border,
            ' unlike the green panel borders. ESTATE mirrors it on columns 5–7.
            With riga(1)
                .MergeDown = 1
                .MergeRight = 2
                .Borders.Color = MigraDoc.DocumentObjectModel.Colors.Black
                .Borders.Width = 1
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(4.5, 0, 8.9, 12.2) 'Green
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                .Format.Font.Bold = True
                .AddParagraph("INVERNO")

            End With

            With riga(5)
                .MergeDown = 1
                .MergeRight = 2
                .Borders.Color = MigraDoc.DocumentObjectModel.Colors.Black
                .Borders.Width = 1
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(4.5, 0, 8.9, 12.2) 'Green
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                .Format.Font.Bold = True
                .AddParagraph("ESTATE")
            End With

            ' The "+" and "Più efficiente" markers mark the top end of the class scale image that
            ' starts two rows below in columns 10–11. Their "-" counterparts sit in row 14.
            With riga(10)
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Right
                With .AddParagraph("+")
                    .Format.Font.Size = 20
                    .Format.Font.Bold = True
                    .Format.Font.Color = verde
                End With

            End With

            With riga(11)
                .VerticalAlignment = VerticalAlignment.Center
                With .AddParagraph("Più efficiente")
                    .Format.Font.Size = 7
                    .Format.Font.Bold = True
                End With


            End With

            With riga(13)
                .MergeRight = 3
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(100, 0, 100, 49.8) 'Green
                .Format.Font.Color = Colors.White
                .Format.Font.Bold = True
                .Format.Font.Size = 9
                .AddParagraph("QUASI ZERO")

            End With

            ' Row 3 is left empty with a 2-point font so that it works as a thin spacer under the
            ' season headers.
            riga = tab.AddRow()
            riga.Format.Font.Size = 2

            riga = tab.AddRow()

            ' Each season picture spans rows 4–12 (MergeDown = 8). The face icons in row 13 then
            ' sit directly below them.
            With riga(1)
                .MergeDown = 8
                .MergeRight = 2
                .Borders.Color = MigraDoc.DocumentObjectModel.Colors.Black
                .Borders.Width = 1
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(20, 0, 0, 0)
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\inverno.png")

            End With
            With riga(5)
                .MergeDown = 8
                .MergeRight = 2
                .Borders.Color = MigraDoc.DocumentObjectModel.Colors.Black
                .Borders.Width = 1
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 15.7, 31, 0)
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\estate.png")
            End With

            ' classe must match one of the keys below exactly, case included, for a scale image to
            ' appear.
            Dim classe As String = cert.classe


            ' The scale image covers columns 10–11 over rows 4–13 (MergeDown = 9), ending just
            ' above the "-" marker row.
            With riga(10)
                .MergeRight = 1
                .MergeDown = 9


                ' A class with no matching case, including an empty string, adds no image and
                ' leaves the area blank.
                Select Case classe
                    Case "A4"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeA4.png")
                    Case "A3"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeA3.png")
                    Case "A2"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeA2.png")
                    Case "A1"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeA1.png")
                    Case "B"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeB.png")
                    Case "C"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeC.png")
                    Case "D"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeD.png")
                    Case "E"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeE.png")
                    Case "F"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeF.png")
                    Case "G"
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\classeG.png")
                End Select

            End With

            ' The shaded block in columns 13–16 runs from this row to row 13. It holds, in order,
            ' the "CLASSE" and "ENERGETICA" labels, the class letter, and then a frame around the
            ' EP box made by shading columns 13 and 16 only.
            With riga(13)
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 26.2, 100, 19.2)
                .MergeDown = 1
                .MergeRight = 3
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                .Format.Font.Size = 16
                .Format.Font.Bold = True
                .AddParagraph("CLASSE")
            End With

            ' The reference class occupies rows 4–5 of the right panel. It is written as stored,
            ' without any mapping.
            With riga(20)
                .MergeDown = 1
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                .Format.Font.Size = 16
                .Format.Font.Bold = True
                .AddParagraph(cert.classeRif)
            End With

            riga(21).Borders.Right.Width = 1


            riga = tab.AddRow()
            riga(21).Borders.Right.Width = 1

            riga = tab.AddRow()

            ' Row 6 has no MergeDown, so the shaded block reaches this row only through the cells
            ' set here.
            With riga(13)
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 26.2, 100, 19.2)
                .MergeRight = 3
                .Format.Alignment = ParagraphAlignment.Center
                .Format.Font.Size = 12
                .Format.Font.Bold = True

                .AddParagraph("ENERGETICA")

            End With
            ' "Se nuovi:" introduces the value shown with the green arrow in rows 7–8. "Se
            ' esistenti:" in row 10 introduces the value with the yellow arrow.
            With riga(19)
                .MergeRight = 2
                .AddParagraph("Se nuovi:")
                .VerticalAlignment = VerticalAlignment.Bottom

            End With

            riga(21).Borders.Right.Width = 1

            riga = tab.AddRow()

            ' The class letter is printed at 24 points over rows 7–8, from the same string that
            ' chose the scale image.
            With riga(13)
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 26.2, 100, 19.2)
                .MergeDown = 1
                .MergeRight = 3
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                .Format.Font.Size = 24
                .Format.Font.Bold = True
                .Format.Font.Color = verde

                .AddParagraph(classe)

            End With

            With riga(19)
                .MergeDown = 1
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\frecciaVerde.png")
                .Borders.Left.Width = 1
            End With

            With riga(20)
                .MergeDown = 1
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                .Format.Font.Bold = True
                .Format.Font.Size = 9
                ' EPnrenRif is indexed by edif.bAnnoRif. "0.0" keeps one decimal and uses the
                ' current culture's separator, so 45.27 shows as "45.3" or "45,3".
                .AddParagraph(cert.EPnrenRif(edif.bAnnoRif).ToString("0.0") & " (EPgl,nren)")
            End With

            With riga(21)
                .MergeDown = 1
                .Borders.Right.Width = 1
            End With

            riga = tab.AddRow()

            riga(21).Borders.Right.Width = 1

            ' From this row the shaded area narrows to columns 13 and 16. Column 16 is merged over
            ' rows 9–12, and columns 14–15 form a white bordered box in between.
            riga = tab.AddRow()

            riga(13).Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 26.2, 100, 19.2)

            With riga(16)
                .MergeDown = 3
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 26.2, 100, 19.2)

            End With

            ' The box title is "EP" with "gl,nren" added as a subscript run in the same paragraph.
            ' It spans rows 9–10.
            With riga(14)
                .MergeRight = 1
                .MergeDown = 1
                .Borders.Top.Width = 1
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1

                .Format.Font.Bold = True
                .Format.Font.Size = 16
                .Format.Font.Color = verde
                .Format.Alignment = ParagraphAlignment.Center
                .VerticalAlignment = VerticalAlignment.Center
                With .AddParagraph("EP")
                    Dim riga2 = New MigraDoc.DocumentObjectModel.FormattedText
                    riga2.AddText("gl,nren")
                    riga2.Subscript = True
                    .Add(riga2)
                End With

            End With
            riga(21).Borders.Right.Width = 1

            riga = tab.AddRow()

            With riga(13)
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 26.2, 100, 19.2)
                .Borders.Right.Width = 1
            End With

            With riga(19)
                .MergeRight = 2
                .AddParagraph("Se esistenti:")

            End With

            riga(21).Borders.Right.Width = 1

            riga = tab.AddRow()

            With riga(13)
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 26.2, 100, 19.2)
                .Borders.Right.Width = 1
            End With

            With riga(14)
                .MergeRight = 1

                .Borders.Right.Width = 1
                .Borders.Left.Width = 1

                .Format.Alignment = ParagraphAlignment.Center
                .Format.Font.Size = 14
                .Format.Font.Color = verde
                .Format.Font.Bold = True
                ' The certificate's own EPnren is shown with one decimal. Example: 120.04 shows as
                ' "120.0".
                .AddParagraph(cert.EPnren.ToString("0.0"))

            End With

            With riga(19)
                .MergeDown = 1
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\frecciaGialla.png")

            End With

            ' The text "Z (EPgl,nren)" is written literally here. Unlike the green-arrow row, no
            ' certificate value is formatted into it.
            With riga(20)
                .MergeDown = 1
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                .Format.Font.Bold = True
                .Format.Font.Size = 9
                .AddParagraph("Z (EPgl,nren)")
            End With

            With riga(21)
                .MergeDown = 1
                .Borders.Right.Width = 1
            End With



            riga = tab.AddRow()

            With riga(13)
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 26.2, 100, 19.2)
                .Borders.Right.Width = 1
            End With

            ' The bottom border on this unit cell closes the EP box that was opened with a top
            ' border in row 9.
            With riga(14)
                .MergeRight = 1
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .Borders.Bottom.Width = 1

                .Format.Alignment = ParagraphAlignment.Center
                .VerticalAlignment = VerticalAlignment.Top
                .Format.Font.Color = verde
                .Format.Font.Bold = True
                .AddParagraph("kWh/m²anno")

            End With

            ' Row 13 holds the face indicators under each season picture. Three black-bordered
            ' cells (1–3 and 5–7) have their inner borders removed so they read as one box, and
            ' the icon sits in the middle cell.
            riga = tab.AddRow()

            With riga(1)
                .MergeDown = 1
                .Borders.Width = 1
                .Borders.Color = Colors.Black
                .Borders.Right.Width = 0

            End With

            With riga(2)
                .MergeDown = 1
                .Borders.Color = Colors.Black
                .Borders.Width = 1
                .Borders.Left.Width = 0
                .Borders.Right.Width = 0


                ' indHnd and indCnd map 1 to faccAlta, 2 to faccMedia and 3 to faccBassa. Any
                ' other value leaves the box empty.
                Select Case cert.indHnd
                    Case 1
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccAlta.png")
                    Case 2
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccMedia.png")
                    Case 3
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccBassa.png")
                End Select

            End With

            With riga(3)
                .MergeDown = 1
                .Borders.Width = 1
                .Borders.Color = Colors.Black
                .Borders.Left.Width = 0

            End With

            With riga(5)
                .MergeDown = 1
                .Borders.Width = 1
                .Borders.Color = Colors.Black
                .Borders.Right.Width = 0

            End With

            With riga(6)
                .MergeDown = 1
                .Borders.Color = Colors.Black
                .Borders.Width = 1
                .Borders.Left.Width = 0
                .Borders.Right.Width = 0

                Select Case cert.indCnd
                    Case 1
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccAlta.png")
                    Case 2
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccMedia.png")
                    Case 3
                        .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccBassa.png")
                End Select

            End With

            With riga(7)
                .MergeDown = 1
                .Borders.Width = 1
                .Borders.Color = Colors.Black
                .Borders.Left.Width = 0

            End With

            With riga(9)
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
            End With

            ' This row closes the bottom of the shaded block across columns 13–16.
            With riga(13)
                .MergeRight = 3
                .Shading.Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 26.2, 100, 19.2)


            End With

            With riga(18)
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
            End With

            riga(21).Borders.Right.Width = 1

            riga = tab.AddRow()

            With riga(9)
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
            End With

            ' The "-" and "Meno efficiente" markers span rows 14–15 and sit just below the scale
            ' image, which ends at row 13.
            With riga(10)
                .MergeDown = 1
                .Borders.Left.Width = 1
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Right
                With .AddParagraph("-")
                    .Format.Font.Size = 20
                    .Format.Font.Bold = True
                    .Format.Font.Color = Colors.Red
                End With

            End With

            With riga(11)
                .MergeDown = 1
                .VerticalAlignment = VerticalAlignment.Center
                With .AddParagraph("Meno efficiente")
                    .Format.Font.Size = 7
                    .Format.Font.Bold = True
                End With

            End With

            With riga(18)
                .Borders.Bottom.Width = 0
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
            End With

            With riga(19)
                .MergeRight = 2
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
            End With

            riga(21).Borders.Right.Width = 1

            ' Row 15 is the last row. The row-level bottom border closes each panel. The gap
            ' columns 9 and 18 then drop theirs so that no line bridges the gaps.
            riga = tab.AddRow()
            riga.Borders.Bottom.Width = 1

            ' The left panel's closing cell spans columns 0–8 because the margin cell merged from
            ' row 2 stops at row 14.
            With riga(0)
                .MergeRight = 8
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
            End With

            riga(9).Borders.Bottom.Width = 0

            With riga(18)
                .Borders.Bottom.Width = 0
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
            End With

            With riga(19)
                .MergeRight = 2
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
            End With

            riga(21).Borders.Right.Width = 1

        End With

    End Sub
#End Region

End Class
