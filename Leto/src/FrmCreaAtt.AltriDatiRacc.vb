' Builds two blocks of an energy performance certificate with MigraDoc by appending tables to the
' Section the caller passes in: a page-1 block of general energy data and building details, and a
' page-4 block of recommendations. Both methods first resolve a ClsCertificato from the form-level
' edif by IDcert: -1 gives the conventional certificate, 0 the whole building, and n ≥ 1 gives
' certificati(n - 1). Content is appended in call order, so each table lands below the previous
' one in the section. Both methods read the form-level colours verde and verdino1. ScriviRacc also
' switches to DarkGray styling when IDcert is -1.
Imports System.Windows.Forms
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering


Partial Public Class FrmCreaAtt ' 5.1 partial 7 - 2020-04-29
    Inherits System.Windows.Forms.Form

    '5.1 ora globali
#Region "Colori"

#End Region

#Region "Scrittura certificato"

#Region "Pagina 1"

    ''' <summary>
    ''' 4.2c aggiunta sottosezione qualità dell'involucro e ristrutturazione importante
    ''' </summary>
    ''' <param name="sec"></param>
    ''' <param name="IDcert">-1 = conv; 0=edif; 1+=ident</param>
    ''' <remarks></remarks>
    Private Sub ScriviAltriDati(ByRef sec As Section, ByVal IDcert As Integer)
        ' The New instance is replaced in every branch of the Select below, so it only serves as a
        ' starting value.
        Dim cert As New ClsCertificato
        Dim p As Paragraph
        Dim cc As Cell
        Dim ff As FormattedText
        Dim f1 As Double

        ' A zero building total would make the f1 divisions below invalid, so the method returns
        ' without adding anything to the section.
        If edif.QPtot = 0 Then
            Exit Sub
        End If

        ' f1 is this certificate's share of the building's primary energy. For example, cert.QPtot
        ' 2500 with edif.QPtot 10000 gives 0.25, so 800 kWh of exported energy prints as 200.0.
        Select Case IDcert
            Case Is = -1 'convenzionale
                cert = edif.certConv
                f1 = cert.QPtot / edif.QPtot
            Case Is = 0 'edificio
                cert = edif.certEdif
                f1 = 1
            Case Else 'altri
                ' IDcert 1 maps to element 0, so the certificate list is offset by one from
                ' IDcert.
                cert = edif.certificati(IDcert - 1)
                f1 = cert.QPtot / edif.QPtot
        End Select

        ' The heading bar has two columns but fills only the first cell. The borders are zero
        ' apart from the 3-point top rule set on the row.
        Dim table As Table = sec.AddTable

        table.AddColumn("6.7cm")
        table.AddColumn("11.7cm")

        table.Borders.Width = 0
        table.Borders.Color = verde

        Dim row As Row = table.AddRow
        row.Borders.Top.Width = 3
        cc = row(0)
        cc.Shading.Color = verde
        cc.AddParagraph("ALTRI DATI ENERGETICI GENERALI")
        cc.Style = "Heading1"
        cc.Format.Alignment = ParagraphAlignment.Center

        ' A 2-point empty paragraph acts as a thin spacer between the heading bar and the data
        ' table.
        sec.AddParagraph.Format.Font.Size = 2

        Dim t3 As Table = sec.AddTable

        ' The five columns hold label, value, unit, carrier label and carrier name. Their widths
        ' total 18.4 cm, the same as the 6.7 + 11.7 cm heading table.
        t3.AddColumn("4.4cm")
        t3.AddColumn("3.2cm")
        t3.AddColumn("2.4cm")
        t3.AddColumn("3.2cm")
        t3.AddColumn("5.2cm")

        t3.Borders.Width = 1
        t3.Borders.Color = verde
        t3.Format.Font.Bold = True
        t3.TopPadding = "0.1cm"
        t3.BottomPadding = "0.1cm"

        'righe t3
        row = t3.AddRow
        cc = row(0)
        cc.Shading.Color = verdino1
        cc.AddParagraph("Energia esportata")
        cc = row(1)
        ' The inner borders between value and unit, and between carrier label and carrier name,
        ' are set to zero so each pair reads as one box.
        cc.Borders.Right.Width = 0
        cc.Format.Alignment = ParagraphAlignment.Right
        cc.AddParagraph(((edif.FotoVoltTot.Elettr.QexpTot + edif.ElettrRes.QexpTot) * f1).ToString("0.0"))
        cc = row(2)
        cc.Borders.Left.Width = 0
        cc.AddParagraph("kWh/anno")
        cc = row(3)
        cc.Borders.Right.Width = 0
        cc.AddParagraph("Vettore energetico:")
        cc = row(4)
        cc.Borders.Left.Width = 0
        ' The test uses the unscaled sum. When nothing is exported, a blank line is printed
        ' instead of the carrier name.
        If edif.FotoVoltTot.Elettr.QexpTot + edif.ElettrRes.QexpTot = 0 Then
            cc.AddParagraph("________________")
        Else
            cc.AddParagraph("Elettricità")
        End If
        cc = Nothing

        ' A normal-size empty paragraph separates the first block from the fabric-details block.
        sec.AddParagraph()

        Dim t4 As Table = sec.AddTable
        t4.AddColumn("8.4cm")
        t4.AddColumn("10.0cm")

        t4.Borders.Width = 0
        t4.Borders.Color = verde

        row = t4.AddRow
        row.Borders.Top.Width = 3
        cc = row(0)
        cc.Shading.Color = verde
        cc.AddParagraph("ALTRI DATI DI DETTAGLIO DEL FABBRICATO")
        cc.Style = "Heading1"
        cc.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph.Format.Font.Size = 2

        Dim t5 As Table = sec.AddTable

        ' These three columns also total 18.4 cm. Label and unit columns are shaded, and value and
        ' unit are centred.
        t5.AddColumn("11.0cm")
        t5.AddColumn("4.4cm")
        t5.AddColumn("3.0cm")

        t5.Borders.Width = 1
        t5.Borders.Color = verde
        t5.Format.Font.Bold = True
        t5.Columns(0).Shading.Color = verdino1
        t5.Columns(2).Shading.Color = verdino1
        t5.Columns(1).Format.Alignment = ParagraphAlignment.Center
        t5.Columns(2).Format.Alignment = ParagraphAlignment.Center

        t5.TopPadding = "0.2cm"
        t5.BottomPadding = "0.2cm"

        'righe t5 4.2c +1
        row = t5.AddRow
        ' The rows are added in fixed order: V, S, S/V, EPH,nd, Asol,est/Asup utile and YIE. The
        ' values are read from cert directly without the f1 scaling used above.
        row(0).AddParagraph("V - Volume riscaldato")
        row(1).AddParagraph(cert.VolL.ToString("0.0"))
        row(2).AddParagraph("m³")
        row = t5.AddRow
        row(0).AddParagraph("S - Superficie disperdente")
        row(1).AddParagraph(cert.SupL.ToString("0.0"))
        row(2).AddParagraph("m²")
        row = t5.AddRow
        row(0).AddParagraph("Rapporto S/V")
        row(1).AddParagraph(cert.SV.ToString("0.00"))
        row(2).AddParagraph("1/m")
        row = t5.AddRow
        cc = row(0)
        ' Each symbol is built as a base letter followed by a FormattedText with Subscript set, so
        ' only the suffix is lowered.
        p = cc.AddParagraph("EP")
        ff = New FormattedText
        ff.AddText("H,nd")
        ff.Subscript = True
        p.Add(ff)
        cc = row(1)
        cc.AddParagraph(cert.EPHnd.ToString("0.00"))
        row(2).AddParagraph("kWh/m²anno")
        row = t5.AddRow
        cc = row(0)
        p = cc.AddParagraph("A")
        ff = New FormattedText
        ff.AddText("sol,est")
        ff.Subscript = True
        p.Add(ff)
        p.AddText("/A")
        ff = New FormattedText
        ff.AddText("sup utile")
        ff.Subscript = True
        p.Add(ff)
        cc = row(1)
        ' This ratio is computed here rather than read from cert, and printed to three decimals.
        cc.AddParagraph((cert.AsolEst / cert.AreaN).ToString("0.000"))
        row(2).AddParagraph("-")
        row = t5.AddRow
        cc = row(0)
        p = cc.AddParagraph("Y")
        ff = New FormattedText
        ff.AddText("IE")
        ff.Subscript = True
        p.Add(ff)
        cc = row(1)
        cc.AddParagraph(cert.Yie.ToString("0.00"))
        row(2).AddParagraph("W/m²K")

    End Sub

