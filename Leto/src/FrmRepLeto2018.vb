' Builds the numbered sections of an Italian energy technical report as a MigraDoc document. Each
' Scrivi method appends heading tables, data tables and paragraphs to the Section it is given. The
' data comes from the form's shared clima object (location and climate) and edif object
' (building), and the report answers come from edif.datiRel. Yes/no answers are drawn as pairs of
' check or ncheck images loaded from the Resources folder under ZenvozoIO.percorsoAppl. Content is
' only ever appended, so the order of the calls sets the order in the document; Scrivi4 chains the
' winter, summer and general-info blocks, with a page break before the last one.
Option Explicit On

Imports TorveMex.Base
Imports PdfSharp
Imports MigraDoc
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Tables

Partial Public Class FrmRepLeto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes section 1, general information. It adds the numbered heading, then the town and
    ''' province, the public-building flags, the cadastral data, the permit rows, the classification
    ''' and the people involved, in the order they must appear in the report.
    ''' </summary>
    Private Sub Scrivi1(ByRef sec As Section)
        Dim T1 As Tables.Table
        T1 = sec.AddTable
        ' The heading table is 0.8cm + 15.2cm = 16cm wide. Every section heading in this class
        ' uses the same two widths, so the numbers and titles line up from one section to the
        ' next.
        T1.AddColumn("0.8cm")
        T1.AddColumn("15.2cm")

        Dim R1 As Tables.Row
        R1 = T1.AddRow
        R1.Format.Font.Bold = True
        R1.Format.Font.Size = 11.5
        R1.Cells(0).AddParagraph("1")
        R1.Cells(1).AddParagraph("INFORMAZIONI GENERALI")

        sec.AddParagraph()
        sec.AddParagraph()
        Dim T As Tables.Table = sec.AddTable
        T.AddColumn("2cm")
        T.AddColumn("4cm")
        T.AddColumn("3cm")
        T.AddColumn("2cm")
        T.AddColumn("4cm")
        T.AddColumn("1cm")
        ' Only column 1 is bold, so the town name prints bold while the labels do not. Columns 2
        ' and 5 never receive content and act as spacers between the label/value pairs.
        T.Columns(1).Format.Font.Bold = True

        Dim r As Tables.Row
        r = T.AddRow
        r.Cells(0).AddParagraph("Comune di")
        ' The town name is upper-cased. The province cell is filled only when Prov is set, so a
        ' missing province leaves the cell blank.
        r.Cells(1).AddParagraph(UCase(clima.Comune))
        r.Cells(3).AddParagraph("Provincia")
        If clima.Prov IsNot Nothing Then
            r.Cells(4).AddParagraph(clima.Prov)
        End If


        sec.AddParagraph()
        sec.AddParagraph("Progetto per la realizzazione di (specificare il tipo di opere) ")
        sec.AddParagraph(edif.datiRel.tipoOpere)
        sec.AddParagraph()

        Dim T4 As Tables.Table
        T4 = sec.AddTable
        T4.AddColumn("5.5cm")
        T4.AddColumn("1cm")
        T4.AddColumn("3cm")
        T4.AddColumn("1cm")
        T4.AddColumn("1cm")
        r = T4.AddRow()
        r.Cells(0).AddParagraph("Edificio pubblico")
        ' Each yes/no pair follows the same rule: the "si" box gets check.png only when the flag
        ' equals 1, and the "no" box only when it equals 0. For example, bPubbl = 1 gives check
        ' then ncheck, and bPubbl = 2 gives ncheck in both boxes.
        If edif.datiRel.bPubbl = 1 Then
            r.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Cells(2).AddParagraph("si")
        If edif.datiRel.bPubbl = 0 Then
            r.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Cells(4).AddParagraph("no")

        r = T4.AddRow()
        r.Cells(0).AddParagraph("Edificio a uso pubblico")
        ' The same tri-state rule applies to bUsoPubbl; any value other than 0 or 1 leaves both
        ' boxes unchecked.
        If edif.datiRel.bUsoPubbl = 1 Then
            r.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Cells(2).AddParagraph("si")
        If edif.datiRel.bUsoPubbl = 0 Then
            r.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Cells(4).AddParagraph("no")

        r = T4.AddRow()
        sec.AddParagraph()
        sec.AddParagraph("Sito in (specificare l'ubicazione o, in alternativa indicare che è da edificare nel terreno di cui si riportano gli estremi del censimento al Nuovo Catasto Urbano) ")
        sec.AddParagraph("Mappale: " & edif.datiRel.sitoMappale)
        sec.AddParagraph("Sezione: " & edif.datiRel.sitoSezione)
        sec.AddParagraph("Foglio: " & edif.datiRel.sitoFoglio)
        sec.AddParagraph("Particella: " & edif.datiRel.sitoParticella)
        sec.AddParagraph("Subalterni: " & edif.datiRel.sitoSubalterni)
        sec.AddParagraph()


        Dim T5 As Tables.Table
        T5 = sec.AddTable
        T5.AddColumn("9cm")
        T5.AddColumn("0.5cm")
        T5.AddColumn("2cm")
        T5.AddColumn("0.5cm")
        T5.AddColumn("4cm")
        r = T5.AddRow()
        r.Cells(0).AddParagraph("Richiesta Permesso di Costruire")
        ' permN and permData are read at indexes 1, 2 and 3, for the request, the permit and the
        ' variant rows respectively. Cells 1 and 3 stay empty as narrow gaps.
        r.Cells(2).AddParagraph("n " & edif.datiRel.permN(1))
        r.Cells(4).AddParagraph("del " & edif.datiRel.permData(1))

        r = T5.AddRow()
        ' Regione is compared as an exact upper-case string. Any other value, including a
        ' different spelling of the same region, gets the longer list of permit types.
        If clima.Regione = "VAL D'AOSTA" Then
            r.Cells(0).AddParagraph("Permesso di Costruire/SCIA")
        Else
            r.Cells(0).AddParagraph("Permesso di Costruire / DIA/ SCIA / CIL o CIA")
        End If
        r.Cells(2).AddParagraph("n " & edif.datiRel.permN(2))
        r.Cells(4).AddParagraph("del " & edif.datiRel.permData(2))

        r = T5.AddRow()
        If clima.Regione = "VAL D'AOSTA" Then
            r.Cells(0).AddParagraph("Variante Permesso di Costruire/SCIA")
        Else
            r.Cells(0).AddParagraph("Variante Permesso di Costruire / DIA/ SCIA / CIL o CIA")
        End If
        r.Cells(2).AddParagraph("n " & edif.datiRel.permN(3))
        r.Cells(4).AddParagraph("del " & edif.datiRel.permData(3))

        r = T5.AddRow()
        sec.AddParagraph()
        Dim p As Paragraph = sec.AddParagraph("Classificazione dell'edificio (o del complesso di edifici) in base alla categoria ")
        ' Only LOMBARDIA gets the regional reference in this sentence; every other region gets the
        ' national decree reference. The closing note is appended to the same paragraph p in both
        ' cases.
        If clima.Regione = "LOMBARDIA" Then
            p.AddText("così come definita nell'Allegato A del decreto attuativo della DGR 3868 del 17.7.2015;")
        Else
            p.AddText("di cui al punto 1.2 dell’allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005;")
        End If
        p.AddText(" per edifici costituiti da parti appartenenti a categorie differenti, specificare le diverse categorie) ")

        ' The classification text from edif.Class412 is printed exactly as returned, on its own
        ' paragraph below the explanatory sentence.
        sec.AddParagraph(edif.Class412())
        sec.AddParagraph()
        sec.AddParagraph("Numero delle unità immobiliari: " & edif.datiRel.unitaimmobiliari)
        sec.AddParagraph()
        sec.AddParagraph("Committente(i): " & edif.datiRel.comm)
        sec.AddParagraph()
        sec.AddParagraph("Progettista(i) degli impianti di climatizzazione (invernale ed estiva - specificare se differenti), dell’isolamento termico e del sistema di ricambio dell’aria dell'edificio ")
        sec.AddParagraph(edif.datiRel.prog)
        sec.AddParagraph()
        sec.AddParagraph("Direttore(i) dei lavori degli impianti di climatizzazione (invernale ed estiva - specificare se differenti), dell’isolamento termico e del sistema di ricambio dell’aria dell'edificio ")
        sec.AddParagraph(edif.datiRel.dir)
        sec.AddParagraph()
        sec.AddParagraph("Progettista(i) dei sistemi di illuminazione dell'edificio: " & edif.datiRel.progillum)
        sec.AddParagraph("Direttore(i) dei lavori dei sistemi di illuminazione dell'edificio: " & edif.datiRel.dirillum)
        sec.AddParagraph()
        sec.AddParagraph("Tecnico incaricato per la redazione dell’Attestato di Prestazione Energetica (APE) ")
        sec.AddParagraph(edif.datiRel.tecnicoAttestato)
        sec.AddParagraph()
    End Sub 'Scrivi1

    ''' <summary>
    ''' Section 2 reads no building data; apart from the heading it is fixed text pointing to the
    ''' attachments.
    ''' </summary>
    Private Sub Scrivi2(ByRef sec As Section)
        Dim T1 As Tables.Table = sec.AddTable
        T1.AddColumn("0.8cm")
        T1.AddColumn("15.2cm")

        Dim R1 As Tables.Row = T1.AddRow
        R1.Format.Font.Bold = True
        R1.Format.Font.Size = 11.5
        R1.Cells(0).AddParagraph("2")
        R1.Cells(1).AddParagraph("FATTORI TIPOLOGICI DELL'EDIFICIO (O DEL COMPLESSO DI EDIFICI)")

        sec.AddParagraph()
        sec.AddParagraph("Gli elementi tipologici da fornire, al solo scopo di supportare la presente relazione tecnica, sono costituiti dai primi tre allegati obbligatori di cui al punto 8 della presente relazione.")
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Section 3 prints the degree-days and the two design temperatures of the location taken from
    ''' clima.
    ''' </summary>
    Private Sub Scrivi3(ByRef sec As Section)
        Dim T1 As Tables.Table = sec.AddTable
        T1.AddColumn("0.8cm")
        T1.AddColumn("15.2cm")

        Dim R1 As Tables.Row = T1.AddRow
        R1.Format.Font.Bold = True
        R1.Format.Font.Size = 11.5
        R1.Cells(0).AddParagraph("3")
        R1.Cells(1).AddParagraph("PARAMETRI CLIMATICI DELLA LOCALITA'")

        sec.AddParagraph()
        ' The format "0" rounds the degree-days to a whole number, so 2404.6 prints as 2405.
        sec.AddParagraph("Gradi giorno (della zona d'insediamento, determinati in base al DPR 412/93) GG: " & clima.GG.ToString("0"))
        ' The temperatures are held in °C and converted to kelvin by adding 273.15, then shown
        ' with one decimal. For example, Tprog = -2.15 gives 271.0. The same conversion is applied
        ' to Tmax on the next line.
        sec.AddParagraph("Temperatura minima di progetto (dell'aria esterna secondo norma UNI 5364 e successivi aggiornamenti) K: " & (clima.Tprog + 273.15).ToString("0.0"))
        sec.AddParagraph("Temperatura massima estiva di progetto dell'aria esterna secondo norma K: " & (clima.Tmax + 273.15).ToString("0.0"))
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes the section 4 heading, then the winter block, then the summer block. A page break
    ''' follows, and the general-info block starts on a fresh page; nrAll is passed through to that
    ''' block unchanged.
    ''' </summary>
    Private Sub Scrivi4(ByRef sec As Section, ByVal nrAll As Byte)
        Dim T1 As Tables.Table = sec.AddTable
        T1.AddColumn("0.8cm")
        T1.AddColumn("15.2cm")

        Dim R1 As Tables.Row = T1.AddRow
        R1.Format.Font.Bold = True
        R1.Format.Font.Size = 11.5
        R1.Cells(0).AddParagraph("4")
        R1.Cells(1).AddParagraph("DATI TECNICO-COSTRUTTIVI DELL’EDIFICIO (O DEL COMPLESSO DI EDIFICI) E DELLE RELATIVE STRUTTURE ")

        sec.AddParagraph()
        ' -------- 4.1 CLIMATIZZAZIONE

        Scrivi4inv(sec)

        Scrivi4est(sec)
        sec.AddPageBreak()

        Scrivi4infoGen(sec, nrAll)

    End Sub

    ''' <summary>
    ''' Summer air-conditioning block. It uses a six-column layout matching the winter block;
    ''' columns 1 and 3 are right-aligned to hold the check images, and column 5 holds the values.
    ''' </summary>
    Private Sub Scrivi4est(ByRef sec As Section)
        Dim P As Tables.Table
        Dim R As Tables.Row


        Dim Intes As Paragraph
        Intes = sec.AddParagraph("Climatizzazione estiva")
        Intes.Format.Font.Bold = True
        Intes.Format.Font.Size = 11.5

        Dim T0 As Tables.Table = sec.AddTable
        T0.AddColumn("10.5cm")
        T0.AddColumn("0.8cm")
        T0.AddColumn("1.5cm")
        T0.AddColumn("0.8cm")
        T0.AddColumn("1cm")
        T0.AddColumn("1.5cm")
        T0.Columns(1).Format.Alignment = ParagraphAlignment.Right
        T0.Columns(3).Format.Alignment = ParagraphAlignment.Right

        ' The three totals start at zero. If no zone has a positive IDimpRaffr, the V, S and
        ' floor-area rows print 0.
        Dim VTot As Double
        Dim STot As Double
        Dim AreaTot As Double

        Dim z As ClsZona
        For Each z In edif.zoneH
            ' Only zones whose IDimpRaffr is positive are summed. For example, zones with VolL 300
            ' and 200, where only the first has IDimpRaffr > 0, give V = 300.
            If z.IDimpRaffr > 0 Then
                VTot += z.VolL
                STot += z.Sup
                AreaTot += z.AreaN
            End If
        Next


        Dim R0 As Tables.Row
        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Volume delle parti di edificio climatizzabili al lordo delle")
        R0.Cells(0).AddParagraph("strutture che li delimitano (V):")
        R0.Cells(4).AddParagraph("m³")
        ' Plain ToString prints the sums at full Double precision, unlike the S/V ratio in the
        ' winter block, which is fixed to two decimals.
        R0.Cells(5).AddParagraph(VTot.ToString)

        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Superficie disperdente che delimita il volume climatizzato (S)")
        R0.Cells(4).AddParagraph("m²")
        R0.Cells(5).AddParagraph(STot.ToString)

        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Superficie utile climatizzata dell’edificio ")
        R0.Cells(4).AddParagraph("m²")
        R0.Cells(5).AddParagraph(AreaTot.ToString)

        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Valore di progetto della temperatura interna estiva ")
        R0.Cells(4).AddParagraph("°C")
        R0.Cells(5).AddParagraph(clima.TintE.ToString)

        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Valore di progetto dell'umidità relativa interna estiva ")
        R0.Cells(4).AddParagraph("%")
        ' The relative humidity comes from the first zone only and is stored as a fraction, so 0.5
        ' prints as 50. zoneH must therefore hold at least one zone.
        R0.Cells(5).AddParagraph((edif.zoneH(0).vent.UR * 100).ToString)

        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Presenza sistema di contabilizzazione del freddo")
        ' The "si" box is checked for any value of 1 or more, and the "no" box only for 0; a
        ' negative value leaves both unchecked. This is looser than the strict = 1 test used for
        ' the section 1 flags.
        If edif.datiRel.bContabFre >= 1 Then
            R0.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R0.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        R0.Cells(2).AddParagraph("si")
        If edif.datiRel.bContabFre = 0 Then
            R0.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R0.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        R0.Cells(4).AddParagraph("no")

        ' The direct/indirect row is added only when metering is present. A value of 2 prints
        ' "diretto" and any other positive value prints "indiretto"; for example, 1 prints
        ' "indiretto".
        If edif.datiRel.bContabFre > 0 Then
            R0 = T0.AddRow
            R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
            R0.Cells(0).AddParagraph("specificare se con metodo diretto o indiretto ")
            If edif.datiRel.bContabFre = 2 Then
                R0.Cells(2).AddParagraph("diretto")
            Else
                R0.Cells(2).AddParagraph("indiretto")
            End If
        End If
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Winter heating block. Unlike the summer block, it takes V, S and S/V from edif.certEdif and
    ''' the floor area from edif.AreaN, instead of summing over zones.
    ''' </summary>
    Private Sub Scrivi4inv(ByRef sec As Section)
        Dim P As Tables.Table
        Dim R As Tables.Row

        Dim Inv As Paragraph
        Inv = sec.AddParagraph("Climatizzazione invernale")
        Inv.Format.Font.Bold = True
        Inv.Format.Font.Size = 11.5

        Dim T0 As Tables.Table = sec.AddTable
        T0.AddColumn("10.5cm")
        T0.AddColumn("0.8cm")
        T0.AddColumn("1.5cm")
        T0.AddColumn("0.8cm")
        T0.AddColumn("1cm")
        T0.AddColumn("1.5cm")
        T0.Columns(1).Format.Alignment = ParagraphAlignment.Right
        T0.Columns(3).Format.Alignment = ParagraphAlignment.Right

        Dim R0 As Tables.Row
        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Volume delle parti di edificio climatizzabili al lordo delle")
        R0.Cells(0).AddParagraph("strutture che li delimitano (V):")
        R0.Cells(4).AddParagraph("m³")
        R0.Cells(5).AddParagraph(edif.certEdif.VolL.ToString)


        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Superficie disperdente che delimita il volume climatizzato (S)")
        R0.Cells(4).AddParagraph("m²")
        R0.Cells(5).AddParagraph(edif.certEdif.SupL.ToString)


        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Rapporto S/V ")
        R0.Cells(4).AddParagraph("1/m")
        ' S/V is formatted to two decimals; for example, a ratio of 0.4567 prints as 0.46.
        R0.Cells(5).AddParagraph(edif.certEdif.SV.ToString("0.00"))


        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Superficie utile climatizzata dell’edificio ")
        R0.Cells(4).AddParagraph("m²")
        R0.Cells(5).AddParagraph(edif.AreaN.ToString)

        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Valore di progetto della temperatura interna invernale ")
        R0.Cells(4).AddParagraph("°C")
        R0.Cells(5).AddParagraph(clima.Tint.ToString)

        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Valore di progetto dell'umidità relativa interna invernale ")
        R0.Cells(4).AddParagraph("%")
        ' The same first-zone humidity value is printed for winter as for summer, so both rows
        ' always show the same percentage.
        R0.Cells(5).AddParagraph((edif.zoneH(0).vent.UR * 100).ToString)

        R0 = T0.AddRow
        R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
        R0.Cells(0).AddParagraph("Presenza sistema di contabilizzazione del calore")
        ' bContabCal follows the same rules as bContabFre in the summer block: 1 or more checks
        ' "si", 0 checks "no", 2 means "diretto" and any other positive value means "indiretto".
        If edif.datiRel.bContabCal >= 1 Then
            R0.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R0.Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        R0.Cells(2).AddParagraph("si")
        If edif.datiRel.bContabCal = 0 Then
            R0.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R0.Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        R0.Cells(4).AddParagraph("no")

        If edif.datiRel.bContabCal > 0 Then
            R0 = T0.AddRow
            R0.VerticalAlignment = Tables.VerticalAlignment.Bottom
            R0.Cells(0).AddParagraph("specificare se con metodo diretto o indiretto ")
            If edif.datiRel.bContabCal = 2 Then
                R0.Cells(2).AddParagraph("diretto")
            Else
                R0.Cells(2).AddParagraph("indiretto")
            End If
        End If
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes the district-heating question and the BACS class. The table has eight columns: cells
    ''' 2 and 5 hold the check images, and cells 3 and 6 hold the "si"/"no" labels.
    ''' </summary>
    Private Sub Scrivi4telerisc(ByRef sec As Section)
        Dim P As Tables.Table
        Dim R As Tables.Row


        P = sec.AddTable
        P.AddColumn("11cm")
        P.AddColumn("1cm")
        P.AddColumn("0.5cm")
        P.AddColumn("0.5cm")
        P.AddColumn("1cm")
        P.AddColumn("0.5cm")
        P.AddColumn("0.8cm")
        P.AddColumn("1cm")
        P.Columns(1).Format.Alignment = ParagraphAlignment.Right
        R = P.AddRow
        R.Cells(0).AddParagraph("Presenza di reti di teleriscaldamento/raffreddamento a meno di 1000 m")
        R.Format.Font.Size = 10
        R.Cells(3).AddParagraph("si")
        R.Cells(6).AddParagraph("no")

        ' The two boxes use the strict tri-state rule. The text that follows is chosen more
        ' loosely: only 1 introduces the connection works, and any other value, even one that
        ' leaves both boxes unchecked, introduces the reasons.
        If edif.datiRel.bTeleriscaldamento = 1 Then
            R.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bTeleriscaldamento = 0 Then
            R.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bTeleriscaldamento = 1 Then
            sec.AddParagraph("Opere edili ed impiantistiche previste necessarie al collegamento alle reti:")
        Else
            sec.AddParagraph("Motivazione della mancata predisposizione:")
        End If
        ' motivTeleRisc is printed under whichever label was chosen, so the same field carries
        ' either the works description or the reasons.
        sec.AddParagraph(edif.datiRel.motivTeleRisc)
        sec.AddParagraph()
        ' classeBacs is upper-cased before it is inserted, and the minimum-class note is fixed
        ' text that does not depend on the value.
        sec.AddParagraph("Livello di automazione per il controllo la regolazione e la gestione delle tecnologie dell’edificio e degli impianti termici (BACS), classe:  " & UCase(edif.datiRel.classeBacs) & "  (min = classe B norma UNI EN 15232)")
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Writes the solar-reflectance and passive-cooling questions for roofs. Each question uses the
    ''' eight-column yes/no row, followed by an indented table of details.
    ''' </summary>
    Private Sub Scrivi4riflett(ByRef sec As Section)
        Dim P As Tables.Table
        Dim R As Tables.Row


        P = sec.AddTable
        P.AddColumn("11cm")
        P.AddColumn("1cm")
        P.AddColumn("0.5cm")
        P.AddColumn("0.5cm")
        P.AddColumn("1cm")
        P.AddColumn("0.5cm")
        P.AddColumn("0.8cm")
        P.AddColumn("1cm")
        P.Columns(1).Format.Alignment = ParagraphAlignment.Right
        R = P.AddRow
        R.Cells(0).AddParagraph("Adozione di materiali ad elevata riflettenza solare per le coperture")
        R.Format.Font.Size = 10
        R.Cells(3).AddParagraph("si")
        R.Cells(6).AddParagraph("no")
        If edif.datiRel.bRiflSolare = 1 Then
            R.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bRiflSolare = 0 Then
            R.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        sec.AddParagraph()
        P = sec.AddTable
        P.AddColumn("1.5cm")
        P.AddColumn("14.5cm")
        ' The 1.5cm first column indents the detail text. Only bRiflSolare = 1 adds the
        ' description and the two reflectance values; any other value prints the reasons label
        ' instead. RiflettanzaDescr is printed in both branches.
        If edif.datiRel.bRiflSolare = 1 Then
            R = P.AddRow
            R.Cells(1).AddParagraph("Descrizione e caratteristiche principali: ")
            R.Format.Font.Size = 10
            R = P.AddRow
            R.Cells(1).AddParagraph(edif.datiRel.RiflettanzaDescr)
            R.Format.Font.Size = 10
            ' A second table with a wider 3cm empty column sits the reflectance values further
            ' right than the description above them.
            P = sec.AddTable
            P.AddColumn("3cm")
            P.AddColumn("13cm")
            R = P.AddRow
            ' The stored values are concatenated as they are. The "> 0.65" and "> 0.30" thresholds
            ' are fixed text and are not compared with the values.
            R.Cells(1).AddParagraph("Valore di riflettenza solare = " & edif.datiRel.RiflSolarePiana & "  > 0.65 per coperture piane ")
            R.Format.Font.Size = 10
            R = P.AddRow
            R.Cells(1).AddParagraph("Valore di riflettenza solare = " & edif.datiRel.RiflSolareFalda & "  > 0.30 per coperture a falda ")
            R.Format.Font.Size = 10
        Else
            R = P.AddRow
            R.Cells(1).AddParagraph("Ragioni tecnico-economiche che hanno portato al non utilizzo dei materiali riflettenti: ")
            R.Format.Font.Size = 10
            R = P.AddRow
            R.Cells(1).AddParagraph(edif.datiRel.RiflettanzaDescr)
            R.Format.Font.Size = 10
        End If
        sec.AddParagraph()
        P = sec.AddTable
        P.AddColumn("11cm")
        P.AddColumn("1cm")
        P.AddColumn("0.5cm")
        P.AddColumn("0.5cm")
        P.AddColumn("1cm")
        P.AddColumn("0.5cm")
        P.AddColumn("0.8cm")
        P.AddColumn("1cm")
        P.Columns(1).Format.Alignment = ParagraphAlignment.Right
        R = P.AddRow
        R.Cells(0).AddParagraph("Adozione di tecnologie di climatizzazione passiva per le coperture")
        R.Format.Font.Size = 10
        R.Cells(3).AddParagraph("si")
        R.Cells(6).AddParagraph("no")
        If edif.datiRel.bClimPassiva = 1 Then
            R.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bClimPassiva = 0 Then
            R.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            R.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        R.Format.Font.Size = 10
        sec.AddParagraph()
        ' Reasons are added only when bClimPassiva equals 0. A value of 1, or any other value,
        ' ends the block after the yes/no row.
        If edif.datiRel.bClimPassiva = 0 Then
            P = sec.AddTable
            P.AddColumn("1.5cm")
            P.AddColumn("14.5cm")
            R = P.AddRow
            R.Cells(1).AddParagraph("Ragioni tecnico-economiche che hanno portato al non utilizzo:")
            R.Format.Font.Size = 10
            R = P.AddRow
            R.Cells(1).AddParagraph(edif.datiRel.ClimPassivaNO)
            R.Format.Font.Size = 10
            sec.AddParagraph()
        End If

    End Sub
End Class 'FrmRepLeto
