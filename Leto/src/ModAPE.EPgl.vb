' Renders the global energy performance section of an energy certificate into a MigraDoc section.
' ScriviEPgl picks one certificate from Prog.edif by its IDcert code. It then adds a two-column
' title table, a thin spacer and a 22-column, 16-row grid. The grid holds the winter/summer
' indicators, the energy class, EPgl,nren and the reference values for similar buildings. The
' layout rests on cell merges: a cell merged right or down covers its neighbours, so later rows
' must only style cells that start a block. Class labels and indicator codes pick PNG files under
' percorsoAppl\Resources\APE.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.DocumentObjectModel.Styles
Imports System.Drawing.Printing
Imports MigraDoc.DocumentObjectModel.Shapes
Imports torvemex.base.ZenvozoIO

Partial Module ModAPE

    ''' <summary>
    ''' IDcert decides which certificate feeds the grid's values. -1 selects the conventional one, 0
    ''' the building one, and any positive n selects UnitImm item n-1. IDcert = -1 also swaps the
    ''' reference column for a single image. sec is filled in place, so the tables follow whatever
    ''' the section already holds.
    ''' </summary>
    Private Sub ScriviEPgl(ByRef sec As Section, ByVal IDcert As Integer)
        Dim cert As New ClsCertificato

        'in IDcert si può passare: -1 per convenzionale, 0 per edificio di riferimento, 1 2 3 ecc per le unità immobiliari
        '(le unità immobiliari sono automaticamente considerare edifici di riferimento)
        Select Case IDcert
            Case -1
                cert = Prog.edif.certConv
            Case 0
                cert = Prog.edif.certEdif
            Case Else
                ' UnitImm is indexed from zero and units are numbered from 1: IDcert = 3 reads
                ' UnitImm.Item(2).
                cert = Prog.edif.UnitImm.Item(IDcert - 1)
        End Select

        ' Title table. Its two columns total 12.2 + 6.2 = 18.4 cm, the same overall width as the
        ' 22-column grid below, so the two tables line up.
        Dim T As Table = sec.AddTable
        With T
            .AddColumn(Unit.FromCentimeter(12.2))
            .AddColumn(Unit.FromCentimeter(6.2))

            .Borders.Width = Unit.FromCentimeter(0)
            .Borders.Color = verde
        End With

        Dim r As Row = T.AddRow
        r.Borders.Top.Width = 3
        With r.Cells(0)
            With .Shading
                .Color = verde
            End With
            .AddParagraph("PRESTAZIONE ENERGETICA GLOBALE E DEL FABBRICATO")
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With

        r = T.AddRow
        With r.Cells(0)
            ' MergeRight = 1 spans both columns, so the description runs the full 18.4 cm width.
            .MergeRight = 1
            .AddParagraph("La sezione riporta l’indice di prestazione energetica globale non rinnovabile in funzione del fabbricato e dei servizi energetici presenti, " & _
                          "nonché la prestazione energetica del fabbricato, al netto del rendimento degli impianti presenti.")
        End With


        ' A paragraph with a 2-point font gives only a very thin gap between the title table and
        ' the grid.
        sec.AddParagraph.Format.Font.Size = 2

        T = sec.AddTable
        With T
            ' The trailing numbers are the indexes used later in r.Cells(n). Columns 0-8 (5.9 cm)
            ' form the winter/summer panel and 10-17 (9.1 cm) the class panel. Columns 19-21 (3.2
            ' cm) hold the references. The 0.1 cm columns 9 and 18 act as gaps whose side borders
            ' draw the dividers. Total: 5.9 + 0.1 + 9.1 + 0.1 + 3.2 = 18.4 cm.
            .AddColumn(Unit.FromCentimeter(0.2)) '0
            .AddColumn(Unit.FromCentimeter(0.8)) '1
            .AddColumn(Unit.FromCentimeter(1.1)) '2
            .AddColumn(Unit.FromCentimeter(0.8)) '3
            .AddColumn(Unit.FromCentimeter(0.1)) '4
            .AddColumn(Unit.FromCentimeter(0.8)) '5
            .AddColumn(Unit.FromCentimeter(1.1)) '6
            .AddColumn(Unit.FromCentimeter(0.8)) '7
            .AddColumn(Unit.FromCentimeter(0.2)) '8
            .AddColumn(Unit.FromCentimeter(0.1)) '9
            .AddColumn(Unit.FromCentimeter(2.1)) '10
            .AddColumn(Unit.FromCentimeter(3.4)) '11
            .AddColumn(Unit.FromCentimeter(0.8)) '12
            .AddColumn(Unit.FromCentimeter(0.1)) '13
            .AddColumn(Unit.FromCentimeter(1.7)) '14
            .AddColumn(Unit.FromCentimeter(0.8)) '15
            .AddColumn(Unit.FromCentimeter(0.1)) '16
            .AddColumn(Unit.FromCentimeter(0.1)) '17
            .AddColumn(Unit.FromCentimeter(0.1)) '18
            .AddColumn(Unit.FromCentimeter(0.4)) '19
            .AddColumn(Unit.FromCentimeter(2.4)) '20
            .AddColumn(Unit.FromCentimeter(0.4)) '21

            .Borders.Color = verde
            .Borders.Width = 0
        End With

        r = T.AddRow
        r.Borders.Top.Width = 1

        With r.Cells(0)
            ' Cells 0-8 merge into one heading block over rows 1 and 2, so row 2 must not put
            ' content into columns 0-8.
            .MergeRight = 8
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
            .MergeDown = 1
            .AddParagraph("Prestazione energetica del fabbricato")
            .Style = "Heading2"
        End With

        r.Cells(9).Borders.Top.Width = 0
        With r.Cells(10)
            .MergeRight = 7
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
            .AddParagraph("Prestazione energetica globale")
            .Style = "Heading2"
        End With

        r.Cells(18).Borders.Top.Width = 0
        With r.Cells(19)
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
            .MergeRight = 2
            ' With the conventional certificate (IDcert = -1), MergeDown = 15 covers rows 1
            ' through 16, the whole height of the grid. The reference column then shows only the
            ' image, and the later rows' styling of cells 19-21 falls inside that merged block.
            If IDcert = -1 Then
                .MergeDown = 15
                .AddImage(percorsoAppl & "\Resources\APE\RifAltriGrigia.png")
            Else
                .AddParagraph("Riferimenti")
                .Style = "Heading2"
            End If
        End With

        With r.Cells(21)
            .Borders.Right.Width = 1
            .MergeDown = 5
        End With

        '================================
        r = T.AddRow

        ' Row 2 opens the vertical dividers. Cells 9 and 18 merge down 12 rows (rows 2-14), and
        ' rows 14-16 style those columns again for the last stretch.
        r.TopPadding = "0.1cm"

        With r.Cells(9)
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
            .MergeDown = 12
        End With
        With r.Cells(13)
            .MergeRight = 1
            .Shading.Color = Color.FromCmyk(100, 0, 100, 49.8)
            .Format.Font.Color = Colors.White
            .Format.Font.Bold = True
            .Format.Font.Size = 9
            .AddParagraph("EDIFICIO A ENERGIA")
        End With

        With r.Cells(15)
            .MergeRight = 1
            .Shading.Color = Color.FromCmyk(100, 0, 100, 49.8)
            ' The nZEB box always reads certEdif.BnZeb, whatever IDcert selected. The value 2
            ' draws the crossed square; any other value draws the empty one.
            If Prog.edif.certEdif.BnZeb = 2 Then
                .AddImage(percorsoAppl & "\Resources\APE\quadrCroceNero.png")
            Else
                .AddImage(percorsoAppl & "\Resources\APE\quadratoNero.png")
            End If
        End With

        With r.Cells(18)
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
            .MergeDown = 12
        End With

        ' The "similar buildings" note spans columns 19-21 over rows 2-4. Row 5 then places the
        ' reference class in cell 20 just below it.
        With r.Cells(19)
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
            .MergeRight = 2
            .MergeDown = 2
            .Format.Font.Color = verde
            .Format.Font.Bold = True
            .AddParagraph("Gli immobili simili avrebbero in media la seguente classificazione:")
        End With

        With r.Cells(21)
            .Borders.Right.Width = 1
            .MergeDown = 3
        End With
        '=============================================

        r = T.AddRow


        With r.Cells(0)
            .Borders.Left.Width = 1
            ' The left border of cell 0 merged down 12 rows (rows 3-15) draws the outer left edge
            ' of the winter/summer panel. Row 16 closes it with its own merged cell.
            .MergeDown = 12
        End With

        ' INVERNO and ESTATE each span three columns (1-3 and 5-7) over rows 3-4. Column 4 stays
        ' as the gap between them.
        With r.Cells(1)
            .MergeDown = 1
            .MergeRight = 2
            .Borders.Color = Colors.Black
            .Borders.Width = 1
            .Shading.Color = Color.FromCmyk(4.5, 0, 8.9, 12.2)
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Bold = True
            .AddParagraph("INVERNO")
        End With
        With r.Cells(5)
            .MergeDown = 1
            .MergeRight = 2
            .Borders.Color = Colors.Black
            .Borders.Width = 1
            .Shading.Color = Color.FromCmyk(4.5, 0, 8.9, 12.2)
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Bold = True
            .AddParagraph("ESTATE")
        End With

        ' "+" and "Più efficiente" mark the top of the class scale image that row 5 places in
        ' columns 10-11. Row 15 adds the matching "-" and "Meno efficiente" below it.
        With r.Cells(10)
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Right
            With .AddParagraph("+")
                .Format.Font.Size = 20
                .Format.Font.Bold = True
                .Format.Font.Color = verde
            End With
        End With
        With r.Cells(11)
            .VerticalAlignment = VerticalAlignment.Center
            With .AddParagraph("Più efficiente")
                .Format.Font.Size = 7
                .Format.Font.Bold = True
            End With
        End With
        With r.Cells(13)
            .MergeRight = 3
            .Shading.Color = Color.FromCmyk(100, 0, 100, 49.8)
            .Format.Font.Color = Colors.White
            .Format.Font.Bold = True
            .Format.Font.Size = 9
            .AddParagraph("QUASI ZERO")
        End With

        '==========================
        r = T.AddRow
        ' This row holds no content. The 2-point font only keeps it very low, as a thin gap under
        ' the headers.
        r.Format.Font.Size = 2

        '==========================
        r = T.AddRow

        ' The season images merge down 8 rows (rows 5-13), leaving rows 14-15 free for the quality
        ' icons under each.
        With r.Cells(1)
            .MergeDown = 8
            .MergeRight = 2
            .Borders.Color = Colors.Black
            .Borders.Width = 1
            .Shading.Color = Color.FromCmyk(20, 0, 0, 0)
            .AddImage(percorsoAppl & "\Resources\APE\inverno.png")
        End With
        With r.Cells(5)
            .MergeDown = 8
            .MergeRight = 2
            .Borders.Color = Colors.Black
            .Borders.Width = 1
            .Shading.Color = Color.FromCmyk(0, 15.7, 31, 0)
            .AddImage(percorsoAppl & "\Resources\APE\estate.png")
        End With


        Dim classeCEE As String = cert.classe

        With r.Cells(10)
            .MergeRight = 1
            .MergeDown = 9
            ' Only the labels A4, A3, A2, A1 and B to G match, and the comparison is
            ' case-sensitive. Any other value, such as an empty or lower-case class, leaves the
            ' scale cell without an image. The same text is still printed as the large class label
            ' in row 8.
            Select Case classeCEE
                Case "A4"
                    .AddImage(percorsoAppl & "\Resources\APE\classeA4.png")
                Case "A3"
                    .AddImage(percorsoAppl & "\Resources\APE\classeA3.png")
                Case "A2"
                    .AddImage(percorsoAppl & "\Resources\APE\classeA2.png")
                Case "A1"
                    .AddImage(percorsoAppl & "\Resources\APE\classeA1.png")
                Case "B"
                    .AddImage(percorsoAppl & "\Resources\APE\classeB.png")
                Case "C"
                    .AddImage(percorsoAppl & "\Resources\APE\classeC.png")
                Case "D"
                    .AddImage(percorsoAppl & "\Resources\APE\classeD.png")
                Case "E"
                    .AddImage(percorsoAppl & "\Resources\APE\classeE.png")
                Case "F"
                    .AddImage(percorsoAppl & "\Resources\APE\classeF.png")
                Case "G"
                    .AddImage(percorsoAppl & "\Resources\APE\classeG.png")
            End Select
        End With

        With r.Cells(13)
            .Shading.Color = Color.FromCmyk(0, 26.2, 100, 19.2)
            .MergeDown = 1
            .MergeRight = 3
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Size = 16
            .Format.Font.Bold = True
            .AddParagraph("CLASSE")
        End With

        ' cert.classeRif is printed unchanged. Row 8 also uses it to build the arrow image name.
        With r.Cells(20)
            .MergeDown = 1
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Size = 16
            .Format.Font.Bold = True
            .AddParagraph(cert.classeRif)
        End With
        r.Cells(21).Borders.Right.Width = 1


        '==========================
        r = T.AddRow

        r.Cells(21).Borders.Right.Width = 1
        '==========================

        r = T.AddRow

        With r.Cells(13)
            .Shading.Color = Color.FromCmyk(0, 26.2, 100, 19.2)
            .MergeRight = 3
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Size = 12
            .Format.Font.Bold = True
            .AddParagraph("ENERGETICA")
        End With

        ' Bottom alignment puts "Se nuovi:" just above the arrow and value that row 8 shows for
        ' new buildings.
        With r.Cells(19)
            .MergeRight = 2
            .AddParagraph("Se nuovi:")
            .VerticalAlignment = VerticalAlignment.Bottom
        End With
        r.Cells(21).Borders.Right.Width = 1

        '==========================
        r = T.AddRow

        With r.Cells(13)
            .Shading.Color = Color.FromCmyk(0, 26.2, 100, 19.2)
            .MergeDown = 1
            .MergeRight = 3
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Size = 24
            .Format.Font.Bold = True
            .Format.Font.Color = verde
            .AddParagraph(classeCEE)
        End With
        With r.Cells(19)
            .MergeDown = 1
            ' The arrow file name is built straight from classeRif: a reference class of "B" loads
            ' frecciaB.png. A class with no matching file on disk fails when the image is loaded.
            .AddImage(percorsoAppl & "\Resources\APE\freccia" & cert.classeRif & ".png")
            .Borders.Left.Width = 1
        End With
        With r.Cells(20)
            .MergeDown = 1
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Bold = True
            .Format.Font.Size = 9
            ' ToString("0.0") rounds to one decimal, e.g. 45.678 gives "45.7", using the current
            ' culture's decimal separator.
            .AddParagraph(cert.EPnrenRif.ToString("0.0") & " (EPgl,nren)")
        End With
        With r.Cells(21)
            .MergeDown = 1
            .Borders.Right.Width = 1
        End With


        '==========================
        r = T.AddRow

        r.Cells(21).Borders.Right.Width = 1

        '==========================
        r = T.AddRow

        ' In rows 10-13 the shaded cells 13 and 16 frame the bordered EP box in columns 14-15.
        ' This keeps the class panel's background colour around the box.
        r.Cells(13).Shading.Color = Color.FromCmyk(0, 26.2, 100, 19.2)
        With r.Cells(16)
            .MergeDown = 3
            .Shading.Color = Color.FromCmyk(0, 26.2, 100, 19.2)
        End With
        With r.Cells(14)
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
            Dim p As Paragraph = .AddParagraph("EP")
            ' A FormattedText with Subscript set is added after "EP", so the label reads EP with
            ' "gl,nren" as a subscript.
            Dim ft As New FormattedText
            ft.AddText("gl,nren") ' add the ordinary text
            ft.Subscript = True ' format the text as subscript
            p.Add(ft)
        End With
        r.Cells(21).Borders.Right.Width = 1

        '==========================
        r = T.AddRow
        With r.Cells(13)
            .Shading.Color = Color.FromCmyk(0, 26.2, 100, 19.2)
            .Borders.Right.Width = 1
        End With
        With r.Cells(19)
            .MergeRight = 2
            .AddParagraph("Se esistenti:")
        End With
        r.Cells(21).Borders.Right.Width = 1

        '==========================
        r = T.AddRow

        With r.Cells(13)
            .Shading.Color = Color.FromCmyk(0, 26.2, 100, 19.2)
            .Borders.Right.Width = 1
        End With

        With r.Cells(14)
            .MergeRight = 1
            .Borders.Right.Width = 1
            .Borders.Left.Width = 1
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Size = 14
            .Format.Font.Color = verde
            .Format.Font.Bold = True
            .AddParagraph(cert.EPnren.ToString("0.0"))
        End With
        ' EPglNrenENEA returns the existing-building reference value for this certificate. That
        ' value then decides both the arrow and the text in this row.
        Dim perc As Double = EPglNrenENEA(cert)

        ' The arrow appears only for a positive value, whose class comes from cert.CalcClasse. A
        ' zero or negative value leaves cell 19 without an image.
        If perc > 0 Then
            With r.Cells(19)
                .MergeDown = 1
                .AddImage(percorsoAppl & "\Resources\APE\freccia" & cert.CalcClasse(perc) & ".png")
            End With
        End If

        With r.Cells(20)
            .MergeDown = 1
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Bold = True
            .Format.Font.Size = 9
            ' Zero prints "ND". Any other value, negative ones included, is printed with its
            ' default ToString, so unlike EPnrenRif above it is not fixed to one decimal.
            If perc = 0 Then
                .AddParagraph("ND (EPgl,nren)")
            Else
                .AddParagraph(perc.ToString & " (EPgl,nren)")
            End If
        End With
        With r.Cells(21)
            .MergeDown = 1
            .Borders.Right.Width = 1
        End With

        '==========================
        r = T.AddRow
        With r.Cells(13)
            .Shading.Color = Color.FromCmyk(0, 26.2, 100, 19.2)
            .Borders.Right.Width = 1
        End With
        With r.Cells(14)
            .MergeRight = 1
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
            ' The bottom border closes the EP box opened in row 10. Its sides come from rows 10-13
            ' and its top from row 10.
            .Borders.Bottom.Width = 1
            .Format.Alignment = ParagraphAlignment.Center
            .VerticalAlignment = VerticalAlignment.Top
            .Format.Font.Color = verde
            .Format.Font.Bold = True
            .AddParagraph("kWh/m²anno")
        End With

        '====================
        r = T.AddRow
        ' Each quality indicator is drawn across three cells (1-3, and 5-7 below). The outer cells
        ' drop their inner borders and the middle cell drops both side borders, so the three read
        ' as one black-framed box over rows 14-15.
        With r.Cells(1)
            .MergeDown = 1
            .Borders.Width = 1
            .Borders.Color = Colors.Black
            .Borders.Right.Width = 0
        End With
        With r.Cells(2)
            .MergeDown = 1
            .Borders.Color = Colors.Black
            .Borders.Width = 1
            .Borders.Left.Width = 0
            .Borders.Right.Width = 0
            ' indHnd 1, 2 and 3 select the faccAlta, faccMedia and faccBassa images. Any other
            ' value leaves the box empty. indCnd below works the same way for the summer box.
            Select Case cert.indHnd
                Case 1
                    .AddImage(percorsoAppl & "\Resources\APE\faccAlta.png")
                Case 2
                    .AddImage(percorsoAppl & "\Resources\APE\faccMedia.png")
                Case 3
                    .AddImage(percorsoAppl & "\Resources\APE\faccBassa.png")
            End Select
        End With
        With r.Cells(3)
            .MergeDown = 1
            .Borders.Width = 1
            .Borders.Color = Colors.Black
            .Borders.Left.Width = 0
        End With

        With r.Cells(5)
            .MergeDown = 1
            .Borders.Width = 1
            .Borders.Color = Colors.Black
            .Borders.Right.Width = 0
        End With
        With r.Cells(6)
            .MergeDown = 1
            .Borders.Color = Colors.Black
            .Borders.Width = 1
            .Borders.Left.Width = 0
            .Borders.Right.Width = 0
            Select Case cert.indCnd
                Case 1
                    .AddImage(percorsoAppl & "\Resources\APE\faccAlta.png")
                Case 2
                    .AddImage(percorsoAppl & "\Resources\APE\faccMedia.png")
                Case 3
                    .AddImage(percorsoAppl & "\Resources\APE\faccBassa.png")
            End Select
        End With
        With r.Cells(7)
            .MergeDown = 1
            .Borders.Width = 1
            .Borders.Color = Colors.Black
            .Borders.Left.Width = 0
        End With

        With r.Cells(9)
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
        End With

        With r.Cells(13)
            .MergeRight = 3
            .Shading.Color = Color.FromCmyk(0, 26.2, 100, 19.2)
        End With

        With r.Cells(18)
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
        End With

        r.Cells(21).Borders.Right.Width = 1
        '====================
        r = T.AddRow

        With r.Cells(9)
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
        End With


        ' "-" and "Meno efficiente" merge down into row 16, marking the lower end of the class
        ' scale opposite the "+" in row 3.
        With r.Cells(10)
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

        With r.Cells(11)
            .MergeDown = 1
            .VerticalAlignment = VerticalAlignment.Center
            With .AddParagraph("Meno efficiente")
                .Format.Font.Size = 7
                .Format.Font.Bold = True
            End With
        End With

        With r.Cells(18)
            .Borders.Bottom.Width = 0
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
        End With

        With r.Cells(19)
            .MergeRight = 2
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
        End With
        r.Cells(21).Borders.Right.Width = 1

        '==========================
        r = T.AddRow
        ' The last row's bottom border closes the whole grid. Cell 0 merged over columns 0-8
        ' completes the left panel's frame below the season boxes.
        r.Borders.Bottom.Width = 1

        With r.Cells(0)
            .MergeRight = 8
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
        End With

        r.Cells(9).Borders.Bottom.Width = 0

        With r.Cells(18)
            .Borders.Bottom.Width = 0
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
        End With

        With r.Cells(19)
            .MergeRight = 2
            .Borders.Left.Width = 1
            .Borders.Right.Width = 1
        End With
        ' Every row sets the right border of column 21 again, since that border only draws the
        ' grid's outer right edge where a cell starts there.
        r.Cells(21).Borders.Right.Width = 1
    End Sub

End Module
