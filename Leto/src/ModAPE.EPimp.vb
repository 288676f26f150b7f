' Builds the section on the global energy performance of the systems and the estimated consumption
' as MigraDoc tables appended to a given section. The data comes from the whole building, from one
' entry of UnitImm, or from certConv, depending on the ID passed in. A scaling factor, the chosen
' certificate's QPtot divided by the building's QPtot, is applied to every per-source quantity
' read from Prog.edif. The EP and CO2 figures are taken unscaled from the chosen certificate.
' Prog.edif.CalcUsoCombust runs before any per-source value is read.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.DocumentObjectModel.Shapes
Imports torvemex.base

Partial Module ModAPE
    ''' <summary>
    ''' IDcert -1 selects certConv, 0 selects certEdif, and any other value N selects UnitImm(N -
    ''' 1). Both tables are appended after whatever sec already holds.
    ''' </summary>
    Private Sub ScriviEPimp(ByRef sec As Section, IDcert As Integer)
        'scrive la subsection riguardante EP e impianti

        Dim cert As New ClsCertificato
        Dim fact As Double
        ' With a zero building QPtot nothing is written at all, so the section is simply absent
        ' and the division in fact is never reached.
        If Prog.edif.QPtot = 0 Then
            Exit Sub
        End If

        ' Example: with a building QPtot of 200 and a unit QPtot of 50, fact is 0.25, so 1000 Sm³
        ' of building gas prints as 250.0 Sm³. For the whole building (case 0) fact is exactly 1.
        Select Case IDcert
            Case -1
                cert = Prog.edif.certConv
                fact = cert.QPtot / Prog.edif.QPtot
            Case 0
                cert = Prog.edif.certEdif
                fact = 1
            Case Else
                ' IDcert 1 maps to UnitImm(0), so a positive ID is one-based.
                cert = Prog.edif.UnitImm(IDcert - 1)
                fact = cert.QPtot / Prog.edif.QPtot
        End Select

        ' The title table's columns total 18.4 cm, the same as the seven columns of the main table
        ' below, so both tables line up.
        Dim table As Table = sec.AddTable
        table.AddColumn("14.0cm")
        table.AddColumn("4.4cm")
        table.Borders.Width = 0
        table.Borders.Color = verde
        Dim row As Row = table.AddRow
        ' Every border is width 0 except this thick green top line.
        row.Borders.Top.Width = 3
        Dim cella As Cell = row.Cells(0)
        cella.Shading.Color = verde
        cella.AddParagraph("PRESTAZIONE ENERGETICA GLOBALE DEGLI IMPIANTI E CONSUMI STIMATI")
        cella.Style = "Heading1"
        cella.Format.Alignment = ParagraphAlignment.Center
        row = table.AddRow
        row.Cells(0).MergeRight = 1
        row.Cells(0).AddParagraph("La sezione riporta l’indice di prestazione energetica rinnovabile e non rinnovabile, nonché una stima dell’energia consumata annualmente dall’immobile secondo un uso standard.")

        ' A 2-point empty paragraph serves as a thin gap between the two tables.
        sec.AddParagraph.Format.Font.Size = 2
        ' The outer 0.3 cm columns 0 and 6 are blank side strips. Column 2 holds the checkbox
        ' image, column 3 the source name, column 4 the quantity and column 5 the performance
        ' indices.
        table = sec.AddTable
        table.AddColumn("0.3cm")
        table.AddColumn("0.4cm")
        table.AddColumn("1.2cm")
        table.AddColumn("7.2cm")
        table.AddColumn("4.2cm")
        table.AddColumn("4.8cm")
        table.AddColumn("0.3cm")
        table.Borders.Color = verde
        table.Borders.Width = 1
        ' Removing the border between columns 1 and 2 makes them read as a single checkbox cell.
        table.Columns(1).Borders.Right.Width = 0
        table.Columns(2).Borders.Left.Width = 0
        table.Columns(4).Format.Alignment = ParagraphAlignment.Center
        table.Columns(5).Format.Alignment = ParagraphAlignment.Center

        row = table.AddRow
        cella = row.Cells(0)
        cella.MergeRight = 6
        cella.Borders.Bottom.Width = 0
        cella.AddParagraph("Prestazioni energetiche degli impianti e stima dei consumi di energia")
        cella.Style = "Heading2"


        row = table.AddRow
        With row
            .Shading.Color = Colors.LightGray
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Bold = True
            .TopPadding = "0.2cm"
            .BottomPadding = "0.2cm"
        End With
        cella = row.Cells(0)
        ' Cells 0 to 2 of the header row are merged and made transparent, which cancels the row's
        ' gray shading over the left strip and checkbox area.
        cella.MergeRight = 2
        cella.Borders.Top.Width = 0
        cella.Borders.Bottom.Width = 0
        cella.Shading.Color = Colors.Transparent
        row.Cells(3).AddParagraph("FONTI ENERGETICHE UTILIZZATE")
        With row.Cells(4)
            .AddParagraph("Quantità annua consumata in uso standard")
            .AddParagraph("(specificare unità di misura)")
        End With
        row.Cells(5).AddParagraph("Indici di prestazione energetica globali ed emissioni")
        cella = row.Cells(6)
        cella.Shading.Color = Colors.Transparent
        ' The right strip spans this header row plus the 14 source rows below. Adding or removing
        ' a source row means changing this count, the MergeDown of 13 on the left strip, and the
        ' three column-5 merges.
        cella.MergeDown = 14
        cella.Borders.Top.Width = 0
        cella.Borders.Bottom.Width = 0


        ' Keep this call ahead of the first Prog.edif(i) read so that every row below uses its
        ' result.
        Prog.edif.CalcUsoCombust()

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        cella = row.Cells(0)
        ' The left strip spans all 14 source rows, from electricity down to "Altro".
        cella.MergeDown = 13
        cella.Borders.Top.Width = 0
        cella.Borders.Bottom.Width = 0
        row.Cells(1).Borders.Right.Width = 0
        With row.Cells(2)
            .Borders.Left.Width = 0
            ' A crossed box is drawn when the value is nonzero, but the quantity appears only when
            ' it is above zero. A negative value therefore gets a crossed box with an empty
            ' quantity cell.
            If Prog.edif(0) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        row.Cells(3).AddParagraph("Energia elettrica da rete")
        If Prog.edif(0) > 0 Then
            ' The quantity is the building value times fact with one decimal. The decimal
            ' separator follows the current culture.
            row.Cells(4).AddParagraph((Prog.edif(0) * fact).ToString("0.0") & " kWh")
        End If
        cella = row.Cells(5)
        ' This index cell covers five rows, electricity through gasolio. Together with the
        ' five-row renewable merge and the four-row CO2 merge it fills column 5 for all 14 rows.
        cella.MergeDown = 4
        cella.AddParagraph("Indice della prestazione energetica non rinnovabile")
        Dim par As Paragraph
        par = cella.AddParagraph("EP")
        Dim text As FormattedText = New FormattedText
        text.AddText("gl,nren")
        text.Subscript = True
        par.Add(text)

        cella.AddParagraph("kWh/m² anno")
        cella.AddParagraph(cert.EPnren.ToString("0.0"))

        ' Rows alternate white and gray. Gray rows use the "Grigio" image variants so the checkbox
        ' background matches the row shading.
        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row.Shading.Color = Colors.LightGray
        With row.Cells(2)
            If Prog.edif(1) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        row.Cells(3).AddParagraph("Gas naturale")
        If Prog.edif(1) > 0 Then
            row.Cells(4).AddParagraph((Prog.edif(1) * fact).ToString("0.0") & " Sm³")
        End If

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        With row.Cells(2)
            If Prog.edif(2) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        row.Cells(3).AddParagraph("GPL")
        If Prog.edif(2) > 0 Then
            row.Cells(4).AddParagraph((Prog.edif(2) * fact).ToString("0.0") & " Sm³")
        End If

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row.Shading.Color = Colors.LightGray
        With row.Cells(2)
            If Prog.edif(5) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        row.Cells(3).AddParagraph("Carbone")
        If Prog.edif(5) > 0 Then
            row.Cells(4).AddParagraph((Prog.edif(5) * fact).ToString("0.0") & " kg")
        End If

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        With row.Cells(2)
            ' Indices 3 and 4 are added together and shown as a single row in kg.
            If Prog.edif(3) + Prog.edif(4) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        row.Cells(3).AddParagraph("Gasolio e Olio combustibile")
        If Prog.edif(3) + Prog.edif(4) > 0 Then
            row.Cells(4).AddParagraph(((Prog.edif(3) + Prog.edif(4)) * fact).ToString("0.0") & " kg")
        End If

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row.Shading.Color = Colors.LightGray
        With row.Cells(2)
            If Prog.edif(6) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        row.Cells(3).AddParagraph("Biomasse solide")
        If Prog.edif(6) > 0 Then
            row.Cells(4).AddParagraph((Prog.edif(6) * fact).ToString("0.0") & " kg")

        End If

        ' This merge starts on a gray row. Without the transparent shading the whole five-row
        ' index cell would take the row's gray.
        cella = row.Cells(5)
        cella.MergeDown = 4
        cella.Shading.Color = Colors.Transparent
        cella.AddParagraph("Indice della prestazione energetica rinnovabile")
        par = cella.AddParagraph("EP")
        text = New FormattedText
        text.AddText("gl,ren")
        text.Subscript = True
        par.Add(text)

        cella.AddParagraph("kWh/m² anno")
        cella.AddParagraph(cert.EPren.ToString("0.0"))

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        With row.Cells(2)
            If Prog.edif(7) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        row.Cells(3).AddParagraph("Biomasse liquide")
        If Prog.edif(7) > 0 Then
            row.Cells(4).AddParagraph((Prog.edif(7) * fact).ToString("0.0") & " kg")
        End If

        ' Biomasse gassose, Eolico, Teleraffrescamento and Altro always show an empty box and no
        ' quantity.
        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row.Shading.Color = Colors.LightGray
        With row.Cells(2)
            .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
        End With
        row.Cells(3).AddParagraph("Biomasse gassose")

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        With row.Cells(2)
            If Prog.edif(11) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        row.Cells(3).AddParagraph("Solare fotovoltaico")
        If Prog.edif(11) > 0 Then
            row.Cells(4).AddParagraph((Prog.edif(11) * fact).ToString("0.0") & " kWh")
        End If

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row.Shading.Color = Colors.LightGray
        With row.Cells(2)
            If Prog.edif(12) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        row.Cells(3).AddParagraph("Solare termico")
        If Prog.edif(12) > 0 Then
            row.Cells(4).AddParagraph((Prog.edif(12) * fact).ToString("0.0") & " kWh")
        End If

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        With row.Cells(2)
            .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
        End With
        row.Cells(3).AddParagraph("Eolico")

        cella = row.Cells(5)
        ' The CO2 cell spans four rows, from Eolico down to "Altro", and so completes column 5.
        cella.MergeDown = 3
        par = cella.AddParagraph("Emissioni di CO")
        text = New FormattedText
        text.AddText("2")
        text.Subscript = True
        par.Add(text)

        cella.AddParagraph("kg/m² anno")
        cella.AddParagraph(cert.CO2.ToString("0.0"))

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row.Shading.Color = Colors.LightGray
        With row.Cells(2)
            If Prog.edif(9) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        row.Cells(3).AddParagraph("Teleriscaldamento")
        If Prog.edif(9) > 0 Then
            row.Cells(4).AddParagraph((Prog.edif(9) * fact).ToString("0.0") & " kWh")
        End If

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        With row.Cells(2)
            .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
        End With
        row.Cells(3).AddParagraph("Teleraffrescamento")

        row = table.AddRow
        row.VerticalAlignment = VerticalAlignment.Center
        row.Shading.Color = Colors.LightGray
        ' The bottom borders of both strip columns are cleared on the last source row so the side
        ' strips run open into the closing row.
        row.Cells(0).Borders.Bottom.Width = 0
        With row.Cells(2)
            .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
        End With
        row.Cells(3).AddParagraph("Altro (specificare)")
        row.Cells(6).Borders.Bottom.Width = 0


        ' A final row spans all seven columns with no top border, and its bottom border closes the
        ' green frame.
        row = table.AddRow
        cella = row.Cells(0)
        cella.MergeRight = 6
        cella.Borders.Top.Width = 0

    End Sub


End Module
