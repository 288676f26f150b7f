' Builds parts of a technical energy report as MigraDoc content: the introductory heading block, a
' table of yes/no answers on regulation systems, the summer checks on the opaque envelope, and the
' base text style. Each writer appends paragraphs or a table to the Section it receives, so the
' order in which they are called sets the page order. Answers and values come from shared
' module-level state rather than parameters: datiRel holds answers and free text, Prog holds
' climate and building data, and UI holds computed wall results. Prog.Clima.Regione chooses which
' legal reference text is printed, and nrAll chooses the report variant.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports torvemex.base

Partial Module ModRel

#Region "Dichiarazioni Variabili"
#End Region


#Region "scrittura sezioni documento"

    ''' <summary>
    ''' Scrittura sezione 2 Regolazione automatica
    ''' </summary>
    Private Sub Scrivi4regol(ByRef sec As Section, ByVal nrAll As Byte)
        ' The eight columns total 16.3 cm. The wide first column holds the questions, columns 2
        ' and 5 take the tick images, and columns 3 and 6 take the "si" and "no" labels, so each
        ' answer appears as a box followed by its label.
        Dim tab As Table
        tab = sec.AddTable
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
        ' nrAll equal to 1 prints the automatic-regulation question driven by bRegolazAutom; any
        ' other value prints the thermostatic-valve question driven by bValvole. The
        ' climate-compensation question below is printed in both cases.
        If nrAll = 1 Then
            'Siste di regolazione
            r(0).MergeRight = 7
            r(0).AddParagraph("Adozione sistemi di regolazione automatica della temperatura ambiente singoli locali o nelle zone termiche servite da impianti di climatizzazione invernale ")
            r = tab.AddRow()
            r(3).AddParagraph("si")
            r(6).AddParagraph("no")
            ' A flag of 1 puts check.png before "si", and a flag of 0 puts it before "no". Any
            ' other value gets ncheck.png in both boxes, so neither answer appears ticked. Image
            ' paths are built from ZenvozoIO.percorsoAppl, so the Resources folder must sit under
            ' that path.
            If datiRel.bRegolazAutom = 1 Then
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else : r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If datiRel.bRegolazAutom = 0 Then
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else : r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
        Else
            'Valvole termostatiche
            r(0).MergeRight = 7
            r(0).AddParagraph("Adozione di valvole termostatiche o altro sistema di termoregolazione per singolo ambiente o singola unità immobiliare")
            r = tab.AddRow()
            r(3).AddParagraph("si")
            r(6).AddParagraph("no")
            If datiRel.bValvole = 1 Then
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else : r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If datiRel.bValvole = 0 Then
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else : r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If

            ' The description row appears only for a "yes" answer; the trailing empty paragraph
            ' leaves a blank line inside the merged cell.
            If datiRel.bValvole = 1 Then
                r = tab.AddRow()
                r(0).MergeRight = 7
                r(0).AddParagraph("Descrizione e caratteristiche principali")
                r(0).AddParagraph(datiRel.descrValvole)
                r(0).AddParagraph()
            End If
        End If
        'Climatico
        r = tab.AddRow()
        ' MergeRight = 7 joins the first cell with the seven cells to its right, so the question
        ' text spans the whole table width.
        r(0).MergeRight = 7
        r(0).AddParagraph("Adozione sistemi di termoregolazione con compensazione climatica nella regolazione automatica della temperatura ambiente singoli locali o nelle zone termiche servite da impianti di climatizzazione invernale ")

        r = tab.AddRow()
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If datiRel.bCompensaz = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else : r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bCompensaz = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else : r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        ' Only a "no" answer to climate compensation adds the row with the technical reasons taken
        ' from NoRegolazClimatica.
        If datiRel.bCompensaz = 0 Then
            r = tab.AddRow()
            r(0).MergeRight = 7
            r(0).AddParagraph("Ragioni tecniche che hanno portato alla non utilizzazione: ")
            r(0).AddParagraph(datiRel.NoRegolazClimatica)
        End If

        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes the evaluation of glazing shading, then the summer checks on opaque walls and
    ''' horizontal structures, choosing between "not required" messages and the computed mass and
    ''' periodic transmittance values.
    ''' </summary>
    Private Sub Scrivi4verEst(ByRef sec As Section)
        sec.AddParagraph("Valutazione sull’efficacia dei sistemi schermanti delle superfici vetrate sia esterni che interni presenti: ")
        sec.AddParagraph(datiRel.ValutazioneVetrate)
        sec.AddParagraph()
        'Irradianza

        If Prog.Clima.Regione = "LOMBARDIA" Then
            sec.AddParagraph("Verifiche di cui al punto 6.16 lettera b) dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015.")
        Else
            sec.AddParagraph("Verifiche di cui alla lettera b) del punto 3.3.4 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005")
        End If
        Dim p As Paragraph
        ' This subscript run holds "m,s" for irradiance or "S" for the mass symbol; a new
        ' FormattedText is created whenever a different subscript is needed.
        Dim ft As New FormattedText
        ft.Subscript = True
        If Prog.Clima.Ims < 290 Then
            p = sec.AddParagraph("Irradianza I")
            ft.AddText("m,s")
            p.Add(ft)
            p.AddText(" = " & Prog.Clima.Ims.ToString("0.0") & " < 290W/m². Verifiche non richieste.")
        ElseIf UI.YieMax = 0 And UI.YieMaxOrizz = 0 _
            And (Prog.edif.zoneH(UI.indZone(0) - 1).DestUso = 14 Or Prog.edif.zoneH(UI.indZone(0) - 1).DestUso = 15 _
            Or Prog.edif.zoneH(UI.indZone(0) - 1).DestUso = 16 Or Prog.edif.zoneH(UI.indZone(0) - 1).DestUso = 18) Then
            ' The ElseIf above uses VB's And and Or, which evaluate every operand. As a result,
            ' zoneH(UI.indZone(0) - 1) is read whenever irradiance is at least 290, even if YieMax
            ' is nonzero, with indZone(0) used as a 1-based index. The skip message applies only
            ' when both maximum transmittances are 0 and the first zone's DestUso is 14, 15, 16 or
            ' 18, and it names that use through SdestUso.
            sec.AddParagraph("Destinazione d'uso " & ZenvozoStringhe.SdestUso(Prog.edif.zoneH(UI.indZone(0) - 1).DestUso) &
                ". Verifiche non richieste.")
        Else
            sec.AddParagraph("Tutte le pareti opache verticali ad eccezione di quelle comprese nel quadrante nord-ovest/nord/nord-est:")
            ' The mass and transmittance conditions are tested separately, so both lines print
            ' when both hold. For example, MsMin = 250 with YieMax = 0.05 prints the mass line and
            ' then the transmittance line.
            If UI.MsMin > 230 Then
                p = sec.AddParagraph("Valore della massa superficiale parete M")
                ft.AddText("S")
                p.Add(ft)
                p.AddText(" = " & UI.MsMin.ToString("0.0") & " > 230 kg/m²")
                p = sec.AddParagraph("(Massa superficiale minima)")
                p.Format.Font.Size = 8
                p.Format.Font.Italic = True
            End If
            If UI.YieMax < 0.1 Then
                p = sec.AddParagraph("Valore del modulo della trasmittanza termica periodica Y")
                ft = New FormattedText
                ft.Subscript = True
                ft.AddText("IE")
                p.Add(ft)
                p.AddText(" = " & UI.YieMax.ToString("0.000") & " < 0,1 W/m²K")
                p = sec.AddParagraph("(Trasmittanza periodica massima)")
                p.Format.Font.Size = 8
                p.Format.Font.Italic = True
            End If
            ' When neither single condition holds, MsMinYie and YieMaxMs are printed instead, each
            ' with its comparison sign chosen from its own value. "Requisito non verificato" is
            ' added when MsMinYie is below 230 or YieMaxMs is above 0.1.
            If UI.MsMin <= 230 And UI.YieMax >= 0.1 Then
                p = sec.AddParagraph("Valore della massa superficiale parete M")
                ft.AddText("S")
                p.Add(ft)
                p.AddText(" = " & UI.MsMinYie.ToString("0.0"))
                If UI.MsMinYie > 230 Then
                    p.AddText(" > ")
                Else
                    p.AddText(" < ")
                End If
                p.AddText("230 kg/m²")
                p = sec.AddParagraph("(Massa superficiale minima degli elementi con Y")
                p.Format.Font.Size = 8
                p.Format.Font.Italic = True
                ft = New FormattedText
                ft.Subscript = True
                ft.AddText("IE")
                p.Add(ft)
                p.AddText(" > 0,10 W/m²K)")
                p = sec.AddParagraph("Valore del modulo della trasmittanza termica periodica Y")
                ' Clone gives this paragraph its own copy of the "IE" subscript run, because ft
                ' already belongs to the caption paragraph above.
                p.Add(ft.Clone())
                p.AddText(" = " & UI.YieMaxMs.ToString("0.000"))
                If UI.YieMaxMs < 0.1 Then
                    p.AddText(" < ")
                Else
                    p.AddText(" > ")
                End If
                p.AddText("0,1 W/m²K")
                p = sec.AddParagraph("(Trasmittanza periodica massima degli elementi con M")
                p.Format.Font.Size = 8
                p.Format.Font.Italic = True
                ft = New FormattedText
                ft.Subscript = True
                ft.AddText("S")
                p.Add(ft)
                p.AddText(" < 230 kg/m²)")
                If UI.MsMinYie < 230 Or UI.YieMaxMs > 0.1 Then
                    sec.AddParagraph("Requisito non verificato")
                End If
            End If
            sec.AddParagraph()
            sec.AddParagraph("Tutte le strutture orizzontali: ")
            ' Horizontal structures are always reported in this branch against the 0.18 W/m²K
            ' limit. For example, YieMaxOrizz = 0.200 prints " > " followed by "Requisito non
            ' verificato", while 0.150 prints " < " with no warning.
            p = sec.AddParagraph("Valore del modulo della trasmittanza termica periodica Y")
            ft = New FormattedText
            ft.Subscript = True
            ft.AddText("IE")
            p.Add(ft)
            p.AddText(" = " & UI.YieMaxOrizz.ToString("0.000"))
            If UI.YieMaxOrizz < 0.18 Then
                p.AddText(" < ")
            Else
                p.AddText(" > ")
            End If
            p.AddText(" 0,18 W/m²K")
            p = sec.AddParagraph("(Trasmittanza periodica massima strutture orizzontali)")
            p.Format.Font.Size = 8
            p.Format.Font.Italic = True
            If UI.YieMaxOrizz > 0.18 Then
                sec.AddParagraph("Requisito non verificato")
            End If

            ' The letter c) section, with the free text letteraC, is written only when UI.bVerEst
            ' is 0 and only in this branch, so low irradiance or the skipped use codes never print
            ' it.
            If UI.bVerEst = 0 Then
                sec.AddParagraph()
                If Prog.Clima.Regione = "LOMBARDIA" Then
                    sec.AddParagraph("Verifiche di cui al punto 6.16 lettera c) dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015.")
                Else
                    sec.AddParagraph("Verifiche di cui alla lettera c) del punto 3.3.4 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
                End If
                sec.AddParagraph(datiRel.letteraC)
            End If
        End If
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes the report opening in this order: an optional attachment number, the legal title for
    ''' the region, the subtitle and explanatory text for the variant chosen by nrAll, and a closing
    ''' note, each with its own font settings.
    ''' </summary>
    Private Sub ScriviIntro(ByRef sec As Section, ByVal nrAll As Byte)
        Dim p As Paragraph
        ' The right-aligned 14 pt bold "ALLEGATO n" heading is omitted for the two named regions;
        ' elsewhere, nrAll = 2 prints "ALLEGATO 2".
        If Not (Prog.Clima.Regione = "LOMBARDIA" Or Prog.Clima.Regione = "VAL D'AOSTA") Then
            p = sec.AddParagraph("ALLEGATO " & nrAll.ToString())
            p.Format.Alignment = ParagraphAlignment.Right
            p.Format.Font.Size = 14
            p.Format.Font.Bold = True
            sec.AddParagraph()
        End If
        Select Case Prog.Clima.Regione
            Case "LOMBARDIA"
                p = sec.AddParagraph("RELAZIONE TECNICA DI CUI AL PUNTO 4.8 DELL'ALLEGATO 1 DEL DECRETO ATTUATIVO DELLA DGR 3868 DEL 17.7.2015")
            Case "VAL D'AOSTA"
                p = sec.AddParagraph("RELAZIONE TECNICA DI CUI AL PUNTO 7.1 DELL'ALLEGATO ALLA D.G.R. 272/2016, ATTESTANTE LA RISPONDENZA ALLE PRESCRIZIONI IN MATERIA DI CONTENIMENTO DEL CONSUMO ENERGETICO DEGLI EDIFICI")
            Case Else
                p = sec.AddParagraph("RELAZIONE TECNICA DI CUI AL COMMA 1 DELL’ARTICOLO 8 DEL DECRETO LEGISLATIVO 19 AGOSTO 2005, N. 192, ATTESTANTE LA RISPONDENZA ALLE PRESCRIZIONI IN MATERIA DI CONTENIMENTO DEL CONSUMO ENERGETICO DEGLI EDIFICI")
        End Select
        p.Format.Font.Bold = True
        p.Format.Font.Size = 11
        sec.AddParagraph()
        ' nrAll values 1, 2 and 3 select the new-build, envelope-retrofit and plant-retrofit
        ' texts. Any other value adds no paragraph here, so p still refers to the title and the
        ' italic 13 pt settings land on it; the same holds for the 9 pt setting after the next
        ' Select.
        Select Case nrAll
            Case 1
                p = sec.AddParagraph("Nuove costruzioni, ristrutturazioni importanti di primo livello, edifici ad energia quasi zero")
            Case 2
                p = sec.AddParagraph("Riqualificazione energetica e ristrutturazioni importanti di secondo livello. Costruzioni esistenti con con riqualificazione dell'involucro edilizio e di impianti termici.")
            Case 3
                p = sec.AddParagraph("Riqualificazione energetica degli impianti termici")
        End Select
        p.Format.Font.Italic = True
        p.Format.Font.Bold = True
        p.Format.Font.Size = 13
        sec.AddParagraph()
        sec.AddParagraph()
        Select Case nrAll
            Case 1
                p = sec.AddParagraph("Un edificio esistente è sottoposto a ristrutturazione importante di primo livello quando l’intervento ricade nelle tipologie ")
                ' The opening sentence is completed through AddText with a region-specific
                ' reference, so the sentence and its reference form a single paragraph.
                Select Case Prog.Clima.Regione
                    Case "LOMBARDIA"
                        p.AddText("definite nell'Allegato A del decreto attuativo della DGR 3868 del 17.7.2015.")
                    Case "VAL D'AOSTA"
                        p.AddText("indicate al punto 3.2, lettera b), punto i) dell'allegato alla d.G.r. 272/2016")
                    Case Else
                        p.AddText("indicate al paragrafo 1.4.1, comma 3, lettera a) dell’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005.")
                End Select
            Case 2
                p = sec.AddParagraph("Un edificio esistente è sottoposto a riqualificazione energetica quando i lavori, in qualunque modo denominati, a titolo indicativo e non esaustivo: manutenzione ordinaria o straordinaria, ristrutturazione e risanamento conservativo, ricadono nelle tipologie ")
                Select Case Prog.Clima.Regione
                    Case "LOMBARDIA"
                        p.AddText("definite nell’Allegato A del decreto attuativo della DGR 3868 del 17.7.2015,")
                    Case "VAL D'AOSTA"
                        p.AddText("indicate al punto 3.2, lettera c) dell’allegato alla d.G.r. 272/2016,")
                    Case Else
                        p.AddText("indicate al paragrafo 1.4.2 dell’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005,")
                End Select
                p.AddText(" ed insistono su elementi edilizi facenti parte dell'involucro edilizio che racchiude il volume condizionato e/o impianti aventi proprio consumo energetico.")
            Case 3
                p = sec.AddParagraph("Un edificio esistente è sottoposto a riqualificazione energetica degli impianti tecnici quando i lavori in qualunque modo denominati, a titolo indicativo e non esaustivo: manutenzione ordinaria o straordinaria, ristrutturazione e risanamento conservativo, insistono su impianti aventi proprio consumo energetico.")
        End Select
        p.Format.Font.Size = 9
        sec.AddParagraph()
        p = sec.AddParagraph("Il seguente schema di relazione tecnica contiene le informazioni minime necessarie per accertare l’osservanza delle norme vigenti da parte degli organismi pubblici competenti.")
        ' The sentence about full application of the decree is appended only when the region is
        ' not "VAL D'AOSTA", and its ending depends on whether the region is "LOMBARDIA".
        If Prog.Clima.Regione <> "VAL D'AOSTA" Then
            p.AddText("Lo schema di relazione tecnica si riferisce all'applicazione integrale del decreto ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                p.AddText("attuativo della DGR 3868 del 17.7.2015")
            Else
                p.AddText("legislativo 192/2005.")
            End If
        End If
        p.Format.Font.Size = 11
        p.Format.Font.Bold = True
        p.Format.Font.Italic = True
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Sets the document's "Normal" style to 10 pt black Times New Roman, justified. MigraDoc's
    ''' built-in styles derive from Normal, so paragraphs without their own formatting inherit these
    ''' settings, while the sizes and weights set in the other writers override them paragraph by
    ''' paragraph.
    ''' </summary>
    Private Sub DefinisciStiliRel(ByVal doc As Document)
        Dim stile As Style
        stile = doc.Styles("Normal")
        stile.Font.Name = "Times New Roman"
        stile.Font.Size = 10
        stile.Font.Color = Colors.Black
        stile.ParagraphFormat.Alignment = ParagraphAlignment.Justify
    End Sub
#End Region

End Module