#End Region

#Region "Pagina 4"

    ''' <summary>
    ''' Uses the same IDcert mapping as ScriviAltriDati but has no zero-total guard and no scaling.
    ''' The recommendation values come from cert.datiCert.
    ''' </summary>
    Private Sub ScriviRacc(ByRef sec As Section, ByVal IDcert As Integer)
        Dim cert As New ClsCertificato

        Select Case IDcert
            Case Is = -1 'convenzionale
                cert = edif.certConv
            Case Is = 0 'edificio
                cert = edif.certEdif
            Case Else 'altri
                cert = edif.certificati(IDcert - 1)
        End Select

        ' dati supplies racc(1) through racc(6) for the per-intervention rows and raccTot for the
        ' combined result.
        Dim dati As ClsDatiCert = cert.datiCert
        Dim tab As Table = sec.AddTable

        With tab
            .AddColumn("5.6cm")
            .AddColumn("12.8cm")

            .Borders.Width = 0
            ' DarkGray replaces verde everywhere in this method when IDcert is -1, greying out the
            ' conventional certificate's recommendations.
            If IDcert = -1 Then .Borders.Color = MigraDoc.DocumentObjectModel.Colors.DarkGray Else .Borders.Color = verde

        End With

        Dim row As Row = tab.AddRow

        With row
            .Borders.Top.Width = 3
            With .Cells(0)
                If IDcert = -1 Then .Shading.Color = MigraDoc.DocumentObjectModel.Colors.DarkGray Else .Shading.Color = verde
                .AddParagraph("RACCOMANDAZIONI")
                .Style = "Heading1"
                .Format.Alignment = ParagraphAlignment.Center
            End With
        End With

        row = tab.AddRow
        ' MergeRight = 1 lets the introductory text span both columns of the heading table.
        row.Cells(0).MergeRight = 1
        If IDcert = -1 Then row.Cells(0).Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.DarkGray
        With row.Cells(0)
            .AddParagraph("La sezione riporta gli interventi raccomandati e la stima dei risultati conseguibili, con il singolo intervento o con la realizzazione dell’insieme di essi, esprimendo una valutazione di massima del potenziale di miglioramento dell’edificio o immobile oggetto dell’attestato di prestazione energetica.")
        End With

        sec.AddParagraph.Format.Font.Size = 2

        tab = sec.AddTable
        With tab
            ' Column widths 1.2 + 5.4 + 2.4 + 2.6 + 4.0 + 2.8 total 18.4 cm. The columns are code,
            ' intervention, major-renovation flag, payback years, reachable class and overall
            ' class.
            .AddColumn("1.2cm")
            .AddColumn("5.4cm")
            .AddColumn("2.4cm")
            .AddColumn("2.6cm")
            .AddColumn("4.0cm")
            .AddColumn("2.8cm")
            If IDcert = -1 Then
                .Borders.Color = MigraDoc.DocumentObjectModel.Colors.DarkGray
                .Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.DarkGray
            Else
                .Borders.Color = verde
            End If
            .Borders.Width = 1
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Bold = True
        End With

        row = tab.AddRow
        row.TopPadding = "0.3cm"
        row.BottomPadding = "0.2cm"
        With row.Cells(0)
            ' MergeRight = 5 joins all six cells so the title spans the full table width.
            .MergeRight = 5
            If IDcert = -1 Then .Shading.Color = MigraDoc.DocumentObjectModel.Colors.DarkGray Else .Shading.Color = verde
            .Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.White
            Dim titolo As Paragraph = .AddParagraph("RIQUALIFICAZIONE ENERGETICA E RISTRUTTURAZIONE IMPORTANTE")
            titolo.Style = "Heading1"
            titolo.Format.Alignment = ParagraphAlignment.Center
            .AddParagraph("INTERVENTI RACCOMANDATI E RISULTATI CONSEGUIBILI")
        End With

        row = tab.AddRow
        If IDcert = -1 Then row.Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.DarkGray
        row.VerticalAlignment = VerticalAlignment.Center
        row.Format.Font.Size = 9

        row.Cells(0).Format.Font.Size = 8
        row.Cells(0).AddParagraph("Codice")

        row.Cells(1).Format.Font.Size = 10
        row.Cells(1).AddParagraph("TIPO DI INTERVENTO RACCOMANDATO")

        row.Cells(2).AddParagraph("Comporta una Ristrutturazione importante")

        row.Cells(3).AddParagraph("Tempo di ritorno dell’investimento")
        row.Cells(3).AddParagraph("anni")

        row.Cells(4).AddParagraph("Classe Energetica")
        row.Cells(4).AddParagraph("raggiungibile con l'intervento")
        Dim par As Paragraph = row.Cells(4).AddParagraph("(EP")
        Dim ff As New FormattedText
        ff.AddText("gl,nren")
        ff.Subscript = True
        par.Add(ff)
        par.AddText(" kWh/m² anno)")

        row.Cells(5).AddParagraph("CLASSE ENERGETICA")
        row.Cells(5).AddParagraph("raggiungibile se si realizzano tutti gli interventi raccomandati")

        ' The first recommendation row is built outside the loop because its last cell is merged
        ' down over the following rows.
        row = tab.AddRow
        par = row.Cells(0).AddParagraph("R")
        par.Format.Font.Size = 14
        ff = New FormattedText : ff.AddText("EN1") : ff.Font.Size = 7
        par.Add(ff)
        ' The conventional certificate leaves this row empty. Otherwise it is filled only when an
        ' intervention text exists, and a bRistrutt value of 1 prints "Sì" while any other value
        ' prints "No".
        If IDcert <> -1 AndAlso dati.racc(1).intervento <> "" Then
            row.Cells(1).AddParagraph(dati.racc(1).intervento)
            If dati.racc(1).bRistrutt = 1 Then
                row.Cells(2).AddParagraph("Sì")
            Else
                row.Cells(2).AddParagraph("No")
            End If
            row.Cells(3).AddParagraph(dati.racc(1).anni.ToString)
            ' The class is followed by the EP value in smaller type. For example, classe "B" and
            ' EP 45 render as "B (45 kWh/m²anno)" with the unit at 7 points.
            par = row.Cells(4).AddParagraph(dati.racc(1).classe & " ")
            par.Format.Font.Size = 12
            ff = New FormattedText : ff.AddText("(" & dati.racc(1).EP & " ") : ff.Font.Size = 10
            par.Add(ff)
            ff = New FormattedText : ff.AddText("kWh/m²anno") : ff.Font.Size = 7
            par.Add(ff)
            ff = New FormattedText : ff.AddText(")") : ff.Font.Size = 10
            par.Add(ff)
        End If

        With row.Cells(5)
            ' MergeDown = 5 spans this row plus the five rows added by the loop for i = 2 to 6, so
            ' one cell holds the overall class.
            .MergeDown = 5
            .Format.Font.Size = 14
            .VerticalAlignment = VerticalAlignment.Center

            If IDcert = -1 Then
                ' The conventional certificate shows an italic X with an 8-point spacer instead of
                ' a class and EP value.
                .AddParagraph("X").Format.Font.Italic = True
                .AddParagraph.Format.Font.Size = 8
            Else
                .AddParagraph(dati.raccTot.classe)
                .AddParagraph()
                .AddParagraph(dati.raccTot.EP.ToString).Format.Font.Size = 10
            End If

            .AddParagraph("kWh/m²anno").Format.Font.Size = 8
        End With

        'righe tab
        For i = 2 To 6
            ' Each pass adds the row labelled RENi and reads dati.racc(i). The rows come after
            ' REN1 and sit beside the merged overall-class cell.
            row = tab.AddRow
            row.VerticalAlignment = VerticalAlignment.Center
            par = row.Cells(0).AddParagraph("R")
            par.Format.Font.Size = 12
            ff = New FormattedText : ff.AddText("EN" & i.ToString) : ff.Font.Size = 7
            par.Add(ff)
            If IDcert = -1 Then
                ' In the conventional case only the REN3 row carries the notice, merged across
                ' cells 1 to 4. The other rows stay blank.
                If i = 3 Then
                    row.Cells(1).MergeRight = 3
                    row.Cells(1).AddParagraph("RACCOMANDAZIONI NON RICHIESTE NELL'APE CONVENZIONALE")
                End If
            Else
                ' This uses the same fill rules as REN1: rows with an empty intervention text stay
                ' blank but keep their label.
                If dati.racc(i).intervento <> "" Then
                    row.Cells(1).AddParagraph(dati.racc(i).intervento)
                    If dati.racc(i).bRistrutt = 1 Then
                        row.Cells(2).AddParagraph("Sì")
                    Else
                        row.Cells(2).AddParagraph("No")
                    End If
                    row.Cells(3).AddParagraph(dati.racc(i).anni.ToString)
                    par = row.Cells(4).AddParagraph(dati.racc(i).classe & " ")
                    par.Format.Font.Size = 12
                    ff = New FormattedText : ff.AddText("(" & dati.racc(i).EP & " ") : ff.Font.Size = 10
                    par.Add(ff)
                    ff = New FormattedText : ff.AddText("kWh/m²anno") : ff.Font.Size = 7
                    par.Add(ff)
                    ff = New FormattedText : ff.AddText(")") : ff.Font.Size = 10
                    par.Add(ff)
                End If
            End If
        Next


    End Sub

#End Region

#End Region

End Class
