' Writes parts of an Italian technical energy report into a MigraDoc Section. It covers the
' numbered headers of sections 1 to 4 and one block for each kind of generator: boiler or hot-air
' generator, heating heat pump, cooling heat pump, micro-cogeneration and district heating. Each
' writer appends paragraphs and small tables straight to the given Section, so the printed order
' is the order in which the writers are called. Data is read from the shared Prog (climate,
' building, heating systems), datiRel (report fields) and UI.indZone (selected zone numbers).
' Yes/no answers are drawn as check.png or ncheck.png images from the Resources folder under
' ZenvozoIO.percorsoAppl.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports torvemex.base
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Module ModRel

    ''' <summary>
    ''' Appends the boiler block. IDimp indexes Prog.edif.impRisc and each zone's maxImpRisc, so it
    ''' must be a valid heating-system index for the current building.
    ''' </summary>
    Private Sub Scrivi5cald(ByRef sec As Section, ByRef cald As ClsCaldaia, ByVal IDimp As Integer)


        ' Both flags start at 0 and are only ever raised to 1, so a fluid is printed only when
        ' some branch below sets its flag.
        Dim isWater As Byte
        Dim isAir As Byte
        Dim p As Paragraph

        p = sec.AddParagraph("Caldaia/Generatore di aria calda ")
        p.Format.Font.Bold = True

        Dim t0 As Table

        ' Seven narrow columns: the tick images go in cells 2 and 5, just before the "si" and "no"
        ' labels in cells 3 and 6.
        t0 = sec.AddTable
        t0.AddColumn("5cm")
        t0.AddColumn("1cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("1cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("0.8cm")
        t0.Columns(1).Format.Alignment = ParagraphAlignment.Center

        Dim r As Row

        r = t0.AddRow
        r.Cells(0).AddParagraph("Generatore di calore a biomassa ")
        r.Cells(3).AddParagraph("si")
        r.Cells(6).AddParagraph("no")
        ' Biomass ticks "si" and a plain boiler ticks "no". Any other CatGen value ticks neither
        ' box, because each image is tested against a different category.
        If cald.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
            r.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If cald.CatGen = ClsGeneratore.EnumCatGen.caldaia Then
            r.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If cald.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
            sec.AddParagraph("Verificare il rispetto del valore del rendimento termico utile nominale in relazione alle classi minime di cui alle pertinenti norme UNI-EN di prodotto. ")
        End If
        sec.AddParagraph("Combustibile utilizzato: " & Scombust(cald.IndCombust))

        ' When Bservizio is 1 the fluid is water only and the air flag stays 0. Otherwise the
        ' fluid is inferred from the system's four distribution levels: water if the Qlw totals
        ' sum above zero, air if the Qla totals do. Both flags can be set.
        If cald.Bservizio = 1 Then
            isWater = 1
        Else
            Dim imp As ClsImpianto
            imp = Prog.edif.impRisc(IDimp)
            If imp.distrUtenza.QlwTot + imp.distrComune.QlwTot + imp.distrPrim.QlwTot + imp.distrGener.QlwTot > 0 Then
                isWater = 1
            End If
            If imp.distrUtenza.QlaTot + imp.distrComune.QlaTot + imp.distrPrim.QlaTot + imp.distrGener.QlaTot > 0 Then
                isAir = 1
            End If
            imp = Nothing
        End If
        ' If neither flag was raised, the paragraph ends with just the label.
        p = sec.AddParagraph("Fluido termovettore: ")
        If isWater = 1 Then
            p.AddText("acqua")
            ' The separator is written only when both fluids apply, giving "acqua, aria".
            If isAir = 1 Then
                p.AddText(", ")
            End If
        End If
        If isAir = 1 Then
            p.AddText("aria")
        End If

        ' The emission-system list is skipped when Bservizio is 1.
        If cald.Bservizio <> 1 Then

            Dim s1 As String = ""
            ' The default ClsEmissione(0) is what gets tested below if no selected zone is served
            ' by this system. In that case i0 stays 0 and the second loop scans from zone 1.
            Dim emiss As New ClsEmissione(0)
            Dim i0 As Integer
            ' Zone numbers in UI.indZone are 1-based, hence the i - 1 when indexing zoneH and
            ' emiss. The first selected zone with a positive maxImpRisc for this system seeds the
            ' list, and its number is kept in i0.
            For Each i As Integer In UI.indZone
                If Prog.edif.zoneH(i - 1).maxImpRisc(IDimp) > 0 Then
                    emiss = Prog.edif.impRisc(IDimp).emiss(i - 1)
                    i0 = i
                    Exit For
                End If
            Next
            ' Alt picks the variant of StermEmiss: below 4 uses variant 0, 4 or more uses variant
            ' 1. For example, Alt 3.9 gives variant 0 and Alt 4 gives variant 1.
            If emiss.Alt < 4 Then
                s1 = StermEmiss(emiss.IDemiss(), 0)
            Else
                s1 = StermEmiss(emiss.IDemiss(), 1)
            End If

            ' Goes on in ascending zone number after i0, keeping only zones that are both selected
            ' and served. Each match is appended after a comma, so repeated emission types are
            ' listed again rather than merged.
            For i As Integer = i0 + 1 To Prog.edif.zoneH.Count
                If UI.indZone.Contains(i) Then
                    If Prog.edif.zoneH(i - 1).maxImpRisc(IDimp) > 0 Then
                        emiss = Prog.edif.impRisc(IDimp).emiss(i - 1)
                        If emiss.Alt < 4 Then
                            s1 = s1 & ", " & StermEmiss(emiss.IDemiss(), 0)
                        Else
                            s1 = s1 & ", " & StermEmiss(emiss.IDemiss(), 1)
                        End If
                    End If
                End If
            Next
            sec.AddParagraph("Sistema di emissione: ")
            sec.AddParagraph(s1)
        End If

        ' The nominal power uses default ToString, so its decimal separator and digit count follow
        ' the current culture and the stored value.
        sec.AddParagraph("Valore nominale della potenza termica utile kW " + cald.PhiPn.ToString())

        ' TipoCalc 1 or 3 has a single efficiency Eta stored as a fraction and scaled to percent
        ' (0.925 prints "92.5"). Other calculation types print EtaPn and EtaPint, at full and 30%
        ' load, as they are stored, without scaling.
        If cald.TipoCalc = 1 Or cald.TipoCalc = 3 Then
            sec.AddParagraph("Rendimento termico utile (o di combustione per generatori ad aria calda)")
            sec.AddParagraph("Valore di progetto % " + (100 * cald.Eta).ToString("0.0"))
        Else
            sec.AddParagraph("Rendimento termico utile (o di combustione per generatori ad aria calda) al 100% Pn ")
            sec.AddParagraph("Valore di progetto % " + cald.EtaPn.ToString("0.0"))

            sec.AddParagraph("Rendimento termico utile al 30% Pn ")
            sec.AddParagraph("Valore di progetto %  " + cald.EtaPint.ToString("0.0"))
        End If
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Appends the heating heat-pump block. TipoGen 1 or 4 counts as electric and 2 or 3 as gas.
    ''' Any other value ticks neither box and also changes which energy terms enter the absorbed
    ''' power below.
    ''' </summary>
    Private Sub Scrivi5pompaH(ByRef sec As Section, ByRef pdc As ClsPompaH)

        Dim t0 As Table

        t0 = sec.AddTable
        t0.AddColumn("3cm")
        t0.AddColumn("1cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("1.5cm")
        t0.AddColumn("1cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("1cm")
        t0.Columns(1).Format.Alignment = ParagraphAlignment.Center

        Dim r As Row

        r = t0.AddRow
        r.Cells(0).AddParagraph("Pompa di calore")
        r.Cells(0).Format.Font.Bold = True
        r.Cells(3).AddParagraph("elettrica")
        r.Cells(6).AddParagraph("a gas")
        If pdc.TipoGen = 1 Or pdc.TipoGen = 4 Then
            r.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If pdc.TipoGen = 2 Or pdc.TipoGen = 3 Then
            r.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If

        sec.AddParagraph("Tipo di pompa di calore: " & Spompa(pdc.TipoGen))
        sec.AddParagraph("Lato esterno: ")
        Dim s1 As String = ""
        ' IndElemIn 1 to 3 maps to air, water or ground. Any other value leaves s1 empty, so an
        ' empty paragraph follows the label.
        Select Case pdc.IndElemIn
            Case 1
                s1 = "Aria"
            Case 2
                s1 = "Acqua"
            Case 3
                s1 = "Terreno"
        End Select
        sec.AddParagraph(s1)
        sec.AddParagraph("Fluido lato utenze: ")
        ' s1 is reset so an unmatched IndElemOut does not repeat the external-side text.
        s1 = ""
        Select Case pdc.IndElemOut
            Case 1
                s1 = "Aria"
            Case 2
                s1 = "Acqua"
        End Select
        sec.AddParagraph(s1)
        Dim p As Double
        ' Average useful power is the net delivered energy (QoutTot minus QresTot) divided by the
        ' active hours, GiorniAttTot times 24. For example, 12,000 with 200 days gives 12000 /
        ' 4800 = 2.50, printed as kW. Because p is Double, zero active days produces Infinity or
        ' NaN in the text rather than an exception.
        p = pdc.QoutTot - pdc.QresTot : p /= (pdc.GiorniAttTot * 24)
        sec.AddParagraph("Potenza termica utile riscaldamento " & p.ToString("0.00") & "kW")
        ' Absorbed power always includes auxiliary and electric energy. QinTot is added only for
        ' the electric types 1 and 4, then averaged over the same active hours.
        p = pdc.QauxTot + pdc.QelettrTot
        If pdc.TipoGen = 1 Or pdc.TipoGen = 4 Then
            p += pdc.QinTot
        End If
        p /= (pdc.GiorniAttTot * 24)
        sec.AddParagraph("Potenza elettrica assorbita " & p.ToString("0.00") & "kW")
        ' The COP printed is the stored COPm, not the ratio of the two powers shown above, so the
        ' three figures need not agree exactly.
        sec.AddParagraph("Coefficiente di prestazione (COP) " & pdc.COPm.ToString("0.00"))
        sec.AddParagraph()

    End Sub
    ''' <summary>
    ''' Appends the cooling heat-pump block, laid out like the heating one. Here only TipoGen 1
    ''' counts as electric and any value above 1 as gas; a value below 1 ticks neither box.
    ''' </summary>
    Private Sub Scrivi5pompaC(ByRef sec As Section, ByRef pdc As ClsPompaC)

        Dim t0 As Table

        t0 = sec.AddTable
        t0.AddColumn("3cm")
        t0.AddColumn("1cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("1.5cm")
        t0.AddColumn("1cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("1cm")
        t0.Columns(1).Format.Alignment = ParagraphAlignment.Center

        Dim r As Row

        r = t0.AddRow
        r.Cells(0).AddParagraph("Pompa di calore")
        r.Cells(0).Format.Font.Bold = True
        r.Cells(3).AddParagraph("elettrica")
        r.Cells(6).AddParagraph("a gas")
        If pdc.TipoGen = 1 Then
            r.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If pdc.TipoGen > 1 Then
            r.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If

        sec.AddParagraph("Tipo di pompa di calore: " & Spompa(pdc.TipoGen))
        sec.AddParagraph("Lato esterno: ")
        Dim s1 As String = ""
        Select Case pdc.IndElemIn
            Case 1
                s1 = "Aria"
            Case 2
                s1 = "Acqua"
            Case 3
                s1 = "Terreno"
        End Select
        sec.AddParagraph(s1)
        sec.AddParagraph("Fluido lato utenze: ")
        ' Reset so an unmatched IndElemOut prints an empty paragraph instead of the external-side
        ' text.
        s1 = ""
        Select Case pdc.IndElemOut
            Case 1
                s1 = "Aria"
            Case 2
                s1 = "Acqua"
        End Select
        sec.AddParagraph(s1)

        Dim p As Double
        ' Same averaging as the heating block: net energy over GiorniAttTot times 24 hours.
        p = pdc.QoutTot - pdc.QresTot : p /= (pdc.GiorniAttTot * 24)
        sec.AddParagraph("Potenza termica utile raffrescamento " & p.ToString("0.00") & "kW")
        p = pdc.QauxTot + pdc.QelettrTot
        ' QinTot counts toward absorbed electric power only for the electric type 1.
        If pdc.TipoGen = 1 Then
            p += pdc.QinTot
        End If
        p /= (pdc.GiorniAttTot * 24)
        sec.AddParagraph("Potenza elettrica assorbita " & p.ToString("0.00") & "kW")
        ' The same COPm field is reported here under the EER label.
        sec.AddParagraph("Indice di efficienza energetica (EER) " & pdc.COPm.ToString("0.00"))
        sec.AddParagraph()

    End Sub
    ''' <summary>
    ''' Appends the micro-cogeneration block. EtaTer is printed as the PES value next to a fixed
    ''' threshold text; the code makes no comparison against that threshold.
    ''' </summary>
    Private Sub Scrivi5cogen(ByRef sec As Section, ByRef cog As ClsCogeneratore)

        sec.AddParagraph("Impianti di micro-cogenerazione").Format.Font.Bold = True

        sec.AddParagraph("Rendimento energetico delle unità di produzione PES = " + cog.EtaTer.ToString("0.00") + "≥ 0 (0,15 per impianti di cogenerazione) ")
        sec.AddParagraph("Procedura di calcolo del PES: ")
        ' TipoCalc 2 is reported as the monthly-profile method; every other value is reported as
        ' the fractional-contribution method.
        If cog.TipoCalc = 2 Then
            sec.AddParagraph("Metodo del profilo di calcolo mensile")
        Else
            sec.AddParagraph("Metodo del contributo frazionario")
        End If
        sec.AddParagraph()

    End Sub
    ''' <summary>
    ''' Appends the district heating/cooling block. The certification answer and the conversion
    ''' factors come from tr, and the nominal power of the heat exchanger and a fixed closing note
    ''' are always written.
    ''' </summary>
    Private Sub Scrivi5telerisc(ByRef sec As Section, ByRef tr As ClsTelerisc)

        sec.AddParagraph("Teleriscaldamento/teleraffrescamento ").Format.Font.Bold = True
        Dim t0 As Table

        ' Eight columns: the title row merges cell 0 across the other seven so the long question
        ' spans the table's full width.
        t0 = sec.AddTable
        t0.AddColumn("11cm")
        t0.AddColumn("1cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("1cm")
        t0.AddColumn("0.5cm")
        t0.AddColumn("0.8cm")
        t0.AddColumn("1cm")
        t0.Columns(1).Format.Alignment = ParagraphAlignment.Center

        Dim r As Row

        r = t0.AddRow
        r.Cells(0).MergeRight = 7
        r.Cells(0).AddParagraph("Certificazione atta a comprovare i fattori di conversione in energia primaria in energia termica fornita al punto di consegna dell’edificio:")
        r.Format.Font.Size = 10

        r = t0.AddRow
        r.Cells(3).AddParagraph("si")
        r.Cells(6).AddParagraph("no")
        ' bCertifEP 1 ticks "si" and 0 ticks "no". Any other value ticks neither box and, because
        ' the detail block below also needs 1, prints no protocol or factors.
        If tr.bCertifEP = 1 Then
            r.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If tr.bCertifEP = 0 Then
            r.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If

        If tr.bCertifEP = 1 Then
            sec.AddParagraph("Protocollo: " & tr.protocollo)

            Dim p As Paragraph = sec.AddParagraph("Fattori di conversione: f")
            ' Each subscript is a separate FormattedText added to the paragraph, so only "p,ren"
            ' and "p,nren" are lowered and the plain text around them stays normal. A fresh object
            ' is built for the second subscript rather than reusing the one already added.
            Dim f1 As New FormattedText : f1.AddText("p,ren") : f1.Subscript = True : p.Add(f1)
            p.AddText(" = " & tr.FpRen.ToString() & ", f") : f1 = New FormattedText : f1.AddText("p,nren") : f1.Subscript = True : p.Add(f1)
            p.AddText(" = " & tr.FpNren.ToString())

        End If
        sec.AddParagraph("Valore nominale della potenza termica utile dello scambiatore di calore " + tr.PhiPn.ToString() + "kW")

        sec.AddParagraph("Per gli impianti termici con o senza produzione di acqua calda sanitaria, che utilizzano, in tutto o in parte, macchine diverse da quelle sopra descritte, le prestazioni di dette macchine sono fornite utilizzando le caratteristiche fisiche della specifica apparecchiatura, e applicando, ove esistenti, le vigenti norme tecniche. ")
        sec.AddParagraph()

    End Sub


    ''' <summary>
    ''' Section 1, general information. The heading is a two-column table (0.8 cm number plus 15.2
    ''' cm title, 16 cm in all) in bold 11.5 pt, the same pattern used by the sections 2 to 4
    ''' writers.
    ''' </summary>
    Private Sub Scrivi1(ByRef sec As Section)

        Dim t0 As Table
        t0 = sec.AddTable
        t0.AddColumn("0.8cm")
        t0.AddColumn("15.2cm")
        Dim r As Row
        r = t0.AddRow
        r.Format.Font.Bold = True
        r.Format.Font.Size = 11.5
        r.Cells(0).AddParagraph("1")
        r.Cells(1).AddParagraph("INFORMAZIONI GENERALI")
        sec.AddParagraph()
        sec.AddParagraph()

        Dim t1 As Table
        t1 = sec.AddTable
        t1.AddColumn("2cm")
        t1.AddColumn("4cm")
        t1.AddColumn("3cm")
        t1.AddColumn("2cm")
        t1.AddColumn("4cm")
        t1.AddColumn("1cm")
        ' Column 1 is bold, so the municipality name stands out; the province in column 4 is not
        ' bold.
        t1.Columns(1).Format.Font.Bold = True
        r = t1.AddRow
        r.Cells(0).AddParagraph("Comune di")
        r.Cells(1).AddParagraph(UCase(Prog.Clima.Comune))
        r.Cells(3).AddParagraph("Provincia")
        ' The province cell is left empty when Prov is Nothing.
        If Prog.Clima.Prov IsNot Nothing Then
            r.Cells(4).AddParagraph(Prog.Clima.Prov)
        End If
        sec.AddParagraph()

        sec.AddParagraph("Progetto per la realizzazione di (specificare il tipo di opere) ")
        sec.AddParagraph(datiRel.tipoOpere)
        sec.AddParagraph()

        Dim t3 As Table
        t3 = sec.AddTable
        t3.AddColumn("5.5cm")
        t3.AddColumn("1cm")
        t3.AddColumn("3cm")
        t3.AddColumn("1cm")
        t3.AddColumn("1cm")
        r = t3.AddRow
        r.Cells(0).AddParagraph("Edificio pubblico")
        ' Public building: 1 ticks the box before "si" and 0 ticks the box before "no". Other
        ' values tick neither.
        If datiRel.bPubbl = 1 Then
            r.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Cells(2).AddParagraph("si")
        If datiRel.bPubbl = 0 Then
            r.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Cells(4).AddParagraph("no")

        r = t3.AddRow
        r.Cells(0).AddParagraph("Edificio a uso pubblico")
        ' The public-use flag follows the same 1/0 rule as bPubbl.
        If datiRel.bUsoPubbl = 1 Then
            r.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Cells(2).AddParagraph("si")
        If datiRel.bUsoPubbl = 0 Then
            r.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Cells(4).AddParagraph("no")

        ' An empty row is added after the two yes/no rows.
        r = t3.AddRow
        sec.AddParagraph()

        sec.AddParagraph("Sito in (specificare l'ubicazione o, in alternativa indicare che è da edificare nel terreno di cui si riportano gli estremi del censimento al Nuovo Catasto Urbano) ")
        sec.AddParagraph("Mappale: " & datiRel.sitoMappale)
        sec.AddParagraph("Sezione: " & datiRel.sitoSezione)
        sec.AddParagraph("Foglio: " & datiRel.sitoFoglio)
        sec.AddParagraph("Particella: " & datiRel.sitoParticella)
        sec.AddParagraph("Subalterni: " & datiRel.sitoSubalterni)
        sec.AddParagraph()

        Dim t4 As Table
        t4 = sec.AddTable
        t4.AddColumn("9cm")
        t4.AddColumn("0.5cm")
        t4.AddColumn("2cm")
        t4.AddColumn("0.5cm")
        t4.AddColumn("4cm")
        r = t4.AddRow
        r.Cells(0).AddParagraph("Richiesta Permesso di Costruire")
        ' permN and permData are read at indices 1 to 3: permit request, permit, and variant, in
        ' that order.
        r.Cells(2).AddParagraph("n " & datiRel.permN(1))
        r.Cells(4).AddParagraph("del " & datiRel.permData(1))
        r = t4.AddRow
        ' The region name is compared exactly with "VAL D'AOSTA". Only that exact string gets the
        ' shorter permit labels, which omit DIA and CIL/CIA.
        If Prog.Clima.Regione = "VAL D'AOSTA" Then
            r.Cells(0).AddParagraph("Permesso di Costruire/SCIA")
        Else
            r.Cells(0).AddParagraph("Permesso di Costruire / DIA/ SCIA / CIL o CIA")
        End If
        r.Cells(2).AddParagraph("n " & datiRel.permN(2))
        r.Cells(4).AddParagraph("del " & datiRel.permData(2))
        r = t4.AddRow
        If Prog.Clima.Regione = "VAL D'AOSTA" Then
            r.Cells(0).AddParagraph("Variante Permesso di Costruire/SCIA")
        Else
            r.Cells(0).AddParagraph("Variante Permesso di Costruire / DIA/ SCIA / CIL o CIA")
        End If
        r.Cells(2).AddParagraph("n " & datiRel.permN(3))
        r.Cells(4).AddParagraph("del " & datiRel.permData(3))
        r = t4.AddRow
        sec.AddParagraph()

        Dim p As Paragraph
        p = sec.AddParagraph("Classificazione dell'edificio (o del complesso di edifici) in base alla categoria ")
        ' Only the exact region name "LOMBARDIA" switches the classification reference to the
        ' regional decree text. Every other region gets the national reference.
        If Prog.Clima.Regione = "LOMBARDIA" Then
            p.AddText("così come definita nell'Allegato A del decreto attuativo della DGR 3868 del 17.7.2015;")
        Else
            p.AddText("di cui al punto 1.2 dell’allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005;")
        End If
        p.AddText(" per edifici costituiti da parti appartenenti a categorie differenti, specificare le diverse categorie) ")
        ' Class412 is printed as stored, with no formatting.
        sec.AddParagraph(Prog.edif.Class412)
        sec.AddParagraph()

        sec.AddParagraph("Numero delle unità immobiliari: " & datiRel.unitaimmobiliari)
        sec.AddParagraph()

        sec.AddParagraph("Committente(i): " & datiRel.comm)
        sec.AddParagraph()

        sec.AddParagraph("Progettista(i) degli impianti di climatizzazione (invernale ed estiva - specificare se differenti), dell’isolamento termico e del sistema di ricambio dell’aria dell'edificio ")
        sec.AddParagraph(datiRel.progtxt)
        sec.AddParagraph()
        sec.AddParagraph("Direttore(i) dei lavori degli impianti di climatizzazione (invernale ed estiva - specificare se differenti), dell’isolamento termico e del sistema di ricambio dell’aria dell'edificio ")
        sec.AddParagraph(datiRel.dir)
        sec.AddParagraph()

        sec.AddParagraph("Progettista(i) dei sistemi di illuminazione dell'edificio: " & datiRel.progillum)
        sec.AddParagraph("Direttore(i) dei lavori dei sistemi di illuminazione dell'edificio: " & datiRel.dirillum)
        sec.AddParagraph()

        sec.AddParagraph("Tecnico incaricato per la redazione dell’Attestato di Prestazione Energetica (APE) ")
        sec.AddParagraph(datiRel.tecnicoAttestato)
        sec.AddParagraph()

    End Sub
    ''' <summary>
    ''' Section 2, building typology: the standard heading plus fixed text that refers to the
    ''' attachments listed in section 8.
    ''' </summary>
    Private Sub Scrivi2(ByRef sec As Section)

        Dim t0 As Table
        t0 = sec.AddTable
        t0.AddColumn("0.8cm")
        t0.AddColumn("15.2cm")
        Dim r As Row
        r = t0.AddRow
        r.Format.Font.Bold = True
        r.Format.Font.Size = 11.5
        r.Cells(0).AddParagraph("2")
        r.Cells(1).AddParagraph("FATTORI TIPOLOGICI DELL'EDIFICIO (O DEL COMPLESSO DI EDIFICI)")
        sec.AddParagraph()

        sec.AddParagraph("Gli elementi tipologici da fornire, al solo scopo di supportare la presente relazione tecnica, sono costituiti dai primi tre allegati obbligatori di cui al punto 8 della presente relazione.")
        sec.AddParagraph()

    End Sub
    ''' <summary>
    ''' Section 3, climate data for the location, all read from Prog.Clima.
    ''' </summary>
    Private Sub Scrivi3(ByRef sec As Section)

        Dim t0 As Table
        t0 = sec.AddTable
        t0.AddColumn("0.8cm")
        t0.AddColumn("15.2cm")
        Dim r As Row
        r = t0.AddRow
        r.Format.Font.Bold = True
        r.Format.Font.Size = 11.5
        r.Cells(0).AddParagraph("3")
        r.Cells(1).AddParagraph("PARAMETRI CLIMATICI DELLA LOCALITA'")
        sec.AddParagraph()

        ' Degree-days are rounded to a whole number by the "0" format.
        sec.AddParagraph("Gradi giorno (della zona d'insediamento, determinati in base al DPR 412/93) GG: " & Prog.Clima.GG.ToString("0"))
        ' Tprog is held in °C and converted to kelvin by adding 273.15. For example, −5.15 becomes
        ' 268.0. Tmax on the next line is converted the same way.
        sec.AddParagraph("Temperatura minima di progetto (dell'aria esterna secondo norma UNI 5364 e successivi aggiornamenti) K: " & (Prog.Clima.Tprog + 273.15).ToString("0.0"))
        sec.AddParagraph("Temperatura massima estiva di progetto dell'aria esterna secondo norma K: " & (Prog.Clima.Tmax + 273.15).ToString("0.0"))
        sec.AddParagraph()

    End Sub
    ''' <summary>
    ''' Section 4, construction data: the heading, then the winter part, then the summer part. The
    ''' page break puts the general-information part, which receives nrAll, on a new page, so moving
    ''' these calls reorders the printed report.
    ''' </summary>
    Private Sub Scrivi4(ByRef sec As Section, ByVal nrAll As Byte)

        Dim t0 As Table
        t0 = sec.AddTable
        t0.AddColumn("0.8cm")
        t0.AddColumn("15.2cm")
        Dim r As Row
        r = t0.AddRow
        r.Format.Font.Bold = True
        r.Format.Font.Size = 11.5
        r.Cells(0).AddParagraph("4")
        r.Cells(1).AddParagraph("DATI TECNICO-COSTRUTTIVI DELL’EDIFICIO (O DEL COMPLESSO DI EDIFICI) E DELLE RELATIVE STRUTTURE ")
        sec.AddParagraph()

        Scrivi4inv(sec)

        Scrivi4est(sec)

        sec.AddPageBreak()

        Scrivi4infoGen(sec, nrAll)

    End Sub


End Module
