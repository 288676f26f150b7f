' Writes the general-data and performance sections of an energy certificate as XML, one element at
' a time through the shared Tag and TagClassificazione helpers. Values come from a ClsCertificato,
' which holds the zones it covers, its EP shares, areas and volumes, and from the global Prog
' object, which holds building, climate and plant lists. Parent writers call child writers in
' sequence, so the order of calls is the element order in the output. For the PIEMONTE region,
' CalcEPpiemonte fills the module fields EPrenPiemonte and EPnrenPiemonte. It runs inside
' TagPrestazioneEnergeticaGlobale, and TagPrestazioneImpianti reads those fields later, so the
' global-performance block must be written first.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SQLite

Partial Module modXML

    ''' <summary>
    ''' Writes the identification block. Location comes from the project climate data, the year from
    ''' the building, sizes from the certificate, and cadastral data closes the block. The photo
    ''' element is emitted only when a photo name is set.
    ''' </summary>
    Private Sub TagDatiIdentificativi(ByRef f As StreamWriter, ByRef cert As ClsCertificato)

        f.WriteLine("<datiIdentificativi>")
        With cert.datiCert

            ' foto dell'edificio
            If .foto <> "" Then TagFotoEdificio(f, cert.datiCert)

            ' ISTAT code, coordinates and climatic zone are read from Prog.Clima rather than from
            ' cert, so every certificate of the same project gets identical location values.
            Tag(f, "codiceISTAT", Prog.Clima.Istat)
            Tag(f, "indirizzo", .indirEdif)
            Tag(f, "piano", .pianoEdif)
            Tag(f, "interno", .internoEdif)
            Tag(f, "LatitudineGIS", Prog.Clima.Lat, "0.0000000000000000")
            Tag(f, "LongitudineGIS", Prog.Clima.Longitudine, "0.0000000000000000")
            Tag(f, "zonaClimatica", Prog.Clima.ZC)
            ' A construction year of 0 is treated as unset and replaced by the current year at
            ' export time.
            If Prog.edif.Anno = 0 Then
                Tag(f, "annoCostruzione", Now.Year)
            Else
                Tag(f, "annoCostruzione", Prog.edif.Anno)
            End If
            Tag(f, "superficieUtileRiscaldata", cert.AreaN, "0.00")
            ' Runs before AreaRaffr is read, because the cooled-area element is written from the
            ' value it leaves on cert.
            cert.CalcAreaRaffr()
            Tag(f, "superficieUtileRaffrescata", cert.AreaRaffr, "0.00")
            Tag(f, "volumeLordoRiscaldato", cert.VolL, "0.00")
            Tag(f, "volumeLordoRaffrescato", cert.VolRaffr, "0.00")

            ' dati catastali
            TagCatasto(f, cert.datiCert)
        End With
        f.WriteLine("</datiIdentificativi>")

    End Sub

    ''' <summary>
    ''' Each service flag is "true" whenever the matching EP share is nonzero, so only an exact 0
    ''' marks a service as absent; a negative value also counts as present.
    ''' </summary>
    Private Sub TagServiziEnergeticiPresenti(ByRef f As StreamWriter, ByRef cert As ClsCertificato)

        f.WriteLine("<serviziEnergeticiPresenti>")
        If cert.EPH = 0 Then
            Tag(f, "climatizzazioneInvernale", "false")
        Else
            Tag(f, "climatizzazioneInvernale", "true")
        End If
        If cert.EPC = 0 Then
            Tag(f, "climatizzazioneEstiva", "false")
        Else
            Tag(f, "climatizzazioneEstiva", "true")
        End If
        If cert.EPV = 0 Then
            Tag(f, "ventilazioneMeccanica", "false")
        Else
            Tag(f, "ventilazioneMeccanica", "true")
        End If
        If cert.EPW = 0 Then
            Tag(f, "produzioneAcquaCaldaSanitaria", "false")
        Else
            Tag(f, "produzioneAcquaCaldaSanitaria", "true")
        End If
        If cert.EPL = 0 Then
            Tag(f, "illuminazione", "false")
        Else
            Tag(f, "illuminazione", "true")
        End If
        If cert.EPT = 0 Then
            Tag(f, "trasportoPersoneCose", "false")
        Else
            Tag(f, "trasportoPersoneCose", "true")
        End If
        f.WriteLine("</serviziEnergeticiPresenti>")

    End Sub

    ''' <summary>
    ''' bRid = 2 selects the mode that checks all zones for mixed use and writes one
    ''' unitaImmobiliare block per zone; in any other mode the altraMotivazione elements are written
    ''' instead.
    ''' </summary>
    Private Sub TagDatiGenerali(ByRef f As StreamWriter, ByRef cert As ClsCertificato, bRid As Byte)

        f.WriteLine("<datiGenerali>")

        ' Destinazione uso
        Dim Dest As Byte = 0    ' =esclusiva
        ' indZone holds 1-based zone numbers, hence the -1 when indexing zoneH. The first zone
        ' alone decides exclusive (0) or mixed (1): any DestUso above 2 gives 1.
        If Prog.edif.zoneH(cert.indZone(0) - 1).DestUso > 2 Then Dest = 1   ' =mista
        ' In mode 2, any later zone whose DestUso differs from the first sets 2, overriding the
        ' earlier result; e.g. zones with DestUso 1 and 3 give 0, then 2.
        If bRid = 2 Then    ' rid
            For i = 1 To cert.indZone.Count - 1
                If Prog.edif.zoneH(cert.indZone(i) - 1).DestUso <> Prog.edif.zoneH(cert.indZone(0) - 1).DestUso Then
                    Dest = 2    'parziale
                End If
            Next
        End If
        Tag(f, "destinazioneUso", Dest)

        ' classificazione DPR412/93
        Dim DPR412 As Byte = Prog.edif.zoneH(cert.indZone(0) - 1).DestUso
        Select Case DPR412
            Case 1, 2
                DPR412 -= 1
            Case 7 To 9
                DPR412 = 7
            Case 10 To 12
                DPR412 = 8
            Case 13 To 18
                DPR412 -= 4
        End Select
        Tag(f, "classificazioneDPR412", DPR412)

        ' oggetto dell'attestato
        If cert.datiCert.tipoOgg = 0 Then
            Tag(f, "oggettoAttestato", "0")
        Else
            Tag(f, "oggettoAttestato", cert.datiCert.tipoOgg - 1)
        End If
        ' An unset unit count (0) is written as a single unit.
        If cert.datiCert.nrApp = 0 Then
            Tag(f, "numeroUnitaImmobiliari", 1)
        Else
            Tag(f, "numeroUnitaImmobiliari", cert.datiCert.nrApp)
        End If
        ' One block per zone; each recalculates a separate single-zone certificate, so cost grows
        ' with the number of zones.
        If bRid = 2 Then
            For Each IDzo In cert.indZone
                TagUnitaImmobiliare(f, IDzo)
            Next
        End If
        ' tipoCert 0 writes 0, 1–9 write value−1, 10 and above write value−10; e.g. 3→2 and 12→2
        ' give the same code.
        If cert.datiCert.tipoCert = 0 Then
            Tag(f, "motivazione", 0)
        ElseIf cert.datiCert.tipoCert > 9 Then
            Tag(f, "motivazione", cert.datiCert.tipoCert - 10)
        Else
            Tag(f, "motivazione", cert.datiCert.tipoCert - 1)
        End If
        If bRid <> 2 Then
            ' Only tipoCert 6 with a non-empty certAltro writes a free-text reason; every other
            ' case writes "false".
            If cert.datiCert.tipoCert = 6 And cert.datiCert.certAltro <> "" Then
                Tag(f, "altraMotivazione", "true")
                Tag(f, "descrizioneAltraMotivazione", cert.datiCert.certAltro)
            Else
                Tag(f, "altraMotivazione", "false")
            End If
        End If

        ' The identification and services blocks sit inside datiGenerali, after the reason
        ' elements.
        TagDatiIdentificativi(f, cert)

        ' servizi energetici
        TagServiziEnergeticiPresenti(f, cert)

        f.WriteLine("</datiGenerali>")

    End Sub

    ''' <summary>
    ''' Builds a fresh ClsCertificato containing only this zone and runs Calcola, so the EP values
    ''' below describe that zone alone. Flags here are written as 1/0 rather than the "true"/"false"
    ''' strings used for the whole certificate.
    ''' </summary>
    Private Sub TagUnitaImmobiliare(ByRef f As StreamWriter, IDzo As Integer)
        Dim cApp As New ClsCertificato
        cApp.indZone.Add(IDzo)
        cApp.Calcola()
        f.WriteLine("<unitaImmobiliare>")
        Tag(f, "descrizione", Prog.edif.zoneH(IDzo - 1).Descr)
        f.WriteLine("<serviziEnergeticiPresenti>")
        ' Winter heating is always written as present, without checking EPH.
        Tag(f, "climatizzazioneInvernale", 1)
        ' climatizzazione estiva
        If cApp.EPC = 0 Then
            Tag(f, "climatizzazioneEstiva", 0)
        Else
            Tag(f, "climatizzazioneEstiva", 1)
        End If
        ' ventilazione meccanica
        If cApp.EPV = 0 Then
            Tag(f, "ventilazioneMeccanica", 0)
        Else
            Tag(f, "ventilazioneMeccanica", 1)
        End If
        ' produzione ACS
        If cApp.EPW = 0 Then
            Tag(f, "produzioneAcquaCaldaSanitaria", 0)
        Else
            Tag(f, "produzioneAcquaCaldaSanitaria", 1)
        End If
        ' illuminazione
        If cApp.EPL = 0 Then
            Tag(f, "illuminazione", 0)
        Else
            Tag(f, "illuminazione", 1)
        End If
        ' trasporto persone cose
        If cApp.EPT = 0 Then
            Tag(f, "trasportoPersoneCose", 0)
        Else
            Tag(f, "trasportoPersoneCose", 1)
        End If
        f.WriteLine("</serviziEnergeticiPresenti>")

        ' prestazioni UI
        Tag(f, "EPglnren", cApp.EPnren, "0.0000000000000000")
        ' Reference-building EP and useful area of the single zone, written with sixteen decimals
        ' like the actual EP above.
        Tag(f, "EPglnrenRifStandard", cApp.EPnrenRif, "0.0000000000000000")
        Tag(f, "superficieUtile", cApp.AreaN, "0.0000000000000000")

        f.WriteLine("</unitaImmobiliare>")
    End Sub

    ''' <summary>
    ''' Writes two reference classifications. The new-building one uses classeRif and EPnrenRif. The
    ''' existing-building one uses the EPglNrenENEA value and the class CalcClasse derives from it,
    ''' and is skipped when that value is 0 or negative.
    ''' </summary>
    Private Sub TagRiferimenti(ByRef f As StreamWriter, ByRef cert As ClsCertificato)

        f.WriteLine("<riferimenti>")

        ' classificazione AE
        TagClassificazione(f, cert.classeRif, cert.EPnrenRif, "classificazioneNuovi")

        ' classificazione stato finale
        Dim App As Double = EPglNrenENEA(cert)
        If App > 0 Then TagClassificazione(f, cert.CalcClasse(App), App, "classificazioneEsistenti")

        f.WriteLine("</riferimenti>")

    End Sub

    Private Sub TagPrestazioneEnergeticaGlobale(ByRef f As StreamWriter, ByRef cert As ClsCertificato)

        f.WriteLine("<prestazioneEnergeticaGlobale>")
        ' Only BnZeb = 2 marks the building as nearly zero energy; any other value writes "false".
        If Prog.edif.certEdif.BnZeb = 2 Then
            Tag(f, "edificioEnergiaQuasiZero", "true")
        Else
            Tag(f, "edificioEnergiaQuasiZero", "false")
        End If

        ' The region test is an exact match on the uppercase string. In PIEMONTE the class still
        ' comes from cert.classe, but the written EP is the rounded sum from CalcEPpiemonte.
        If Prog.Clima.Regione = "PIEMONTE" Then
            ' calcolo al netto dell'energia ambientale prodotta dalle pompe di calore
            CalcEPpiemonte(cert)
            TagClassificazione(f, cert.classe, EPnrenPiemonte, "classificazione")
        Else
            TagClassificazione(f, cert.classe, cert.EPnren, "classificazione")
        End If

        f.WriteLine("</prestazioneEnergeticaGlobale>")

    End Sub

    ''' <summary>
    ''' Sums the renewable and non-renewable EP of the six services into module fields, rounding
    ''' each share to two decimals before adding. Totals therefore equal the sum of the rounded
    ''' parts: 10.004 + 5.004 gives 15.00, whereas rounding the total would give 15.01.
    ''' </summary>
    Private Sub CalcEPpiemonte(ByRef cert As ClsCertificato)

        ' The fields are reset first so repeated exports do not accumulate earlier sums.
        EPrenPiemonte = 0
        EPnrenPiemonte = 0
        Dim ren As Double
        Dim nren As Double

        ren = Math.Round(cert.EPHren, 2)
        nren = Math.Round(cert.EPHnren, 2)
        EPrenPiemonte += ren
        EPnrenPiemonte += nren

        ren = Math.Round(cert.EPCren, 2)
        nren = Math.Round(cert.EPCnren, 2)
        EPrenPiemonte += ren
        EPnrenPiemonte += nren

        ren = Math.Round(cert.EPWren, 2)
        nren = Math.Round(cert.EPWnren, 2)
        EPrenPiemonte += ren
        EPnrenPiemonte += nren

        ren = Math.Round(cert.EPVren, 2)
        nren = Math.Round(cert.EPVnren, 2)
        EPrenPiemonte += ren
        EPnrenPiemonte += nren

        ren = Math.Round(cert.EPLren, 2)
        nren = Math.Round(cert.EPLnren, 2)
        EPrenPiemonte += ren
        EPnrenPiemonte += nren

        ren = Math.Round(cert.EPTren, 2)
        nren = Math.Round(cert.EPTnren, 2)
        EPrenPiemonte += ren
        EPnrenPiemonte += nren

    End Sub

    Private Sub TagPrestazioneEnergeticaFabbricato(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<prestazioneEnergeticaFabbricato>")
        ' indHnd and indCnd are 1-based and are written as 0-based codes, e.g. 3 writes 2.
        Tag(f, "inverno", cert.indHnd - 1)
        Tag(f, "estate", cert.indCnd - 1)
        f.WriteLine("</prestazioneEnergeticaFabbricato>")
    End Sub

    ''' <summary>
    ''' Writes building performance, then global performance, then references. The global block also
    ''' runs CalcEPpiemonte, which TagPrestazioneImpianti depends on.
    ''' </summary>
    Private Sub TagPrestazioneGlobale(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<prestazioneGlobale>")

        ' prestazione energetica del fabbricato
        TagPrestazioneEnergeticaFabbricato(f, cert)

        ' prestazione energetica globale
        TagPrestazioneEnergeticaGlobale(f, cert)

        ' riferimenti
        TagRiferimenti(f, cert)

        f.WriteLine("</prestazioneGlobale>")
    End Sub

    ''' <summary>
    ''' Consumption is formatted with no decimals. The unit string is matched exactly, including the
    ''' superscript ³. An unrecognised unit leaves UMindex at its default 0, the same code as Nm³.
    ''' </summary>
    Private Sub TagCombustibile(ByRef f As StreamWriter, ByRef cert As ClsCertificato, nome As String, value As Double, um As String)
        Dim UMindex As Byte

        f.WriteLine("<" & nome & ">")
        Tag(f, "consumoAnnuo", value, "0")
        Select Case um
            Case "Nm³"
                UMindex = 0
            Case "l"
                UMindex = 1
            Case "kg"
                UMindex = 2
            Case "kWh"
                UMindex = 3
            Case "Sm³"
                UMindex = 4
        End Select
        Tag(f, "consumoAnnuoUM", UMindex)
        f.WriteLine("</" & nome & ">")
    End Sub

    Private Sub TagPrestazioneImpianti(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        ' Runs before any UsoCombust element is read, since the per-fuel totals below come from
        ' it.
        Prog.edif.CalcUsoCombust()
        f.WriteLine("<prestazioneImpianti>")
        ' Building-wide fuel use is scaled by this certificate's share of QPtot; e.g. cert 30 and
        ' building 120 give k = 0.25, so 2000 kWh of electricity is written as 500.
        Dim k As Double = cert.QPtot / Prog.edif.QPtot

        ' Each fuel element is written only when the building uses a positive amount of it.
        If Prog.edif.UsoCombust(0) > 0 Then
            TagCombustibile(f, cert, "energiaElettricaRete", k * Prog.edif.UsoCombust(0), "kWh")
        End If

        If Prog.edif.UsoCombust(1) > 0 Then
            TagCombustibile(f, cert, "gasNaturale", k * Prog.edif.UsoCombust(1), "Sm³")
        End If

        If Prog.edif.UsoCombust(2) > 0 Then
            ' LPG is written in Sm³, the same unit code as natural gas.
            TagCombustibile(f, cert, "gpl", k * Prog.edif.UsoCombust(2), "Sm³")
        End If

        ' Elements are written in this sequence, not in UsoCombust index order (5 comes before 3
        ' and 4).
        If Prog.edif.UsoCombust(5) > 0 Then
            TagCombustibile(f, cert, "carbone", k * Prog.edif.UsoCombust(5), "kg")
        End If

        If Prog.edif.UsoCombust(3) > 0 Then
            TagCombustibile(f, cert, "gasolio", k * Prog.edif.UsoCombust(3), "kg")
        End If

        If Prog.edif.UsoCombust(4) > 0 Then
            TagCombustibile(f, cert, "olioCombustibile", k * Prog.edif.UsoCombust(4), "kg")
        End If

        If Prog.edif.UsoCombust(6) > 0 Then
            TagCombustibile(f, cert, "biomasseSolide", k * Prog.edif.UsoCombust(6), "kg")
        End If

        If Prog.edif.UsoCombust(7) > 0 Then
            ' The index-7 amount is split evenly between liquid and gaseous biomass; e.g. a scaled
            ' 400 kg writes 200 kg to each.
            TagCombustibile(f, cert, "biomasseLiquide", 0.5 * k * Prog.edif.UsoCombust(7), "kg")
            TagCombustibile(f, cert, "biomasseGassose", 0.5 * k * Prog.edif.UsoCombust(7), "kg")
        End If

        If Prog.edif.UsoCombust(11) > 0 Then
            TagCombustibile(f, cert, "solareFotovoltaico", k * Prog.edif.UsoCombust(11), "kWh")
        End If

        If Prog.edif.UsoCombust(12) > 0 Then
            TagCombustibile(f, cert, "solareTermico", k * Prog.edif.UsoCombust(12), "kWh")
        End If

        If Prog.edif.UsoCombust(9) > 0 Then
            TagCombustibile(f, cert, "teleriscaldamento", k * Prog.edif.UsoCombust(9), "kWh")
        End If
        ' In PIEMONTE the totals are the module fields left by the last CalcEPpiemonte call, not
        ' the certificate's own EP values.
        If Prog.Clima.Regione = "PIEMONTE" Then
            Tag(f, "epglnren", EPnrenPiemonte, "0.00")
            Tag(f, "epglren", EPrenPiemonte, "0.00")
        Else
            Tag(f, "epglnren", cert.EPnren, "0.00")
            Tag(f, "epglren", cert.EPren, "0.00")
        End If
        Tag(f, "emissioniCO2", cert.CO2, "0.00")
        f.WriteLine("</prestazioneImpianti>")
    End Sub

    ''' <summary>
    ''' Index is the 1-based recommendation slot, so codice runs from 0 to 5.
    ''' </summary>
    Private Sub TagInterventoRaccomandato(ByRef f As StreamWriter, ByRef racc As ClsRaccom, Index As Integer)
        f.WriteLine("<interventoRaccomandato>")
        ' codice intervento proposto
        Tag(f, "codice", Index - 1)
        ' tipo intervento Proposto
        Tag(f, "tipoInterventoRaccomandato", racc.intervento)

        ' ristrutturazione importante
        Tag(f, "ristrutturazioneImportante", racc.bRistrutt)

        ' tempo di ritorno investimento
        Tag(f, "tempoRitornoInvestimento", racc.anni)

        ' classificazione prestazioneRaggiungibile
        TagClassificazione(f, racc.classe, racc.EP, "classificazioneRaggiungibile")
        f.WriteLine("</interventoRaccomandato>")
    End Sub

    ''' <summary>
    ''' Slots 1 to 6 are checked and empty ones are skipped, but each written entry keeps its
    ''' slot-based code, so gaps in codice are possible. The overall reachable class is written even
    ''' when no recommendation exists.
    ''' </summary>
    Private Sub TagRaccomandazioni(ByRef f As StreamWriter, ByRef dc As ClsDatiCert)
        f.WriteLine("<raccomandazioni>")
        ' calcolo raccomandazioni
        For i As Integer = 1 To 6
            If dc.racc(i).intervento <> "" Then TagInterventoRaccomandato(f, dc.racc(i), i)
        Next
        ' classificazione prestazione raggiungibile
        TagClassificazione(f, dc.raccTot.classe, dc.raccTot.EP, "classificazione")
        f.WriteLine("</raccomandazioni>")
    End Sub

    Private Sub TagDatiEnergetici(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<datiEnergetici>")
        ' Exported electricity, from photovoltaic and from ElettrRes, is scaled by the same share
        ' k as fuel use.
        Dim k As Double = cert.QPtot / Prog.edif.QPtot
        ' Energia Elettrica prodotta in esubero da FV e Totale
        If Prog.Clima.Regione = "PIEMONTE" Then
            ' PIEMONTE gets two decimals; other regions get whole numbers. The energy vector below
            ' is always 0.
            Tag(f, "energiaEsportata", (Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot) * k, "0.00")
        Else
            Tag(f, "energiaEsportata", (Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot) * k, "0")
        End If
        ' tipo vettore energetico immesso in rete
        Tag(f, "vettoreEnergetico", 0)
        f.WriteLine("</datiEnergetici>")
    End Sub

    Private Sub TagDatiFabbricato(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<datiFabbricato>")
        Tag(f, "volumeRiscaldato", cert.VolL, "0.00")
        Tag(f, "superficieDisperdente", cert.SupL, "0.00")
        Tag(f, "rapportoSV", cert.SV, "0.0000")
        Tag(f, "ephnd", cert.EPHnd, "0.00")
        ' The solar-aperture ratio is guarded against zero useful area, in which case 0 is written
        ' instead of dividing.
        If cert.AreaN > 0 Then
            Tag(f, "rapportoAsolAsupUtile", cert.AsolEst / cert.AreaN, "0.0000")
        Else
            Tag(f, "rapportoAsolAsupUtile", 0)
        End If
        Tag(f, "yie", cert.Yie, "0.0000")
        f.WriteLine("</datiFabbricato>")
    End Sub

    ''' <summary>
    ''' Photovoltaic plants always use type 17 and vector 8; TagVettoriEnergeticiUtilizzati leaves 8
    ''' unchanged.
    ''' </summary>
    Private Sub TagImpiantoFV(ByRef f As StreamWriter, Index As Integer)

        f.WriteLine("<impianto>")
        Tag(f, "tipoImpianto", 17)
        Tag(f, "descrizioneImpianto", Prog.edif.Fotovolt(Index).descr)
        Tag(f, "annoInstallazione", Prog.edif.Fotovolt(Index).Anno)
        Tag(f, "codiceCatastoRegionaleImpiantiTermici", Prog.edif.Fotovolt(Index).catasto)
        TagVettoriEnergeticiUtilizzati(f, 8)
        Tag(f, "potenzaNominale", Prog.edif.Fotovolt(Index).Wpv, "0.00")
        f.WriteLine("</impianto>")

    End Sub

    Private Sub TagPrestazione(ByRef f As StreamWriter, EPren As Double, EPnren As Double)
        f.WriteLine("<prestazione>")
        Tag(f, "epren", EPren, "0.00")
        Tag(f, "epnren", EPnren, "0.00")
        f.WriteLine("</prestazione>")
    End Sub

    ''' <summary>
    ''' Remaps the program's fuel index to the written vector code: 3→4, 5→3, 6→5, 7→6, −1→9, others
    ''' unchanged. So an input of 4 also writes 4, the same as 3.
    ''' </summary>
    Private Sub TagVettoriEnergeticiUtilizzati(ByRef f As StreamWriter, indCombust As Integer)
        Select Case indCombust
            Case 3
                indCombust = 4
            Case 5
                indCombust = 3
            Case 6
                indCombust = 5
            Case 7
                indCombust = 6
            Case -1
                indCombust = 9
        End Select
        f.WriteLine("<vettoriEnergeticiUtilizzati>")
        Tag(f, "vettore", indCombust)
        f.WriteLine("</vettoriEnergeticiUtilizzati>")
    End Sub
    Private Sub TagImpianto(ByRef f As StreamWriter, ByRef trsp As ClsTrasporto)
        Dim tipoImp As Integer

        ' "S" gives 29, "M" gives 30, and anything else gives 25 + TipoImp, e.g. TipoImp 2 → 27.
        ' Vector and power are always 0 for transport.
        Select Case trsp.Tipo
            Case "S"
                tipoImp = 29
            Case "M"
                tipoImp = 30
            Case Else
                tipoImp = 25 + trsp.TipoImp
        End Select

        f.WriteLine("<impianto>")
        Tag(f, "tipoImpianto", tipoImp)
        Tag(f, "descrizioneImpianto", trsp.descr)
        Tag(f, "annoInstallazione", trsp.Anno)
        Tag(f, "codiceCatastoRegionaleImpiantiTermici", "")
        Dim Index As Integer = 0
        TagVettoriEnergeticiUtilizzati(f, Index)
        Tag(f, "potenzaNominale", 0.0, "0.00")
        f.WriteLine("</impianto>")
    End Sub

    Private Sub TagImpianto(ByRef f As StreamWriter, ByRef illum As ClsIllum)
        Dim tipoImp As Integer = 22

        f.WriteLine("<impianto>")
        Tag(f, "tipoImpianto", tipoImp)
        Tag(f, "annoInstallazione", illum.Anno)
        Tag(f, "codiceCatastoRegionaleImpiantiTermici", "")
        Dim Index As Integer = 0
        TagVettoriEnergeticiUtilizzati(f, Index)
        Dim Pn As Double
        ' Nominal power is the sum of Pn over all rooms of the lighting system; with no rooms it
        ' is 0.
        For Each Loc As ClsLocIllum In illum.locali
            Pn += Loc.Pn
        Next
        Tag(f, "potenzaNominale", Pn, "0.00")
        f.WriteLine("</impianto>")

    End Sub
    Private Sub TagImpianto(ByRef f As StreamWriter, ByRef gen As ClsGeneratore, ByVal bAcs As Byte)
        Dim tipoImp As Byte
        Dim rv As String
        Dim g As Byte

        ' Picks the written plant type from the generator category. For boilers the code is 0 or
        ' 1, depending on a condition chosen by TipoCalc; categories not listed leave tipoImp at
        ' 0.
        Select Case gen.CatGen
            Case ClsGeneratore.EnumCatGen.caldaia
                ' generatore a fiamma diretta
                tipoImp = 0
                Select Case gen.TipoCalc
                    Case 1  ' angelo rosso
                        If gen.TipoGen = 8 Then tipoImp = 1
                    Case 2  ' TRNSYS
                        If gen.TipoGen = 5 Then tipoImp = 1
                    Case 3  ' ufficiale
                        If CType(gen, ClsCaldaia).Bcond = 1 Then tipoImp = 1
                End Select
            Case ClsGeneratore.EnumCatGen.PompaCalore
                ' pompa di calore
                g = gen.TipoGen
                ' TipoGen 4 is treated like 1 in the heat-pump formula below.
                If g = 4 Then g = 1
                ' Bservizio = 3 reads the element indices from ClsPompaC, otherwise from
                ' ClsPompaH. Type = 4·g + 2·(IndElemIn−1) + (IndElemOut−1); e.g. g 2, in 2, out 1
                ' gives 8 + 2 + 0 = 10.
                If gen.Bservizio = 3 Then
                    tipoImp = 4 * g + 2 * (DirectCast(gen, ClsPompaC).IndElemIn - 1) + DirectCast(gen, ClsPompaC).IndElemOut - 1
                Else
                    tipoImp = 4 * g + 2 * (DirectCast(gen, ClsPompaH).IndElemIn - 1) + DirectCast(gen, ClsPompaH).IndElemOut - 1
                End If
            Case ClsGeneratore.EnumCatGen.biomasse
                ' caldaia elettrica
                tipoImp = 2
            Case ClsGeneratore.EnumCatGen.cogeneratore
                ' scaldacqua a gas
                tipoImp = 18
            Case ClsGeneratore.EnumCatGen.Telerisc
                ' scaldacqua elettrico
                tipoImp = 19
            Case ClsGeneratore.EnumCatGen.SolTerm
                ' cogenerazione
                tipoImp = 16
            Case ClsGeneratore.EnumCatGen.ScaldaAcqua  ' termostufa gas/GPL
                tipoImp = 31
        End Select

        Select Case tipoImp
            Case 0
                ' no raggruppamento VMC
            Case 1 To 9
                rv = "rv0" & tipoImp
            Case Else
                rv = "rv" & tipoImp
        End Select

        f.WriteLine("<impianto>")
        Tag(f, "tipoImpianto", tipoImp)
        Tag(f, "descrizioneImpianto", gen.descr)
        Tag(f, "annoInstallazione", gen.Anno)
        Tag(f, "codiceCatastoRegionaleImpiantiTermici", gen.catasto)
        Dim n As Integer = gen.IndCombust

        ' District-heating generators always report fuel index 11, which the vector remapping
        ' passes through unchanged.
        If gen.CatGen = ClsGeneratore.EnumCatGen.Telerisc Then n = 11
        TagVettoriEnergeticiUtilizzati(f, n)

        ' Written power is the larger of the generator's PhiPnTot and PhiPn.
        Dim Pn As Double = Math.Max(gen.PhiPnTot, gen.PhiPn)

        Tag(f, "potenzaNominale", Pn, "0.00")
        f.WriteLine("</impianto>")
    End Sub

    Private Sub TagTrasportoPersoneCose(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<trasportoPersoneCose>")
        ' A transport system is written once if it serves any of the certificate's zones. Exit For
        ' stops at the first matching zone so the same system is not repeated.
        For Each trsp In Prog.edif.trasporti
            For Each izo In cert.indZone
                If trsp.bZona(izo - 1) = 1 Then
                    TagImpianto(f, trsp)
                    Exit For
                End If
            Next
        Next
        Tag(f, "efficienza", Prog.edif.impTrasp.Eta, "0.00")
        TagPrestazione(f, cert.EPTren, cert.EPTnren)
        f.WriteLine("</trasportoPersoneCose>")
    End Sub

    Private Sub TagIlluminazione(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<illuminazione>")
        ' One lighting element per zone of the certificate, taken from that zone's own illum
        ' object.
        For Each izo In cert.indZone
            With Prog.edif.zoneH(izo - 1)
                TagImpianto(f, .illum)
            End With
        Next
        Tag(f, "efficienza", Prog.edif.impIll.Eta, "0.00")
        TagPrestazione(f, cert.EPLren, cert.EPLnren)
        f.WriteLine("</illuminazione>")
    End Sub

    Private Sub TagImpianto(ByRef f As StreamWriter, ByRef vent As ClsVentilatore)
        Dim tipoImp As Integer = 21

        f.WriteLine("<impianto>")
        Tag(f, "tipoImpianto", tipoImp)
        Tag(f, "descrizioneImpianto", vent.descr)
        Tag(f, "annoInstallazione", vent.Anno)
        Tag(f, "codiceCatastoRegionaleImpiantiTermici", vent.catasto)
        Dim Index As Integer = 0
        TagVettoriEnergeticiUtilizzati(f, Index)
        Tag(f, "potenzaNominale", vent.WelN, "0.00")
        f.WriteLine("</impianto>")

    End Sub
    Private Sub TagVentilazioneMeccanica(ByRef f As StreamWriter, ByRef cert As ClsCertificato)

        f.WriteLine("<ventilazioneMeccanica>")
        ' Every building ventilator is written, with no filtering by the certificate's zones.
        For Each vent In Prog.edif.ventilatori
            TagImpianto(f, vent)
        Next
        Tag(f, "efficienza", Prog.edif.impVent.Eta, "0.00")
        TagPrestazione(f, cert.EPVren, cert.EPVnren)
        f.WriteLine("</ventilazioneMeccanica>")

    End Sub

    Private Sub TagProduzioneFontiRinnovabili(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<produzioneFontiRinnovabili>")
        ' generatori riscaldamento 
        For j As Integer = 0 To Prog.edif.impRisc.Count - 1
            With Prog.edif.impRisc(j)
                For Each izo In cert.indZone
                    If Prog.edif.zoneH(izo - 1).maxImpRisc(j) > 0 Then
                        For Each gen In .generazione.generatori
                            If gen.CatGen > 1 And gen.CatGen < 7 Then TagImpianto(f, gen, 0)
                        Next
                        Exit For
                    End If
                Next
            End With
        Next
        ' generatori ACS 
        For j As Integer = 0 To Prog.edif.impAcs.Count - 1
            With Prog.edif.impAcs(j)
                For Each izo In cert.indZone
                    ' Hot-water plants are matched through IDimpAcs, which is 1-based, hence j +
                    ' 1.
                    If Prog.edif.zoneH(izo - 1).IDimpAcs = j + 1 Then
                        For Each gen In .generazione.generatori
                            If gen.CatGen > 1 And gen.CatGen < 7 Then TagImpianto(f, gen, 1)
                        Next
                        Exit For
                    End If
                Next
            End With
        Next
        ' Fotovoltaico
        For j As Integer = 0 To Prog.edif.Fotovolt.Count - 1
            TagImpiantoFV(f, j)
        Next
        f.WriteLine("</produzioneFontiRinnovabili>")
    End Sub


End Module
