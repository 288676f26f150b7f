' Builds the plant-detail part of a certificate report as MigraDoc tables. It writes a green title
' band, then one row per generator for winter heating, summer cooling, domestic hot water and
' combined generators, followed by rows for photovoltaic, mechanical ventilation, lighting and
' transport. ScriviImpianti reads everything from the shared Prog.edif building model and picks
' one certificate; that certificate's zone list decides which plants appear, and its values fill
' the efficiency and EP columns. A single row counter runs across all the generator services, so a
' page break and a fresh table from DefTabImp are inserted when a page fills: 10 rows on the first
' page and 20 afterwards.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.Rendering
Imports MigraDoc.DocumentObjectModel.Tables
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module ModAPE

   ''' <summary>
   ''' Only appends to sec, and adds nothing at all when Prog.edif.QPtot is zero. Data rows address
   ''' cell positions 0 to 9, so every table produced by DefTabImp must have at least ten columns.
   ''' </summary>
   Private Sub ScriviImpianti(ByRef sec As Section, IDcert As Integer)
      Dim cert As New ClsCertificato
      Dim EPconv As Double, epimm As Double
      If Prog.edif.QPtot <> 0 Then 'il fabbisogno è nullo solo se è nullo il volume
         ' IDcert -1 selects the conventional certificate and 0 the whole-building one. Any other
         ' value n selects Prog.edif.UnitImm(n - 1), so unit numbers start at 1 and must not
         ' exceed the unit count.
         Select Case IDcert
            Case -1
               cert = Prog.edif.certConv
               EPconv = cert.QPtot / Prog.edif.QPtot
            Case 0
               cert = Prog.edif.certEdif
            Case Else
               cert = Prog.edif.UnitImm(IDcert - 1)
               epimm = cert.QPtot / Prog.edif.QPtot
         End Select
         Dim tabi, tabi1 As Tables.Table
         Dim riga As Row
         Dim par As Paragraph
         Dim testo As FormattedText
         ' The title band is a separate two-column table, 8.6 cm plus 9.8 cm. It has no borders
         ' except a thick green top rule, and only its first cell is shaded and carries the
         ' heading.
         tabi1 = sec.AddTable
         With tabi1
            .AddColumn("8.6cm")
            .AddColumn("9.8cm")
            .Borders.Width = 0
            .Borders.Color = verde
            riga = tabi1.AddRow
            riga.Borders.Top.Width = 3
            With riga.Cells(0)
               .Shading.Color = verde
               .AddParagraph("DATI DI DETTAGLIO DEGLI IMPIANTI")
               .Style = "Heading1"
               .Format.Alignment = ParagraphAlignment.Center
            End With
         End With
         ' An empty paragraph with a 2-point font leaves a thin gap between the title band and the
         ' plant table.
         par = sec.AddParagraph()
         par.Format.Font.Size = 2
         tabi = sec.AddTable
         ' The same DefTabImp call is repeated for every table opened after a page break, so all
         ' pieces of the plant list share one setup.
         DefTabImp(tabi, IDcert)
         riga = tabi.AddRow
         With riga
            .Shading.Color = verdino2
            .VerticalAlignment = VerticalAlignment.Center
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Bold = True
            .Format.Font.Size = 9
            .Cells(0).AddParagraph("Servizio energetico")
            .Cells(1).AddParagraph("Tipo di impianto")
            .Cells(2).AddParagraph("Anno di installazione")
            .Cells(3).AddParagraph("Codice catasto regionale impianti termici")
            .Cells(4).AddParagraph("Vettore energetico utilizzato")
            .Cells(5).AddParagraph("Potenza nominale kW")
            ' The efficiency heading spans cells 6 and 7 because data rows put the efficiency
            ' value in cell 6 and its eta symbol in cell 7.
            .Cells(6).MergeRight = 1
            .Cells(6).AddParagraph("Efficienza media stagionale")
            ' For the conventional certificate, efficiency is marked as not required, in grey on a
            ' transparent background. Its data rows then show "-" instead of a value.
            If IDcert = -1 Then
               .Cells(6).Shading.Color = MigraDoc.DocumentObjectModel.Colors.Transparent
               .Cells(6).Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.DarkGray
               par = .Cells(6).AddParagraph("NON RICHIESTA")
               par.Format.Font.Size = 7
            End If
            With .Cells(8)
               .Format.Font.Size = 12
               .Format.Font.Bold = False
               .AddParagraph("EPren")
            End With
            With .Cells(9)
               .Format.Font.Size = 12
               .Format.Font.Bold = False
               .AddParagraph("EPnren")
            End With
         End With
         ' img counts rows in the current table piece and is shared by the heating, cooling, hot
         ' water and combined sections. MaxRighe is the limit for that piece. NuovaPag is reused
         ' below as the flag telling whether a plant serves any zone of the certificate.
         Dim img As Integer
         Dim MaxRighe = 10
         Dim NuovaPag As Boolean = False
         ' With BriscAssente = 1, heating is a single fictitious-plant row with a fixed efficiency
         ' written as the literal "0,77". No generator rows are listed, and img is not advanced.
         If cert.BriscAssente = 1 Then
            riga = tabi.AddRow
            riga.VerticalAlignment = VerticalAlignment.Center
            riga.Cells(0).AddParagraph("Climatizzazione invernale")
            par = riga.Cells(1).AddParagraph
            par.AddFormattedText("Impianto fittizio", TextFormat.Bold)
            If IDcert = -1 Then
               riga.Cells(6).AddParagraph("-")
            Else
               riga.Cells(6).AddParagraph("0,77")
            End If
            ' The letter h in the Symbol font draws as the Greek eta, and a subscript H in Century
            ' Gothic follows it. Cooling and hot water use the same pattern with C and W.
            With riga.Cells(7)
               .Format.Font.Size = 14
               par = .AddParagraph("h")
               par.Format.Font.Name = "Symbol"
               testo = New FormattedText
               testo.AddText("H")
               testo.FontName = "Century Gothic"
               testo.Subscript = True
               par.Add(testo)
            End With
            riga.Cells(8).AddParagraph(cert.EPHren.ToString("0.0"))
            riga.Cells(9).AddParagraph(cert.EPHnren.ToString("0.0"))
         Else
            ' The first pass counts the generators of every heating plant that at least one
            ' certificate zone uses (maxImpRisc(i) > 0). Merged cells can then be sized before
            ' their rows exist. indZone holds 1-based zone numbers, hence zoneH(k - 1).
            Dim NumImp As Integer = 0, ind As Integer = 0
            For i = 0 To Prog.edif.impRisc.Count - 1
               NuovaPag = False
               For Each k In cert.indZone
                  If Prog.edif.zoneH(k - 1).maxImpRisc(i) > 0 Then
                     NuovaPag = True
                     Exit For
                  End If
               Next
               If NuovaPag Then
                  Dim impR = Prog.edif.impRisc(i)
                  NumImp += impR.generazione.generatori.Count
               End If
            Next
            If NumImp > 0 Then
               ' The second pass applies the same zone filter, so the rows written match the count
               ' taken above.
               For i = 0 To Prog.edif.impRisc.Count - 1
                  NuovaPag = False
                  For Each k In cert.indZone
                     If Prog.edif.zoneH(k - 1).maxImpRisc(i) > 0 Then
                        NuovaPag = True
                        Exit For
                     End If
                  Next
                  If NuovaPag Then
                     Dim imp = Prog.edif.impRisc(i)
                     With imp.generazione
                        If .generatori.Count > 0 Then
                           Dim globg = .generatori
                           For j = 1 To globg.Count
                              'generazione
                              ind += 1
                              ' ind numbers heating generators 1, 2, 3… across all plants. img
                              ' counts rows on the current page and is shared with later sections.
                              img += 1
                              ' On overflow, the rows already written are removed from the
                              ' remaining count, a page break starts a new table, and later pages
                              ' allow 20 rows. Example: NumImp = 14, ind 1 to 10 fill the page; at
                              ' ind = 11, img = 11, NumImp becomes 14 - min(10, 10) = 4, so the
                              ' merge on the new page covers rows 11 to 14.
                              If img > MaxRighe Then
                                 NumImp -= Math.Min(MaxRighe, ind - 1)
                                 img = 1
                                 sec.AddPageBreak()
                                 If MaxRighe = 10 Then MaxRighe = 20
                                 tabi = sec.AddTable
                                 DefTabImp(tabi, IDcert)
                              End If
                              riga = tabi.AddRow
                              riga.VerticalAlignment = VerticalAlignment.Center
                              ' The first row of the service, and the first row after a page
                              ' break, open the merged cells 0 and 6 to 9. Every following row on
                              ' that page leaves these cells empty under the merge.
                              If ind = 1 Or img = 1 Then
                                 ' Heating rows start the shared count, so the first heating row
                                 ' always has img = 1 and MaxRighe - 1 equals the MaxRighe - img
                                 ' used by later services. A merge never runs past the last row
                                 ' allowed on the page.
                                 riga.Cells(0).MergeDown = Math.Min(NumImp - 1, MaxRighe - 1)
                                 riga.Cells(0).AddParagraph("Climatizzazione invernale")
                              End If
                              par = riga.Cells(1).AddParagraph
                              par.AddFormattedText(ind.ToString & " - ", TextFormat.Bold)
                              par.AddText(SnomeGen(globg(j - 1).CatGen) & " - " & globg(j - 1).descr)
                              riga.Cells(2).AddParagraph(globg(j - 1).Anno.ToString)
                              riga.Cells(3).AddParagraph(globg(j - 1).catasto)
                              riga.Cells(4).AddParagraph(ScombustRid(globg(j - 1).IndCombust))
                              ' The total nominal power PhiPnTot is shown, falling back to PhiPn
                              ' when it is zero.
                              Dim pn = globg(j - 1).PhiPnTot
                              If pn = 0 Then pn = globg(j - 1).PhiPn
                              riga.Cells(5).AddParagraph(pn.ToString("0.0"))
                              ' Efficiency and EP values belong to the certificate as a whole, not
                              ' to a generator. They appear once per page in the merged cells,
                              ' formatted with two and one decimals.
                              If ind = 1 Or img = 1 Then
                                 riga.Cells(6).MergeDown = Math.Min(NumImp - 1, MaxRighe - 1)
                                 If IDcert = -1 Then
                                    riga.Cells(6).AddParagraph("-")
                                 Else
                                    riga.Cells(6).AddParagraph(cert.EtaHgl.ToString("0.00"))
                                 End If
                                 riga.Cells(7).MergeDown = Math.Min(NumImp - 1, MaxRighe - 1)
                                 With riga.Cells(7)
                                    .Format.Font.Size = 14
                                    par = .AddParagraph("h")
                                    par.Format.Font.Name = "Symbol"
                                    testo = New FormattedText
                                    testo.AddText("H")
                                    testo.FontName = "Century Gothic"
                                    testo.Subscript = True
                                    par.Add(testo)
                                 End With
                                 riga.Cells(8).MergeDown = Math.Min(NumImp - 1, MaxRighe - 1)
                                 riga.Cells(8).AddParagraph(cert.EPHren.ToString("0.0"))
                                 riga.Cells(9).MergeDown = Math.Min(NumImp - 1, MaxRighe - 1)
                                 riga.Cells(9).AddParagraph(cert.EPHnren.ToString("0.0"))
                              End If
                           Next
                        End If
                     End With
                  End If
               Next
            Else
               ' When no heating generator serves the certificate's zones, a placeholder row
               ' carries only the service label and the eta symbol.
               riga = tabi.AddRow
               riga.VerticalAlignment = VerticalAlignment.Center
               riga.Cells(0).AddParagraph("Climatizzazione invernale")
               With riga.Cells(7)
                  .Format.Font.Size = 14
                  par = .AddParagraph("h")
                  par.Format.Font.Name = "Symbol"
                  testo = New FormattedText
                  testo.AddText("H")
                  testo.FontName = "Century Gothic"
                  testo.Subscript = True
                  par.Add(testo)
               End With
            End If
         End If
         ' Cooling plants are counted like heating ones, but a plant belongs when a zone's
         ' IDimpRaffr equals i + 1, so IDimpRaffr is a 1-based plant number. incr numbers the
         ' cooling rows and is reset later for combined rows.
         Dim NumImpR As Integer = 0, incr As Integer = 0
         For i = 0 To Prog.edif.impRaffr.Count - 1
            NuovaPag = False
            For Each k In cert.indZone
               If Prog.edif.zoneH(k - 1).IDimpRaffr = i + 1 Then
                  NuovaPag = True
                  Exit For
               End If
            Next
            If NuovaPag Then
               Dim impR = Prog.edif.impRaffr(i)
               NumImpR += impR.generazione.generatori.Count
            End If
         Next
         If NumImpR > 0 Then
            For i = 0 To Prog.edif.impRaffr.Count - 1
               NuovaPag = False
               For Each k In cert.indZone
                  If Prog.edif.zoneH(k - 1).IDimpRaffr = i + 1 Then
                     NuovaPag = True
                     Exit For
                  End If
               Next
               If NuovaPag Then
                  Dim imp = Prog.edif.impRaffr(i)
                  With imp.generazione
                     If .generatori.Count > 0 Then
                        Dim globg = .generatori
                        For j = 1 To globg.Count
                           incr += 1
                           img += 1
                           If img > MaxRighe Then
                              ' Example: three heating rows, then twelve cooling rows. incr 1 to 7
                              ' land on img 4 to 10. At incr = 8, NumImpR becomes 12 - min(10, 7)
                              ' = 5, and the merge on the new page covers the remaining five rows.
                              NumImpR -= Math.Min(MaxRighe, incr - 1)
                              img = 1
                              sec.AddPageBreak()
                              If MaxRighe = 10 Then MaxRighe = 20
                              tabi = sec.AddTable
                              DefTabImp(tabi, IDcert)
                           End If
                           riga = tabi.AddRow
                           riga.VerticalAlignment = VerticalAlignment.Center
                           If incr = 1 Or img = 1 Then
                              ' MaxRighe - img keeps the merge within the current page. For
                              ' example, a first cooling row at img = 4 with MaxRighe = 10 can
                              ' span at most 6 more rows.
                              riga.Cells(0).MergeDown = Math.Min(NumImpR - 1, MaxRighe - img)
                              riga.Cells(0).AddParagraph("Climatizzazione estiva")
                           End If
                           par = riga.Cells(1).AddParagraph
                           par.AddFormattedText(incr.ToString & " - ", TextFormat.Bold)
                           par.AddText(SnomeGen(globg(j - 1).CatGen) & " - " & globg(j - 1).descr)
                           riga.Cells(2).AddParagraph(globg(j - 1).Anno.ToString)
                           riga.Cells(3).AddParagraph(globg(j - 1).catasto)
                           riga.Cells(4).AddParagraph(ScombustRid(globg(j - 1).IndCombust))
                           Dim pn = globg(j - 1).PhiPnTot
                           If pn = 0 Then pn = globg(j - 1).PhiPn
                           riga.Cells(5).AddParagraph(pn.ToString("0.0"))
                           If incr = 1 Or img = 1 Then
                              riga.Cells(6).MergeDown = Math.Min(NumImpR - 1, MaxRighe - img)
                              If IDcert = -1 Then
                                 riga.Cells(6).AddParagraph("-")
                              Else
                                 riga.Cells(6).AddParagraph(cert.EtaCgl.ToString("0.00"))
                              End If
                              riga.Cells(7).MergeDown = Math.Min(NumImpR - 1, MaxRighe - img)
                              With riga.Cells(7)
                                 .Format.Font.Size = 14
                                 par = .AddParagraph("h")
                                 par.Format.Font.Name = "Symbol"
                                 testo = New FormattedText
                                 testo.AddText("C")
                                 testo.FontName = "Century Gothic"
                                 testo.Subscript = True
                                 par.Add(testo)
                              End With
                              riga.Cells(8).MergeDown = Math.Min(NumImpR - 1, MaxRighe - img)
                              riga.Cells(8).AddParagraph(cert.EPCren.ToString("0.0"))
                              riga.Cells(9).MergeDown = Math.Min(NumImpR - 1, MaxRighe - img)
                              riga.Cells(9).AddParagraph(cert.EPCnren.ToString("0.0"))
                           End If
                        Next
                     End If
                  End With
               End If
            Next
         Else
            riga = tabi.AddRow
            riga.VerticalAlignment = VerticalAlignment.Center
            riga.Cells(0).AddParagraph("Climatizzazione estiva")
            With riga.Cells(7)
               .Format.Font.Size = 14
               par = .AddParagraph("h")
               par.Format.Font.Name = "Symbol"
               testo = New FormattedText
               testo.AddText("C")
               testo.FontName = "Century Gothic"
               testo.Subscript = True
               par.Add(testo)
            End With
         End If
         ' Hot water follows the heating pattern. A fictitious plant gives one row with the fixed
         ' efficiency literal "0,60" and does not advance img.
         If cert.BacsAssente = 1 Then
            riga = tabi.AddRow
            riga.VerticalAlignment = VerticalAlignment.Center
            riga.Cells(0).AddParagraph("Prod. acqua calda sanitaria")
            par = riga.Cells(1).AddParagraph
            par.AddFormattedText("Impianto fittizio", TextFormat.Bold)
            If IDcert = -1 Then
               riga.Cells(6).AddParagraph("-")
            Else
               riga.Cells(6).AddParagraph("0,60")
            End If
            With riga.Cells(7)
               .Format.Font.Size = 14
               par = .AddParagraph("h")
               par.Format.Font.Name = "Symbol"
               testo = New FormattedText
               testo.AddText("W")
               testo.FontName = "Century Gothic"
               testo.Subscript = True
               par.Add(testo)
            End With
            riga.Cells(8).AddParagraph(cert.EPWren.ToString("0.0"))
            riga.Cells(9).AddParagraph(cert.EPWnren.ToString("0.0"))
         Else
            ' NumAc counts every hot-water generator of the plants serving the certificate's
            ' zones. Combi counts those with CatGen = 0, which are listed again later as combined
            ' generators. When NumAc is zero, this section adds no row.
            Dim NumAc As Integer = 0, inac As Integer = 0, Combi As Integer = 0
            For i = 0 To Prog.edif.impAcs.Count - 1
               NuovaPag = False
               For Each k In cert.indZone
                  If Prog.edif.zoneH(k - 1).IDimpAcs = i + 1 Then
                     NuovaPag = True
                     Exit For
                  End If
               Next
               If NuovaPag Then
                  Dim impAc = Prog.edif.impAcs(i)
                  With impAc.generazione
                     For Each gen In .generatori
                        If gen.CatGen = 0 Then
                           Combi += 1
                        End If
                        NumAc += 1
                     Next
                  End With
               End If
            Next
            For i = 0 To Prog.edif.impAcs.Count - 1
               NuovaPag = False
               For Each k In cert.indZone
                  If Prog.edif.zoneH(k - 1).IDimpAcs = i + 1 Then
                     NuovaPag = True
                     Exit For
                  End If
               Next
               If NuovaPag Then
                  Dim impAc = Prog.edif.impAcs(i)
                  With impAc.generazione
                     Dim globg = .generatori
                     For j = 1 To globg.Count
                        inac += 1
                        img += 1
                        If img > MaxRighe Then
                           NumAc -= Math.Min(MaxRighe, inac - 1)
                           img = 1
                           sec.AddPageBreak()
                           If MaxRighe = 10 Then MaxRighe = 20
                           tabi = sec.AddTable
                           DefTabImp(tabi, IDcert)
                        End If
                        riga = tabi.AddRow
                        riga.VerticalAlignment = VerticalAlignment.Center
                        If inac = 1 Or img = 1 Then
                           riga.Cells(0).MergeDown = Math.Min(NumAc - 1, MaxRighe - img)
                           riga.Cells(0).AddParagraph("Prod. acqua calda sanitaria")
                        End If
                        par = riga.Cells(1).AddParagraph
                        par.AddFormattedText(inac.ToString & " - ", TextFormat.Bold)
                        ' A CatGen 0 generator takes its description, year, register code, carrier
                        ' and power from the heating generator impRisc(IndImpH -
                        ' 1).generatori(IndGenH - 1), both indexes 1-based. Any exception is
                        ' swallowed, leaving the row with its number and whatever cells were
                        ' filled before the failure.
                        If globg(j - 1).CatGen = 0 Then
                           Try
                              With Prog.edif.impRisc(globg(j - 1).IndImpH - 1).generazione.generatori(globg(j - 1).IndGenH - 1)
                                 par.AddText(SnomeGen(.CatGen) & " - " & .descr)
                                 riga.Cells(2).AddParagraph(.Anno.ToString)
                                 riga.Cells(3).AddParagraph(.catasto)
                                 riga.Cells(4).AddParagraph(ScombustRid(.IndCombust))
                                 Dim pn = .PhiPnTot
                                 If pn = 0 Then pn = .PhiPn
                                 riga.Cells(5).AddParagraph(pn.ToString("0.0"))
                              End With
                           Catch
                              'imp. in risorse
                           End Try
                        Else
                           par.AddText(SnomeGen(globg(j - 1).CatGen) & " - " & globg(j - 1).descr)
                           riga.Cells(2).AddParagraph(globg(j - 1).Anno.ToString)
                           riga.Cells(3).AddParagraph(globg(j - 1).catasto)
                           riga.Cells(4).AddParagraph(ScombustRid(globg(j - 1).IndCombust))
                           Dim pn = globg(j - 1).PhiPnTot
                           If pn = 0 Then pn = globg(j - 1).PhiPn
                           riga.Cells(5).AddParagraph(pn.ToString("0.0"))
                        End If
                        If inac = 1 Or img = 1 Then
                           riga.Cells(6).MergeDown = Math.Min(NumAc - 1, MaxRighe - img)
                           If IDcert = -1 Then
                              riga.Cells(6).AddParagraph("-")
                           Else
                              riga.Cells(6).AddParagraph(cert.EtaWgl.ToString("0.00"))
                           End If
                           riga.Cells(7).MergeDown = Math.Min(NumAc - 1, MaxRighe - img)
                           With riga.Cells(7)
                              .Format.Font.Size = 14
                              par = .AddParagraph("h")
                              par.Format.Font.Name = "Symbol"
                              testo = New FormattedText
                              testo.AddText("W")
                              testo.FontName = "Century Gothic"
                              testo.Subscript = True
                              par.Add(testo)
                           End With
                           riga.Cells(8).MergeDown = Math.Min(NumAc - 1, MaxRighe - img)
                           riga.Cells(8).AddParagraph(cert.EPWren.ToString("0.0"))
                           riga.Cells(9).MergeDown = Math.Min(NumAc - 1, MaxRighe - img)
                           riga.Cells(9).AddParagraph(cert.EPWnren.ToString("0.0"))
                        End If
                     Next
                  End With
               End If
            Next
            ' incr restarts so that combined generators are numbered from 1, while img keeps
            ' counting on the current page.
            incr = 0
            If Combi > 0 Then
               ' NumAc now holds only the combined-generator count, so the merge sizes below cover
               ' combined rows alone.
               NumAc = Combi
               For i = 0 To Prog.edif.impAcs.Count - 1
                  NuovaPag = False
                  For Each k In cert.indZone
                     If Prog.edif.zoneH(k - 1).IDimpAcs = i + 1 Then
                        NuovaPag = True
                        Exit For
                     End If
                  Next
                  If NuovaPag Then
                     Dim impAc = Prog.edif.impAcs(i)
                     With impAc.generazione
                        Dim globg = .generatori
                        For j = 1 To globg.Count
                           If globg(j - 1).CatGen = 0 Then
                              incr += 1
                              img += 1
                              If img > MaxRighe Then
                                 NumAc -= Math.Min(MaxRighe, incr - 1)
                                 img = 1
                                 sec.AddPageBreak()
                                 If MaxRighe = 10 Then MaxRighe = 20
                                 tabi = sec.AddTable
                                 DefTabImp(tabi, IDcert)
                              End If
                              riga = tabi.AddRow
                              riga.VerticalAlignment = VerticalAlignment.Center
                              If incr = 1 Or img = 1 Then
                                 riga.Cells(0).MergeDown = Math.Min(NumAc - 1, MaxRighe - img)
                                 riga.Cells(0).AddParagraph("Impianti combinati")
                              End If
                              Try
                                 ' The row is filled only when IndGenH lies between 1 and the
                                 ' generator count of the referenced heating plant; otherwise cell
                                 ' 1 stays empty, without even the number. And evaluates both
                                 ' operands, so the referenced plant is indexed even when IndGenH
                                 ' is 0, and a bad IndImpH ends in the Catch.
                                 If Prog.edif.impAcs(i).generazione.generatori(j - 1).IndGenH > 0 And Prog.edif.impAcs(i).generazione.generatori(j - 1).IndGenH <= Prog.edif.impRisc(Prog.edif.impAcs(i).generazione.generatori(j - 1).IndImpH - 1).generazione.generatori.Count Then
                                    With Prog.edif.impRisc(globg(j - 1).IndImpH - 1).generazione.generatori(globg(j - 1).IndGenH - 1)
                                       par = riga.Cells(1).AddParagraph
                                       par.AddFormattedText(incr.ToString & " - ", TextFormat.Bold)
                                       par.AddText(SnomeGen(.CatGen) & " - " & .descr)
                                       riga.Cells(2).AddParagraph(.Anno.ToString)
                                       riga.Cells(3).AddParagraph(.catasto)
                                       riga.Cells(4).AddParagraph(ScombustRid(.IndCombust))
                                       Dim pn = .PhiPnTot
                                       If pn = 0 Then pn = .PhiPn
                                       riga.Cells(5).AddParagraph(pn.ToString("0.0"))
                                    End With
                                 End If
                              Catch ex As Exception
                                 ' A failure is reported in a message box and the row stays in the
                                 ' table, so building the report continues.
                                 MessageBox.Show("Impianti combinati: " & ex.Message)
                              End Try
                           End If
                        Next
                     End With
                  End If
               Next
            Else
               ' With no combined generators, a placeholder row shows only the label.
               riga = tabi.AddRow
               riga.VerticalAlignment = VerticalAlignment.Center
               riga.Cells(0).AddParagraph("Impianti combinati")
            End If
         End If
         ' Photovoltaic rows neither advance img nor trigger page breaks. Cell 0 merges down over
         ' all of them, and an empty Fotovolt list produces no row. p holds first the running
         ' number and then the installation year.
         Dim p As Integer
         For i = 0 To Prog.edif.Fotovolt.Count - 1
            Dim pv As ClsFotovolt = Prog.edif.Fotovolt(i)
            With pv
               riga = tabi.AddRow
               riga.VerticalAlignment = VerticalAlignment.Center
               If i = 0 Then
                  riga.Cells(0).MergeDown = Prog.edif.Fotovolt.Count - 1
                  riga.Cells(0).AddParagraph("Produzione da fonti rinnovabili")
               End If
               par = riga.Cells(1).AddParagraph
               p = i + 1
               par.AddFormattedText(p.ToString & " - ", TextFormat.Bold)
               par.AddText(pv.descr)
               p = .Anno
               riga.Cells(2).AddParagraph(p.ToString)
               riga.Cells(3).AddParagraph(.catasto)
               ' Scombust(0) supplies the carrier text for every photovoltaic, ventilation,
               ' lighting and transport row.
               riga.Cells(4).AddParagraph(Scombust(0))
               riga.Cells(5).AddParagraph(.Wpv.ToString("0.0"))
            End With
         Next
         riga = tabi.AddRow
         riga.VerticalAlignment = VerticalAlignment.Center
         riga.Cells(0).AddParagraph("Ventilazione meccanica")
         ' The ventilation row is always added. Its cells are filled only when fans exist and
         ' Prog.edif.impVent has a nonzero EPren + EPnren.
         If Prog.edif.ventilatori.Count > 0 Then
            ' Fan descriptions are joined with ", " and their WelN values are summed. For example,
            ' fans of 150 and 250 give Ptot = 400, shown as 0.4 after the 0.001 factor to suit the
            ' kW column.
            Dim vent As String = Prog.edif.ventilatori(0).descr, Ptot As Double = Prog.edif.ventilatori(0).WelN
            For i = 1 To Prog.edif.ventilatori.Count - 1
               vent = vent & ", " & Prog.edif.ventilatori(i).descr
               Ptot += Prog.edif.ventilatori(i).WelN
            Next
            With Prog.edif.impVent
               If .EPren + .EPnren > 0 Then
                  riga.Cells(1).AddParagraph(vent)
                  ' Year and register code come from the first fan only.
                  riga.Cells(2).AddParagraph(Prog.edif.ventilatori(0).Anno.ToString)
                  riga.Cells(3).AddParagraph(Prog.edif.ventilatori(0).catasto)
                  riga.Cells(4).AddParagraph(Scombust(0))
                  riga.Cells(5).AddParagraph((0.001 * Ptot).ToString("0.0"))
                  ' The guard reads Prog.edif.impVent, but the EP figures shown come from the
                  ' selected certificate.
                  riga.Cells(8).AddParagraph(cert.EPVren.ToString("0.0"))
                  riga.Cells(9).AddParagraph(cert.EPVnren.ToString("0.0"))
               End If
            End With
         End If
         riga = tabi.AddRow
         riga.VerticalAlignment = VerticalAlignment.Center
         riga.Cells(0).AddParagraph("Illuminazione")
         ' Lighting power sums Pn over every room of the certificate's zones. AnnoIl keeps the
         ' latest zone year, starting from 0: zones dated 2005 and 2012 give 2012.
         Dim Pill As Double = 0, AnnoIl As Integer
         For Each i In cert.indZone
            For j = 0 To Prog.edif.zoneH(i - 1).illum.locali.Count - 1
               Pill += Prog.edif.zoneH(i - 1).illum.locali(j).Pn
            Next
            If AnnoIl < Prog.edif.zoneH(i - 1).illum.Anno Then AnnoIl = Prog.edif.zoneH(i - 1).illum.Anno
         Next
         ' The whole-building certificate also adds the rooms of every zoneU zone to the power
         ' total, but their years do not affect AnnoIl.
         If IDcert = 0 Then
            For j0 = 0 To Prog.edif.zoneU.Count - 1
               For j2 = 0 To Prog.edif.zoneU(j0).illum.locali.Count - 1
                  Pill += Prog.edif.zoneU(j0).illum.locali(j2).Pn
               Next
            Next
         End If
         With Prog.edif.impIll
            ' Year, carrier, power and EP are written only when Prog.edif.impIll has energy. Cells
            ' 1 and 3 stay empty in any case.
            If .EPren + .EPnren > 0 Then
               riga.Cells(2).AddParagraph(AnnoIl.ToString)
               riga.Cells(4).AddParagraph(Scombust(0))
               riga.Cells(5).AddParagraph(Pill.ToString("0.0"))
               riga.Cells(8).AddParagraph(cert.EPLren.ToString("0.0"))
               riga.Cells(9).AddParagraph(cert.EPLnren.ToString("0.0"))
            End If
         End With
         riga = tabi.AddRow
         riga.VerticalAlignment = VerticalAlignment.Center
         riga.Cells(0).AddParagraph("Trasporto di cose o persone")
         With Prog.edif.impTrasp
            ' When Prog.edif.impTrasp has energy, trasporti(0) must exist. Only the first
            ' transport item's description and year are shown.
            If .EPren + .EPnren > 0 Then
               riga.Cells(1).AddParagraph(Prog.edif.trasporti(0).descr)
               riga.Cells(2).AddParagraph(Prog.edif.trasporti(0).Anno.ToString)
               riga.Cells(4).AddParagraph(Scombust(0))
               riga.Cells(8).AddParagraph(cert.EPTren.ToString("0.0"))
               riga.Cells(9).AddParagraph(cert.EPTnren.ToString("0.0"))
            End If
         End With
      End If
   End Sub

End Module
