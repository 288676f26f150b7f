' Builds the page furniture and closing sections of an energy performance certificate with
' MigraDoc, on behalf of the FrmCreaAtt form. DefinisciPdpAPE picks one certificate from edif by
' IDcert and stamps a header table and a page-number footer onto every section already in the
' document. ScriviFirma and ScriviLegenda append tables to a section passed in: ScriviFirma adds
' the signature block and ScriviLegenda adds the explanatory legend. DefinisciPdpAPE only walks
' the sections that exist when it runs, so it has to be called after all sections have been added.
' All tables share the form's verde colour and a total width of about 18.3 to 18.4 cm.
Imports System.Data.SqlClient

Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering

Imports torvemex.base

Partial Public Class FrmCreaAtt
    Inherits Form

    ' demarcazione Pdp APE
    Private Sub DefinisciPdpAPE(ByVal doc As Document, ByVal IDcert As Integer)
        Dim c As New ClsCertificato
        ' Certificate lookup used by this file: -1 picks certConv, 0 picks certEdif, and a
        ' positive n picks certificati(n - 1), so IDcert 3 reads index 2.
        Select Case IDcert
            Case -1 : c = edif.certConv
            Case 0 : c = edif.certEdif
            Case Else : c = edif.certificati(IDcert - 1)
        End Select

        Dim dc As ClsDatiCert = c.datiCert

        ' definisco la demarcazione pdp
        Dim f As New Paragraph
        f.AddText("Pag.")
        f.Format.SpaceAfter = "0.1cm"
        f.AddPageField()

        ' Footer table with columns of 17.2 + 1.2 = 18.4 cm. All borders are zeroed first and the
        ' top width is then set to 3, so only a thick rule across the top is drawn.
        Dim tabpdp As New Table
        With tabpdp
            .AddColumn("17.2cm")
            .AddColumn("1.2cm")
            .Borders.Width = 0
            .Borders.Top.Width = 3
            .Borders.Color = verde
        End With
        Dim ref As Row = tabpdp.AddRow

        ' Only the conventional certificate gets a centred, bold caption in the wide left cell;
        ' for the other certificates that cell stays empty.
        If IDcert = -1 Then
            ref.Cells(0).Format.Alignment = ParagraphAlignment.Center
            ref.Cells(0).Format.Font.Bold = True
            ref.Cells(0).AddParagraph("APE CONVENZIONALE - punto 12.2, allegato A del D.I. 6 agosto 2020")
        End If

        ' The narrow right cell is shaded verde and uses white text, so the page number shows as
        ' white on green.
        With ref.Cells(1)
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Color = Colors.White
            .Shading.Color = verde
            .Add(f)
        End With

        ' definisco header
        Dim tabhead As New Table
        ' The conventional header is one 18.3 cm column holding a single image from the
        ' application's Resources\APE folder.
        If IDcert = -1 Then
            tabhead.AddColumn("18.3cm")
            ref = tabhead.AddRow
            ref(0).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headApeConv.png")
        Else

            ' Standard header grid of six columns, 2.2 + 6.2 + 2.2 + 3.7 + 1.8 + 2.2 = 18.3 cm,
            ' matching the conventional header width.
            With tabhead
                .AddColumn("2.2cm")
                .AddColumn("6.2cm")
                .AddColumn("2.2cm")
                .AddColumn("3.7cm")
                .AddColumn("1.8cm")
                .AddColumn("2.2cm")
                .Borders.Width = 0
            End With

            ' aggiungo righe e celle
            ref = tabhead.AddRow
            ' Cell 0 has MergeDown = 1, so it spans both header rows; the second row's cell 0 is
            ' covered and never filled.
            With ref(0)
                With .Borders
                    .Width = 1
                    ' This cell's border gets its own CMYK colour instead of verde.
                    .Color = MigraDoc.DocumentObjectModel.Color.FromCmyk(0, 81.1, 100, 16.9)
                End With
                .MergeDown = 1
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                ' An empty logo path shows a light grey, bold "Logo Regione" placeholder. The font
                ' settings are cell-level format, so they still apply to the paragraph added just
                ' before them.
                If dc.logo = "" Then
                    .AddParagraph("Logo Regione")
                    .Format.Font.Color = Colors.LightGray
                    .Format.Font.Bold = True
                Else
                    ' Otherwise the cell shows the image that ZenvozoGraf.RidFoto returns for the
                    ' stored logo path.
                    .AddImage(ZenvozoGraf.RidFoto(dc.logo, 2, 1.8))
                End If
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
            End With
            ' MergeRight = 3 makes cell 1 span columns 1 to 4 of the first row; cell 5 spans both
            ' rows, like cell 0.
            ref(1).MergeRight = 3
            ref(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headApe0.png")
            ref(5).MergeDown = 1
            ref(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\logo.png")

            ' The second row fills only columns 1 to 4, alternating a label image with its value:
            ' the certificate code, then the validity date.
            ref = tabhead.AddRow()
            ref.Format.Alignment = ParagraphAlignment.Left
            ref.VerticalAlignment = VerticalAlignment.Top
            ref.Format.Font.Bold = True
            ref.Format.Font.Size = 9
            ref(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headApe1.png")
            ref(2).AddParagraph(dc.codAPE)
            ref(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headApe2.png")
            ' ToShortDateString formats the validity date in the current culture's short date
            ' pattern.
            ref(4).AddParagraph(dc.validAPE.ToShortDateString())

        End If

        ' applico footer e header
        For Each s As MigraDoc.DocumentObjectModel.Section In doc.Sections
            ' With odd/even headers enabled, even pages use the EvenPage slots and odd pages the
            ' Primary ones, so both slots get the same content.
            s.PageSetup.OddAndEvenPagesHeaderFooter = True
            ' Each slot of each section receives its own Clone, so no single table instance is
            ' attached to more than one header or footer.
            s.Footers.Primary.Add(tabpdp.Clone)
            s.Footers.EvenPage.Add(tabpdp.Clone)
            s.Headers.Primary.Add(tabhead.Clone)
            s.Headers.EvenPage.Add(tabhead.Clone)
        Next

    End Sub

    ' scrive firma APE
    Private Sub ScriviFirma(ByRef sec As Section, ByVal IDcert As Integer)
        Dim c As New ClsCertificato
        Select Case IDcert
            Case -1 : c = edif.certConv
            Case 0 : c = edif.certEdif
            Case Else : c = edif.certificati(IDcert - 1)
        End Select

        Dim dc As ClsDatiCert = c.datiCert

        ' Two columns, 6.6 + 11.8 = 18.4 cm, with no borders by default and bold text throughout.
        Dim tibox2 As Table = sec.AddTable
        With tibox2
            .AddColumn("6.6cm")
            .AddColumn("11.8cm")
            .Borders.Width = 0
            .Borders.Color = verde
            .Format.Font.Bold = True
        End With
        Dim ref As Row = tibox2.AddRow
        ref.BottomPadding = "0.2cm"

        ' The declaration of substitute notarial act is added for every certificate except the
        ' conventional one. For IDcert -1 the first row stays empty but keeps its 0.2 cm bottom
        ' padding.
        If IDcert <> -1 Then
            With ref.Cells(0)
                .Borders.Width = 1
                ' MergeRight = 1 spreads the declaration across both columns, and width 1 draws a
                ' verde frame around it.
                .MergeRight = 1
                .AddParagraph("Il presente attestato è reso, dal sottoscritto, in forma di dichiarazione sostitutiva di atto notorio ai sensi dell’articolo 47 del D.P.R. 445/2000 e dell’articolo 15, comma 1 del D.Lgs 192/2005 così come modificato dall’articolo 12 del D.L 63/2013.")
            End With
        End If

        ' An empty row whose 1 cm bottom padding leaves vertical space above the date and
        ' signature line.
        ref = tibox2.AddRow
        ref.BottomPadding = "1cm"
        ref = tibox2.AddRow
        ' The emission date goes on the left and the signature line on the right; the date uses
        ' the current culture's short format.
        ref.Cells(0).AddParagraph("Data di emissione: " & dc.DataEmiss.ToShortDateString())
        ref.Cells(1).AddParagraph("Firma e timbro del tecnico o firma digitale ______________________________")
    End Sub

    ''' <summary>
    ''' Appends the legend to sec. It is a stack of tables whose inner horizontal borders are
    ''' zeroed, so that on the page they read as one continuous verde box with sections for the
    ''' first, second and third pages.
    ''' </summary>
    Private Sub ScriviLegenda(ByRef sec As Section)

        ' Heading strip of 9.4 + 9.0 = 18.4 cm. The row's thick top rule runs the full width, and
        ' only the left cell is shaded and titled.
        Dim tab As Table = sec.AddTable
        With tab
            .AddColumn("9.4cm")
            .AddColumn("9.0cm")
            .Borders.Width = 0
            .Borders.Color = verde
        End With
        Dim ref As Row = tab.AddRow
        ref.Borders.Top.Width = 3
        With ref.Cells(0)
            .Shading.Color = verde
            .AddParagraph("LEGENDA E NOTE PER LA COMPILAZIONE")
            ' The Heading1 style is applied at cell level, so it also governs the title paragraph
            ' added just above.
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With

        ' An empty paragraph separates the heading strip from the bordered box below.
        sec.AddParagraph()

        ' First part of the box: one 18.4 cm column with verde borders of width 1 and justified
        ' text.
        Dim prscr As Table = sec.AddTable
        With prscr
            .AddColumn("18.4cm")
            .Borders.Width = 1
            .Borders.Color = verde
            .BottomPadding = "0.2cm"
            .Format.Alignment = ParagraphAlignment.Justify
        End With
        ref = prscr.AddRow
        ' Setting the bottom border to 0 lets this row run straight into the next row without a
        ' dividing line.
        ref.Borders.Bottom.Width = 0
        With ref(0).AddParagraph("Il presente documento attesta la ")
            .AddFormattedText("prestazione", TextFormat.Bold)
            .AddText(" e la ")
            .AddFormattedText("classe energetica", TextFormat.Bold)
            .AddText(" dell'edificio o dell’unità immobiliare, ovvero la quantità di ener-gia necessaria ad assicurare il comfort attraverso i diversi servizi erogati dai sistemi tecnici presenti, in condizioni convenzionali d’uso. " & _
            "Al fine di individuare le potenzialità di miglioramento della prestazione energetica, l’attestato riporta informazioni specifiche sulle prestazioni energetiche del fabbricato e degli impianti. Viene altresì indicata " & _
            "la classe energetica più elevata raggiungibile in caso di realizzazione delle misure migliorative consigliate, così come descritte nella sezione """)
            .AddFormattedText("raccomandazioni", TextFormat.Bold)
            .AddText(""" (pag.2).")
        End With

        ref = prscr.AddRow
        ' Middle rows zero both top and bottom borders, so only the box's left and right edges
        ' show.
        ref.Borders.Top.Width = 0
        ref.Borders.Bottom.Width = 0
        With ref.Cells(0)
            With .AddParagraph("PRIMA PAGINA")
                .Format.Font.Size = 9
                .Format.Font.Bold = True
                .Format.Font.Color = verde
            End With
            With .AddParagraph
                .AddFormattedText("Informazioni generali: ", TextFormat.Bold)
                .AddText(" tra le informazioni generali è riportata la motivazione alla base della redazione dell’APE." & _
                " Nell’ambito del periodo di validità, ciò non preclude l’uso dell’APE stesso per i fini di legge, anche se differenti da quelli ivi indicati.")
            End With
            With .AddParagraph
                .AddFormattedText("Prestazione energetica globale (EPgl,nren): ", TextFormat.Bold)
                .AddText("fabbisogno annuale di energia primaria non rinnovabile relativa a tutti i servizi ero-gati dai sistemi tecnici presenti, in base al quale è identificata la classe di prestazione dell’edificio in una scala da A4 (edificio più efficiente) a G (edificio meno efficiente).")
            End With
            With .AddParagraph
                .AddFormattedText("Prestazione energetica del fabbricato: ", TextFormat.Bold)
                .AddText("indice qualitativo del fabbisogno di energia necessario per il soddisfacimento del confort interno, indipendente dalla tipologia e dal rendimento degli impianti presenti." & _
                " Tale indice da un’indicazione di come l’edificio, d’estate e d’inverno, isola termicamente gli ambienti interni rispetto all’ambiente esterno. La scala di valutazione qualitativa utilizza-ta osserva il seguente criterio:")
            End With

        End With

        ' Quality scale strip with eight columns summing to 18.4 cm: an outer margin cell, three
        ' icon and label pairs, and an outer margin cell.
        Dim prsrli As Table = sec.AddTable
        With prsrli
            .AddColumn("3cm")
            .AddColumn("1cm")
            .AddColumn("3.1cm")
            .AddColumn("1cm")
            .AddColumn("3.2cm")
            .AddColumn("1cm")
            .AddColumn("3.1cm")
            .AddColumn("3cm")
            .Borders.Width = 1
            .Borders.Color = verde
            .Format.Alignment = ParagraphAlignment.Center
        End With

        ref = prsrli.AddRow
        With ref
            .VerticalAlignment = VerticalAlignment.Center
            ' The outer cells lose their top and bottom borders, so their outside edges continue
            ' the box's left and right sides.
            .Cells(0).Borders.Top.Width = 0
            .Cells(0).Borders.Bottom.Width = 0
            With .Cells(1)
                ' The icon cell drops its right border and the label cell drops its left border,
                ' so each icon and label reads as one framed unit.
                .Borders.Right.Width = 0
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccAlta.png")
            End With
            With .Cells(2)
                .Borders.Left.Width = 0
                .Format.Font.Bold = True
                .Format.Alignment = ParagraphAlignment.Center
                .AddParagraph("QUALITA' ALTA")
            End With
            With .Cells(3)
                .Borders.Right.Width = 0
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccMedia.png")
            End With
            With .Cells(4)
                .Borders.Left.Width = 0
                .Format.Font.Bold = True
                .Format.Alignment = ParagraphAlignment.Center
                .AddParagraph("QUALITA' MEDIA")
            End With
            With .Cells(5)
                .Borders.Right.Width = 0
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccBassa.png")
            End With
            With .Cells(6)
                .Borders.Left.Width = 0
                .Format.Font.Bold = True
                .Format.Alignment = ParagraphAlignment.Center
                .AddParagraph("QUALITA' BASSA")
            End With
            .Cells(7).Borders.Top.Width = 0
            .Cells(7).Borders.Bottom.Width = 0
        End With

        ' The box continues below the quality strip in a single 18.4 cm column with 0.2 cm padding
        ' above and below.
        Dim prsrli2 As Table = sec.AddTable
        With prsrli2
            .AddColumn("18.4cm")
            .Borders.Width = 1
            .Borders.Color = verde
            .BottomPadding = "0.2cm"
            .TopPadding = "0.2cm"
            .Format.Alignment = ParagraphAlignment.Justify
        End With
        ref = prsrli2.AddRow
        ref.Borders.Top.Width = 0
        ref.Borders.Bottom.Width = 0

        With ref.Cells(0)
            .AddParagraph("I valori di soglia per la definizione del livello di qualità, " & _
            "suddivisi per tipo di indicatore, sono riportati nelle Linee guida per l’attestazione energetica degli edifici " & _
            "di cui al decreto previsto dall’articolo 6, comma 12 del d.lgs. 192/2005.")
            With .AddParagraph
                .AddFormattedText("Edificio a energia quasi zero:", TextFormat.Bold)
                .AddText(" edificio ad altissima prestazione energetica, calcolata conformemente alle disposizioni del decreto legislativo " & _
                "19 agosto 2005, n. 192 e del decreto ministeriale sui requisiti minimi previsto dall’articolo 4, comma 1 del d.lgs. 192/2005. " & _
                "Il fabbisogno energetico molto basso o quasi nullo è coperto in misura significativa da energia da fonti rinnovabili, pro-dotta all’interno del confine del sistema (in situ). " & _
                "Una spunta sull’apposito spazio adiacente alla scala di classificazione indica l’appartenenza dell’edificio oggetto dell’APE a questa categoria.")
            End With
            With .AddParagraph
                .AddFormattedText("Riferimenti:", TextFormat.Bold)
                .AddText(" raffronto con l’indice di prestazione globale non rinnovabile di un edificio simile ma dotato dei requisiti minimi degli edifici nuovi, " & _
                "nonché con la media degli indici di prestazione degli edifici esistenti simili, " & _
                "ovvero contraddistinti da stessa tipologia d’uso, tipologia costruttiva, zona climatica, dimensioni ed esposizione di quello oggetto dell’attestato.")
            End With
        End With

        ref = prsrli2.AddRow
        ref.Borders.Top.Width = 0
        ref.Borders.Bottom.Width = 0
        With ref.Cells(0)
            With .AddParagraph("SECONDA PAGINA")
                .Format.Font.Size = 9
                .Format.Font.Bold = True
                .Format.Font.Color = verde
            End With
            With .AddParagraph
                .AddFormattedText("Prestazioni energetiche degli impianti e consumi stimati:", TextFormat.Bold)
                .AddText(" la sezione riporta l’indice di prestazione energetica rinnovabile e non rinnovabile dell’immobile oggetto di attestazione. Tali " & _
                "indici informano sulla percentuale di energia rinnovabile utilizzata dall’immobile rispetto al totale. " & _
                "La sezione riporta infine una stima del quantitativo di energia consumata annualmente dall’immobile " & _
                "secondo un uso standard, suddivisi per tipologia di fonte energetica utilizzata.")
            End With
            With .AddParagraph
                .AddFormattedText("Raccomandazioni:", TextFormat.Bold)
                .AddText(" di seguito si riporta la tabella che classifica le tipologie di intervento raccomandate per la riqualificazione e-nergetica e la ristrutturazione importante.")
            End With
        End With

        ' Code table with columns of 2.5 + 2.0 + 11.4 + 2.5 = 18.4 cm. Inner grid lines are
        ' verdino1 and the code column is bold.
        Dim rac As Table = sec.AddTable
        With rac
            .AddColumn("2.5cm")
            .AddColumn("2.0cm")
            .AddColumn("11.4cm")
            .AddColumn("2.5cm")
            .Borders.Width = 1
            .Borders.Color = verdino1
            .TopPadding = "0.1cm"
            .BottomPadding = "0.1cm"
            .Format.Font.Size = 7
            .Columns(1).Format.Font.Bold = True
        End With
        ' The title row spans all four columns and is drawn in verde with no top or bottom rule,
        ' so it sits inside the surrounding box.
        ref = rac.AddRow
        ref.Borders.Top.Width = 0
        ref.Borders.Bottom.Width = 0
        ref.Borders.Color = verde
        With ref.Cells(0)
            .MergeRight = 3
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Bold = True
            .AddParagraph("RIQUALIFICAZIONE ENERGETICA E RISTRUTTURAZIONE IMPORTANTE EDIFICIO/UNITA’ IMMOBILIARE - Tabella dei Codici")
        End With
        ref = rac.AddRow
        ref.Format.Alignment = ParagraphAlignment.Center
        ref.Format.Font.Bold = True
        With ref.Cells(0)
            ' MergeDown = 6 makes the outer cells cover this header row and the six code rows
            ' (seven rows). This forms side gutters whose outer borders are verde, matching the
            ' box.
            .MergeDown = 6
            .Borders.Top.Width = 0
            .Borders.Bottom.Width = 0
            .Borders.Left.Color = verde
        End With

        ref.Cells(1).AddParagraph("Codice")
        ref.Cells(2).AddParagraph("TIPO DI INTERVENTO")
        With ref.Cells(3)
            .MergeDown = 6
            .Borders.Top.Width = 0
            .Borders.Bottom.Width = 0
            .Borders.Right.Color = verde
        End With

        ref = rac.AddRow
        ref.VerticalAlignment = VerticalAlignment.Bottom
        ' Each code mixes sizes: "R" at 9 pt, "EN" at the table's 7 pt, and the digit at 9 pt; row
        ' 1 reads R, EN, 1. A new FormattedText is created for each part instead of reusing one
        ' object.
        With ref.Cells(1).AddParagraph
            Dim tmp As New FormattedText()
            tmp.AddText("R")
            tmp.Font.Size = 9
            .Add(tmp)
            .AddText("EN")
            tmp = New FormattedText()
            tmp.AddText("1")
            tmp.Font.Size = 9
            .Add(tmp)
        End With
        ref.Cells(2).AddParagraph("FABBRICATO - INVOLUCRO OPACO")
        ref = rac.AddRow
        ref.VerticalAlignment = VerticalAlignment.Bottom
        With ref.Cells(1).AddParagraph
            Dim tmp As New FormattedText()
            tmp.AddText("R")
            tmp.Font.Size = 9
            .Add(tmp)
            .AddText("EN")
            tmp = New FormattedText()
            tmp.AddText("2")
            tmp.Font.Size = 9
            .Add(tmp)
        End With
        ref.Cells(2).AddParagraph("FABBRICATO - INVOLUCRO TRASPARENTE")
        ref = rac.AddRow
        ref.VerticalAlignment = VerticalAlignment.Bottom
        With ref.Cells(1).AddParagraph
            Dim tmp As New FormattedText()
            tmp.AddText("R")
            tmp.Font.Size = 9
            .Add(tmp)
            .AddText("EN")
            tmp = New FormattedText()
            tmp.AddText("3")
            tmp.Font.Size = 9
            .Add(tmp)
        End With
        ref.Cells(2).AddParagraph("IMPIANTO CLIMATIZZAZIONE - INVERNO")
        ref = rac.AddRow
        ref.VerticalAlignment = VerticalAlignment.Bottom
        With ref.Cells(1).AddParagraph
            Dim tmp As New FormattedText()
            tmp.AddText("R")
            tmp.Font.Size = 9
            .Add(tmp)
            .AddText("EN")
            tmp = New FormattedText()
            tmp.AddText("4")
            tmp.Font.Size = 9
            .Add(tmp)
        End With
        ref.Cells(2).AddParagraph("IMPIANTO CLIMATIZZAZIONE - ESTATE")
        ref = rac.AddRow
        ref.VerticalAlignment = VerticalAlignment.Bottom
        With ref.Cells(1).AddParagraph
            Dim tmp As New FormattedText()
            tmp.AddText("R")
            tmp.Font.Size = 9
            .Add(tmp)
            .AddText("EN")
            tmp = New FormattedText()
            tmp.AddText("5")
            tmp.Font.Size = 9
            .Add(tmp)
        End With
        ref.Cells(2).AddParagraph("ALTRI IMPIANTI")
        ref = rac.AddRow
        ref.VerticalAlignment = VerticalAlignment.Bottom
        ' Last code row; the zeroed bottom borders on the gutter cells keep the box open towards
        ' the table that follows.
        ref.Cells(0).Borders.Bottom.Width = 0
        With ref.Cells(1).AddParagraph
            Dim tmp As New FormattedText()
            tmp.AddText("R")
            tmp.Font.Size = 9
            .Add(tmp)
            .AddText("EN")
            tmp = New FormattedText()
            tmp.AddText("6")
            tmp.Font.Size = 9
            .Add(tmp)
        End With
        ref.Cells(2).AddParagraph("FONTI RINNOVABILI")
        ref.Cells(3).Borders.Bottom.Width = 0


        ' Closing part of the box. Its row drops only the top border, so the width-1 bottom border
        ' closes the whole verde frame.
        Dim etab As Table = sec.AddTable
        With etab
            .AddColumn("18.4cm")
            .Borders.Width = 1
            .Borders.Color = verde
            .BottomPadding = "0.2cm"
            .TopPadding = "0.2cm"
            .Format.Alignment = ParagraphAlignment.Justify
        End With
        ref = etab.AddRow
        ref.Borders.Top.Width = 0

        With ref.Cells(0)
            With .AddParagraph("TERZA PAGINA")
                .Format.Font.Size = 9
                .Format.Font.Bold = True
                .Format.Font.Color = verde
            End With
            .AddParagraph("La terza pagina riporta la quantità di energia prodotta in situ ed esportata annualmente, nonché la sua tipologia.")
            .AddParagraph("Riporta infine, suddivise in due sezioni relative rispettivamente al fabbricato e agli impianti, i dati di maggior dettaglio alla base del calcolo.")
        End With

    End Sub

End Class
