' Builds part of an Italian technical report as MigraDoc paragraphs and tables appended to a
' Section passed in by the caller. Scrivi51b writes the generator part: two yes/no meter rows,
' then a walk over the heating, hot-water and cooling plants in edif, handing each generator to a
' writer chosen by its category. The other methods write regulation, metering, terminals, flues,
' water treatment, insulation and scheme headings, plus the photovoltaic, solar-thermal and
' lighting subsections. Their text comes from the shared edif.datiRel and clima state. Every
' method only appends, so content appears in the order the methods are called.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports torvemex.base

Partial Public Class FrmRepLeto
    Inherits Form

    ''' <summary>
    ''' Writes heading b), the two meter rows, then one block per generator of every heating,
    ''' hot-water and cooling plant, in that order.
    ''' </summary>
    Private Sub Scrivi51b(ByRef sec As Section)

        Dim par, par1 As Paragraph
        par = sec.AddParagraph("b) Specifiche dei generatori di energia ")
        With par.Format.Font
            .Bold = True
            .Size = 11.5
        End With
        sec.AddParagraph()

        ' The eight-column grid is reused by the yes/no rows: column 0 holds the label, column 2
        ' the "si" checkbox image with its label in column 3, and column 5 the "no" checkbox with
        ' its label in column 6.
        Dim tab As Table = sec.AddTable()
        tab.AddColumn("11cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("0.8cm")
        tab.AddColumn("1cm")
        tab.Columns(1).Format.Alignment = ParagraphAlignment.Right

        Dim r As Row
        r = tab.AddRow()
        r(0).AddParagraph("Installazione di un contatore del volume di acqua calda sanitaria")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        ' The "si" and "no" checks are two independent tests rather than one If/Else. A flag of 1
        ' ticks "si", 0 ticks "no", and any other value leaves both boxes unticked.
        If edif.datiRel.bContatoreAcqua = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bContatoreAcqua = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r = tab.AddRow()
        r(0).AddParagraph("Installazione di un contatore del volume di acqua di reintegro dell’impianto ")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If edif.datiRel.bContatoreVolume = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bContatoreVolume = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If

        ' i is the zero-based position of the current heating plant in edif.impRisc and is passed
        ' to Scrivi5cald as IDimp. It advances once per plant, even one with no generators, so it
        ' stays aligned with that list.
        Dim i As Integer = 0
        For Each im As ClsImpianto In edif.impRisc
            sec.AddParagraph()
            For Each ge As ClsGeneratore In im.generazione.generatori
                ' Categories 1 and 3 both go to the boiler writer, which shows 3 as biomass.
                ' Categories outside 1 to 5 produce no output.
                Select Case ge.CatGen
                    Case 1, 3
                        Scrivi5cald(sec, CType(ge, ClsCaldaia), i)
                    Case 2
                        Scrivi5pompaH(sec, CType(ge, ClsPompaH))
                    Case 4
                        Scrivi5cogen(sec, CType(ge, ClsCogeneratore))
                    Case 5
                        Scrivi5telerisc(sec, CType(ge, ClsTelerisc))
                End Select
            Next
            i += 1
        Next

        ' The counter restarts at 0 and then counts hot-water plants by their position in
        ' edif.impAcs, and that position is passed as IDimp for boilers found there.
        i = 0
        Dim n As Integer = edif.impAcs.Count
        ' The loop runs 1 To n and reads index ii - 1, so an empty list (n = 0) skips it entirely.
        For ii As Integer = 1 To n
            With edif.impAcs(ii - 1)
                For Each ge As ClsGeneratore In .generazione.generatori
                    Select Case ge.CatGen
                        Case 1, 3
                            Scrivi5cald(sec, CType(ge, ClsCaldaia), i)
                        Case 2
                            Scrivi5pompaH(sec, CType(ge, ClsPompaH))
                        Case 4
                            Scrivi5cogen(sec, CType(ge, ClsCogeneratore))
                        Case 5
                            Scrivi5telerisc(sec, CType(ge, ClsTelerisc))
                    End Select
                Next
            End With
            i += 1
        Next
        ' Every generator of a cooling plant is cast to ClsPompaC without checking CatGen, so each
        ' one is written as a chiller block.
        n = edif.impRaffr.Count
        For ii As Integer = 1 To n
            For Each ge As ClsGeneratore In edif.impRaffr(ii - 1).generazione.generatori
                Scrivi5pompaC(sec, CType(ge, ClsPompaC))
            Next
        Next

    End Sub

    ''' <summary>
    ''' Writes one boiler block. IDimp selects the heating plant in edif.impRisc whose distribution
    ''' losses and zone emitters decide the fluid and emission lines.
    ''' </summary>
    Private Sub Scrivi5cald(ByRef sec As Section, ByRef cald As ClsCaldaia, IDimp As Integer)

        Dim par As Paragraph = sec.AddParagraph("Caldaia/Generatore di aria calda ")
        par.Format.Font.Bold = True
        Dim tab As Table = sec.AddTable()
        tab.AddColumn("5cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("0.8cm")
        tab.Columns(1).Format.Alignment = ParagraphAlignment.Right

        Dim r As Row = tab.AddRow()
        r(0).AddParagraph("Generatore di calore a biomassa ")
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        ' CatGen 3 ticks "si" on the biomass row and CatGen 1 ticks "no", and only CatGen 3 adds
        ' the efficiency-class reminder below.
        If cald.CatGen = 3 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If cald.CatGen = 1 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If cald.CatGen = 3 Then
            sec.AddParagraph("Verificare il rispetto del valore del rendimento termico utile nominale in relazione alle classi minime di cui alle pertinenti norme UNI-EN di prodotto. ")
        End If

        sec.AddParagraph("Combustibile utilizzato: " & Scombust(cald.IndCombust))

        ' Both flags start at 0. When Bservizio is 1 the fluid is water and the emission section
        ' is skipped. Otherwise the fluid is inferred from the plant's four distribution
        ' sub-systems: any positive total of QlwTot means water, and any positive total of QlaTot
        ' means air.
        Dim bRadiat As Byte, bAria As Byte
        If cald.Bservizio = 1 Then
            bRadiat = 1
        Else
            With edif.impRisc(IDimp)
                If .distrUtenza.QlwTot + .distrComune.QlwTot + .distrPrim.QlwTot + .distrGener.QlwTot > 0 Then
                    bRadiat = 1
                End If
                If .distrUtenza.QlaTot + .distrComune.QlaTot + .distrPrim.QlaTot + .distrGener.QlaTot > 0 Then
                    bAria = 1
                End If
            End With
        End If
        ' Fluid text is "acqua", "aria" or "acqua, aria". If neither flag is set, only the label
        ' is printed. For example, QlwTot all 0 and QlaTot 3.2 in distrUtenza prints "Fluido
        ' termovettore: aria".
        par = sec.AddParagraph("Fluido termovettore: ")
        If bRadiat = 1 Then
            par.AddText("acqua")
            If bAria = 1 Then par.AddText(", ")
        End If
        If bAria = 1 Then
            par.AddText("aria")
        End If
        If cald.Bservizio <> 1 Then
            Dim sT As String = ""
            ' Emiss starts as a blank ClsEmissione(0) so StermEmiss still gets a value when no
            ' zone is served by this plant. In that case indZ stays 0.
            Dim Emiss As New ClsEmissione(0)
            Dim indZ As Integer

            ' Finds the first heating zone this plant serves, meaning maxImpRisc(IDimp) > 0, and
            ' takes that zone's emitter. Alt below 4 selects variant 0 of StermEmiss and 4 or more
            ' selects variant 1.
            For i As Integer = 1 To edif.zoneH.Count
                If edif.zoneH(i - 1).maxImpRisc(IDimp) > 0 Then
                    Emiss = edif.impRisc(IDimp).emiss(i - 1)
                    indZ = i
                    Exit For
                End If
            Next
            If Emiss.Alt < 4 Then
                sT = StermEmiss(Emiss.IDemiss, 0)
            Else
                sT = StermEmiss(Emiss.IDemiss, 1)
            End If
            ' Remaining served zones are appended after a comma. Identical emitters are not
            ' merged, so two zones with the same type list it twice.
            For i As Integer = indZ + 1 To edif.zoneH.Count
                If edif.zoneH(i - 1).maxImpRisc(IDimp) > 0 Then
                    Emiss = edif.impRisc(IDimp).emiss(i - 1)
                    If Emiss.Alt < 4 Then
                        sT &= ", " & StermEmiss(Emiss.IDemiss, 0)
                    Else
                        sT &= ", " & StermEmiss(Emiss.IDemiss, 1)
                    End If
                End If
            Next
            sec.AddParagraph("Sistema di emissione: ")
            sec.AddParagraph(sT)
        End If

        ' PhiPn uses the default ToString, so its decimal separator and digit count follow the
        ' current culture.
        sec.AddParagraph("Valore nominale della potenza termica utile kW " & cald.PhiPn.ToString)
        ' For TipoCalc 1 or 3 a single efficiency is shown, with Eta held as a fraction and scaled
        ' by 100 (0.925 prints "92.5"). Other methods print EtaPn and EtaPint unscaled, at full
        ' and 30% load.
        If cald.TipoCalc = 1 Or cald.TipoCalc = 3 Then
            sec.AddParagraph("Rendimento termico utile (o di combustione per generatori ad aria calda)")
            sec.AddParagraph("Valore di progetto % " & (100 * cald.Eta).ToString("0.0"))
        Else
            sec.AddParagraph("Rendimento termico utile (o di combustione per generatori ad aria calda) al 100% Pn ")
            sec.AddParagraph("Valore di progetto % " & cald.EtaPn.ToString("0.0"))
            sec.AddParagraph("Rendimento termico utile al 30% Pn ")
            sec.AddParagraph("Valore di progetto %  " & cald.EtaPint.ToString("0.0"))
        End If
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Writes one heating heat-pump block. TipoGen 1 or 4 ticks "elettrica", 2 or 3 ticks "a gas",
    ''' and any other value ticks neither.
    ''' </summary>
    Private Sub Scrivi5pompaH(ByRef sec As Section, ByRef pdc As ClsPompaH)

        Dim r As Row

        Dim tab As Table = sec.AddTable()
        tab.AddColumn("3cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("1.5cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("1cm")
        tab.Columns(1).Format.Alignment = ParagraphAlignment.Right

        r = tab.AddRow()
        r(0).AddParagraph("Pompa di calore")
        r(0).Format.Font.Bold = True
        r(3).AddParagraph("elettrica")
        r(6).AddParagraph("a gas")
        If pdc.TipoGen = 1 Or pdc.TipoGen = 4 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If pdc.TipoGen = 2 Or pdc.TipoGen = 3 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        sec.AddParagraph("Tipo di pompa di calore: " & Spompa(pdc.TipoGen))

        ' IndElemIn 1, 2 and 3 map to air, water and ground. An unmatched value leaves stem empty
        ' and adds a blank paragraph. The user-side fluid follows the same pattern with only 1 and
        ' 2.
        sec.AddParagraph("Lato esterno: ")
        Dim stem As String = ""
        Select Case pdc.IndElemIn
            Case 1
                stem = "Aria"
            Case 2
                stem = "Acqua"
            Case 3
                stem = "Terreno"
        End Select
        sec.AddParagraph(stem)
        sec.AddParagraph("Fluido lato utenze: ")
        stem = ""
        Select Case pdc.IndElemOut
            Case 1
                stem = "Aria"
            Case 2
                stem = "Acqua"
        End Select
        sec.AddParagraph(stem)

        ' Average useful power is the delivered energy minus QresTot, divided by the active hours
        ' (days × 24). For example, 12000 − 0 over 200 days gives 12000 / 4800 = 2.50. With
        ' GiorniAttTot at 0 the Double division yields Infinity or NaN rather than an exception.
        Dim Pdc0 As Double
        Pdc0 = pdc.QoutTot - pdc.QresTot
        Pdc0 /= pdc.GiorniAttTot * 24
        sec.AddParagraph("Potenza termica utile riscaldamento " & Pdc0.ToString("0.00") & "kW")
        ' Absorbed electric power sums auxiliary and electric energy. For the electric types 1 and
        ' 4 QinTot is added as well, and the sum is averaged over the same active hours.
        Pdc0 = pdc.QauxTot + pdc.QelettrTot
        If pdc.TipoGen = 1 Or pdc.TipoGen = 4 Then Pdc0 += pdc.QinTot
        Pdc0 /= pdc.GiorniAttTot * 24
        sec.AddParagraph("Potenza elettrica assorbita " & Pdc0.ToString("0.00") & "kW")
        sec.AddParagraph("Coefficiente di prestazione (COP) " & pdc.COPm.ToString("0.00"))
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Writes one cooling-unit block with the same layout as the heating heat pump. Here TipoGen 1
    ''' alone is electric, and any value above 1 ticks "a gas".
    ''' </summary>
    Private Sub Scrivi5pompaC(ByRef sec As Section, ByRef pdc As ClsPompaC)

        Dim r As Row

        Dim tab As Table = sec.AddTable()
        tab.AddColumn("3cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("1.5cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("1cm")
        tab.Columns(1).Format.Alignment = ParagraphAlignment.Right

        r = tab.AddRow()
        r(0).AddParagraph("Pompa di calore")
        r(0).Format.Font.Bold = True
        r(3).AddParagraph("elettrica")
        r(6).AddParagraph("a gas")
        If pdc.TipoGen = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If pdc.TipoGen > 1 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If

        sec.AddParagraph("Tipo di pompa di calore: " & Spompa(pdc.TipoGen))

        sec.AddParagraph("Lato esterno: ")
        Dim stem As String = ""
        Select Case pdc.IndElemIn
            Case 1
                stem = "Aria"
            Case 2
                stem = "Acqua"
            Case 3
                stem = "Terreno"
        End Select
        sec.AddParagraph(stem)
        sec.AddParagraph("Fluido lato utenze: ")
        stem = ""
        Select Case pdc.IndElemOut
            Case 1
                stem = "Aria"
            Case 2
                stem = "Acqua"
        End Select
        sec.AddParagraph(stem)

        ' Cooling power and absorbed power use the same average-over-active-hours formula as the
        ' heating version. QinTot is added only when TipoGen is 1.
        Dim Pdc0 As Double
        Pdc0 = pdc.QoutTot - pdc.QresTot
        Pdc0 /= pdc.GiorniAttTot * 24
        sec.AddParagraph("Potenza termica utile raffrescamento " & Pdc0.ToString("0.00") & "kW")
        Pdc0 = pdc.QauxTot + pdc.QelettrTot
        If pdc.TipoGen = 1 Then Pdc0 += pdc.QinTot
        Pdc0 /= pdc.GiorniAttTot * 24
        sec.AddParagraph("Potenza elettrica assorbita " & Pdc0.ToString("0.00") & "kW")
        ' The EER line prints the COPm property of the cooling unit.
        sec.AddParagraph("Indice di efficienza energetica (EER) " & pdc.COPm.ToString("0.00"))
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Writes the cogeneration block. EtaTer is printed as the PES value, and TipoCalc 2 selects
    ''' the monthly-profile wording while any other value selects the fractional-contribution
    ''' wording.
    ''' </summary>
    Private Sub Scrivi5cogen(ByRef sec As Section, ByRef cog As ClsCogeneratore)

        sec.AddParagraph("Impianti di micro-cogenerazione").Format.Font.Bold = True
        sec.AddParagraph("Rendimento energetico delle unità di produzione PES = " & cog.EtaTer.ToString("0.00") & "≥ 0 (0,15 per impianti di cogenerazione) ")
        sec.AddParagraph("Procedura di calcolo del PES: ")
        If cog.TipoCalc = 2 Then
            sec.AddParagraph("Metodo del profilo di calcolo mensile")
        Else
            sec.AddParagraph("Metodo del contributo frazionario")
        End If
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Writes the district heating/cooling block. The certification question is followed by a
    ''' yes/no row, and the protocol and conversion factors appear only when certified.
    ''' </summary>
    Private Sub Scrivi5telerisc(ByRef sec As Section, ByRef tr As ClsTelerisc)

        sec.AddParagraph("Teleriscaldamento/teleraffrescamento ").Format.Font.Bold = True

        Dim tab As Table = sec.AddTable()
        tab.AddColumn("11cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("1cm")
        tab.AddColumn("0.5cm")
        tab.AddColumn("0.8cm")
        tab.AddColumn("1cm")
        tab.Columns(1).Format.Alignment = ParagraphAlignment.Right

        Dim r As Row = tab.AddRow()
        ' MergeRight = 7 makes the first cell span all eight columns so the long question is not
        ' squeezed into column 0. The following row carries only the checkboxes.
        r(0).MergeRight = 7
        r(0).AddParagraph("Certificazione atta a comprovare i fattori di conversione in energia primaria in energia termica fornita al punto di consegna dell’edificio:")
        r.Format.Font.Size = 10
        r = tab.AddRow()
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        ' bCertifEP 1 ticks "si" and 0 ticks "no". Any other value ticks neither box and also
        ' omits the protocol and factor lines.
        If tr.bCertifEP = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If tr.bCertifEP = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If

        If tr.bCertifEP = 1 Then
            sec.AddParagraph("Protocollo: " & tr.protocollo)
            Dim par As Paragraph = sec.AddParagraph("Fattori di conversione: f")
            ' Each subscript is its own FormattedText added to the paragraph, giving "f" followed
            ' by subscript "p,ren". The second factor builds a fresh instance for "p,nren".
            Dim forText As New FormattedText
            forText.AddText("p,ren")
            forText.Subscript = True
            par.Add(forText)
            par.AddText(" = " & tr.FpRen.ToString & ", f")
            forText = New FormattedText
            forText.AddText("p,nren")
            forText.Subscript = True
            par.Add(forText)
            par.AddText(" = " & tr.FpNren.ToString)
        End If

        ' PhiPn again uses the culture-dependent default ToString.
        sec.AddParagraph("Valore nominale della potenza termica utile dello scambiatore di calore " & tr.PhiPn.ToString & "kW")

        sec.AddParagraph("Per gli impianti termici con o senza produzione di acqua calda sanitaria, che utilizzano, in tutto o in parte, macchine diverse da quelle sopra descritte, le prestazioni di dette macchine sono fornite utilizzando le caratteristiche fisiche della specifica apparecchiatura, e applicando, ove esistenti, le vigenti norme tecniche. ")
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Heading c) is followed by one line per regulation field of edif.datiRel, each concatenated
    ''' onto its fixed Italian label.
    ''' </summary>
    Private Sub Scrivi51c(ByRef sec As Section)

        Dim par As Paragraph = sec.AddParagraph("c) Specifiche relative ai sistemi di regolazione dell'impianto termico ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        With edif.datiRel
            sec.AddParagraph("Tipo di conduzione invernale prevista: " & .ConduzInvernale)
            sec.AddParagraph("Tipo di conduzione estiva prevista: " & .ConduzEstiva)
            sec.AddParagraph("Sistema di gestione dell'impianto termico: " & .GestioneTermico)
            sec.AddParagraph("Sistema di regolazione climatica in centrale termica (solo per impianti centralizzati): " & .RegolazCentrale)
            sec.AddParagraph("Centralina climatica, Numero dei livelli di programmazione della temperatura nelle 24 ore: " & .centralina)

            sec.AddParagraph("Regolatori climatici e dispositivi per la regolazione automatica della temperatura ambiente nei singoli locali o nelle singole zone o unità immobiliari: " & .RegolClimat)
            sec.AddParagraph("Numero di apparecchi, Descrizione sintetica delle funzioni, Numero dei livelli di programmazione della temperatura nelle 24 ore: " & .nAppReg)
        End With
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Heading d) is followed by a fixed prompt and the metering text taken from
    ''' edif.datiRel.nAppContab.
    ''' </summary>
    Private Sub Scrivi51d(ByRef sec As Section)

        Dim par As Paragraph = sec.AddParagraph("d) Dispositivi per la contabilizzazione del calore/freddo nelle singole unità immobiliari (solo per impianti centralizzati) ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph("Numero di apparecchi, Descrizione sintetica del dispositivo ")
        sec.AddParagraph(edif.datiRel.nAppContab)
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Heading e) is followed by the terminal description from edif.datiRel.nAppErog.
    ''' </summary>
    Private Sub Scrivi51e(ByRef sec As Section)

        Dim par As Paragraph = sec.AddParagraph("e) Terminali di erogazione dell'energia termica")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph("Numero di apparecchi (quando applicabile), Tipo, Potenza termica nominale (quando applicabile) ")
        sec.AddParagraph(edif.datiRel.nAppErog)
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Heading f) is followed by the flue description from edif.datiRel.DimCaratt.
    ''' </summary>
    Private Sub Scrivi51f(ByRef sec As Section)

        Dim par As Paragraph = sec.AddParagraph("f) Condotti di evacuazione dei prodotti della combustione")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph("Descrizione e caratteristiche principali (indicare con quale norma è stato eseguito il dimensionamento) ")
        sec.AddParagraph(edif.datiRel.DimCaratt)
        sec.AddParagraph()

    End Sub


    ''' <summary>
    ''' Heading g) is followed by the water-treatment text from edif.datiRel.trattamentoAcqua.
    ''' </summary>
    Private Sub Scrivi51g(ByRef sec As Section)

        Dim par As Paragraph = sec.AddParagraph("g) Sistemi di trattamento dell'acqua (tipo di trattamento) ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph("Descrizione e caratteristiche principali ")
        sec.AddParagraph(edif.datiRel.trattamentoAcqua)
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Heading h) is followed by the insulation specification from
    ''' edif.datiRel.SpecificheIsolamento.
    ''' </summary>
    Private Sub Scrivi51h(ByRef sec As Section)

        Dim par As Paragraph = sec.AddParagraph("h) Specifiche dell’isolamento termico della rete di distribuzione ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph("(Tipologia, conduttività termica, spessore) ")
        sec.AddParagraph(edif.datiRel.SpecificheIsolamento)
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' The heading letter depends on region and nrAll. For LOMBARDIA, nrAll 2 gives "j)" and nrAll
    ''' 3 or more gives "k)". In every other case, including LOMBARDIA with nrAll 0 or 1, it is
    ''' "i)".
    ''' </summary>
    Private Sub Scrivi51i(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph

        If clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("j)")
            Else
                par = sec.AddParagraph("k)")
            End If
        Else
            par = sec.AddParagraph("i)")
        End If

        ' The title is appended to the letter's paragraph, so the bold 11.5 font set afterwards
        ' covers both.
        par.AddText(" Schemi funzionali degli impianti termici ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph("In allegato inserire schema unifilare degli impianti termici con specificato: ")
        sec.AddParagraph("  -   il posizionamento e la potenze dei terminali di erogazione; ")
        sec.AddParagraph("  -   il posizionamento e tipo dei generatori; ")
        sec.AddParagraph("  -   il posizionamento e tipo degli elementi di distribuzione, ")
        sec.AddParagraph("  -   il posizionamento e tipo degli elementi di controllo; ")
        sec.AddParagraph("  -   il posizionamento e tipo degli elementi di sicurezza. ")
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Subsection number follows the rule used for the scheme heading: LOMBARDIA with nrAll 2 gives
    ''' 5.6, 3 or more gives 5.10, otherwise 5.2. It is followed by the underlined photovoltaic
    ''' title and edif.datiRel.descrFotovoltaici.
    ''' </summary>
    Private Sub Scrivi52(ByRef sec As Section, nrAll As Byte)

        Dim par As Paragraph
        If clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("5.6 ")
            Else
                par = sec.AddParagraph("5.10 ")
            End If
        Else
            par = sec.AddParagraph("5.2 ")
        End If

        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        par.AddFormattedText("Impianti fotovoltaici", TextFormat.Underline)
        sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato ")
        sec.AddParagraph(edif.datiRel.descrFotovoltaici)
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Same numbering rule, giving 5.7, 5.11 or 5.3, for the solar-thermal subsection filled from
    ''' edif.datiRel.descrSolTermico.
    ''' </summary>
    Private Sub Scrivi53(ByRef sec As Section, nrAll As Byte)

        Dim par As Paragraph
        If clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("5.7 ")
            Else
                par = sec.AddParagraph("5.11 ")
            End If
        Else
            par = sec.AddParagraph("5.3 ")
        End If

        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        par.AddFormattedText("Impianti solari termici", TextFormat.Underline)
        sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato ")
        sec.AddParagraph(edif.datiRel.descrSolTermico)
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Same numbering rule, giving 5.8, 5.12 or 5.4, for the lighting subsection filled from
    ''' edif.datiRel.descrIlluminaz.
    ''' </summary>
    Private Sub Scrivi54(ByRef sec As Section, nrAll As Byte)

        Dim par As Paragraph
        If clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("5.8 ")
            Else
                par = sec.AddParagraph("5.12 ")
            End If
        Else
            par = sec.AddParagraph("5.4 ")
        End If

        ' Bold and size apply to the whole paragraph, while only the appended title carries the
        ' underline.
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        par.AddFormattedText("Impianti di illuminazione", TextFormat.Underline)
        sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato ")
        sec.AddParagraph(edif.datiRel.descrIlluminaz)
        sec.AddParagraph()

    End Sub


End Class
