' Writes the dispersing-elements section of a MigraDoc report by appending three bordered tables
' to the given section, in order: opaque components, glazed components and thermal bridges. Each
' table is filled from one collection on edif (parProg, finProg, ponProg) and has a caption above
' it. The bDM flag changes the layout. When bDM is 1, it adds a bold section title and a fifth Yie
' column. When bDM is 0, it adds notes that point to attached sheets and to finite-element
' analysis.
Imports Leto.modLeto
Imports torvemex.base
Imports MigraDoc
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering

Partial Public Class FrmRepLeto
    Inherits Form

    ''' <summary>
    ''' stampa sezione elementi disperdenti
    ''' </summary>
    ''' <param name="bDM">0-DM.26.06.09; 1-DM26.06.10</param>
    Private Sub ScriviElemDisp(ByRef sec As Section, ByVal bDM As Byte)
        ' These locals are reused for each of the three tables, so every block must reassign them
        ' before use.
        Dim oTable As Table, oRow As Row
        Dim iPar As Integer, p As Paragraph
        Dim par As ClsPareteLeto, pan As ClsFinestra, giunt As ClsGiunto

        '-----------------------------------
        'stampa elementi disperdenti opachi
        '-----------------------------------
        If bDM = 1 Then
            p = sec.AddParagraph("ELEMENTI DISPERDENTI")
            p.Format.Font.Bold = True
            sec.AddParagraph()
        End If
        p = sec.AddParagraph("Caratteristiche termiche dei componenti opachi dell'involucro edilizio")
        ' With bDM 0 the note is appended to the same caption paragraph, so it inherits the italic
        ' format set next.
        If bDM = 0 Then p.AddText(" (si vedano anche schede allegate)")
        p.Format.Font.Italic = True
        oTable = sec.AddTable()
        oTable.Borders.Width = 1
        '----------------------imposta larghezza delle colonne-----
        If bDM = 1 Then
            oTable.AddColumn("8cm")
            For iPar = 1 To 4
                oTable.AddColumn("2cm")
                oTable.Columns(iPar).Format.Alignment = ParagraphAlignment.Center
            Next
        Else
            oTable.AddColumn("7cm")
            For iPar = 1 To 3
                oTable.AddColumn("3cm")
                oTable.Columns(iPar).Format.Alignment = ParagraphAlignment.Center
            Next
        End If
        ' The header row is set to left alignment, while data rows keep the centred alignment of
        ' their numeric columns.
        oRow = oTable.AddRow
        oRow.Format.Font.Bold = True
        oRow.Format.Alignment = ParagraphAlignment.Left
        oRow(0).AddParagraph("Descrizione")
        oRow(1).AddParagraph("Massa superficiale [kg/m²]")
        oRow(2).AddParagraph("Trasmittanza termica stazionaria U[W/m²K]")
        oRow(3).AddParagraph("Capacità termica interna C [kJ/m²K]")
        ' Column 4 exists only in the bDM 1 layout, so this cell must stay behind the same test.
        If bDM = 1 Then oRow(4).AddParagraph("Trasmittanza termica periodica Yie[W/m²K]")
        oRow.Shading.Color = Colors.LightGray
        ' Each wall adds one row. An empty collection leaves a header-only table.
        For Each par In edif.parProg
            oRow = oTable.AddRow
            oRow(0).AddParagraph(par.Descr)
            ' Values are rounded for display, for example a MassaSup of 245.37 prints as "245.4".
            oRow(1).AddParagraph(par.MassaSup.ToString("0.0"))
            oRow(2).AddParagraph(par.U.ToString("0.00"))
            oRow(3).AddParagraph(par.ChiInt.ToString("0.0"))
            If bDM = 1 Then oRow(4).AddParagraph(par.Yie.ToString("0.00"))
        Next
        ' This empty paragraph separates the opaque table from the glazed-component caption.
        sec.AddParagraph()
        '-----------------------------------
        'stampa elementi disperdenti finestrati
        '-----------------------------------
        oTable = sec.AddTable()
        oTable.AddColumn("16cm")
        oRow = oTable.AddRow()
        oRow(0).Format.Font.Italic = True
        oRow(0).Format.Font.Size = 10
        If bDM = 1 Then
            oRow(0).AddParagraph("Caratteristiche termiche dei componenti finestrati dell'involucro edilizio")
        Else
            oRow(0).AddParagraph("Caratteristiche termiche dei componenti finestrati (serramenti e vetri) " &
                            "dell'involucro edilizio (si vedano anche schede allegate)")
        End If
        oTable = sec.AddTable()
        oTable.Borders.Width = 1
        oTable.AddColumn("7cm")
        For iPar = 1 To 3
            oTable.AddColumn("3cm")
            oTable.Columns(iPar).Format.Alignment = ParagraphAlignment.Center
        Next
        oRow = oTable.AddRow
        oRow.Format.Font.Bold = True
        oRow.Shading.Color = Colors.LightGray
        oRow.Format.Alignment = ParagraphAlignment.Left
        oRow(0).AddParagraph("Descrizione")
        oRow(1).AddParagraph("Area [m²]")
        oRow(2).AddParagraph("Trasmittanza termica U [W/m2K]")
        oRow(3).AddParagraph("Fattore di trsmissione solare [-]")
        For Each pan In edif.finProg
            oRow = oTable.AddRow
            oRow(0).AddParagraph(pan.Descr)
            oRow(1).AddParagraph(pan.Area.ToString("0.0"))
            oRow(2).AddParagraph(pan.Ucorr.ToString("0.00"))
            ' The printed solar factor is the product of Ggln and Fshut, for example 0.60 × 0.80
            ' gives "0.48".
            oRow(3).AddParagraph((pan.Trasp.Ggln * pan.Scherm.Fshut).ToString("0.00"))
        Next
        sec.AddParagraph()

        '-----------------------------------
        'stampa elementi disperdenti ponti termici
        '-----------------------------------
        oTable = sec.AddTable()
        oTable.AddColumn("16cm")
        oRow = oTable.AddRow()
        oRow(0).Format.Font.Italic = True
        oRow(0).Format.Font.Size = 10
        p = oRow(0).AddParagraph("Caratteristiche termiche dei ponti termici")
        ' With bDM 0 the caption gets a note about finite-element analysis. Otherwise it stays
        ' generic.
        If bDM = 0 Then p.AddText(" analizzati agli elementi finiti:")

        oTable = sec.AddTable()
        oTable.Borders.Width = 1
        ' The two columns also total 16cm (10+6), and only the Psi column is centred.
        oTable.AddColumn("10cm")
        oTable.AddColumn("6cm")
        oTable.Columns(1).Format.Alignment = ParagraphAlignment.Center
        oRow = oTable.AddRow
        oRow.Format.Font.Bold = True
        oRow.Shading.Color = Colors.LightGray
        oRow.Format.Alignment = ParagraphAlignment.Left
        oRow(0).AddParagraph("Descrizione")
        oRow(1).AddParagraph("Trasmittanza lineica [W/mK]")
        ' Each junction adds one row with its Psi value shown to two decimals.
        For Each giunt In edif.ponProg
            oRow = oTable.AddRow
            oRow(0).AddParagraph(giunt.Descr)
            oRow(1).AddParagraph(giunt.Psi.ToString("0.00"))
        Next
    End Sub

End Class
