Imports System.Globalization
Imports System.Text.RegularExpressions
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>The APE, the technical report and the XML exports of the made-up computed building, with the ENEA service running.</summary>
<Collection("Servizi")>
Public Class RapportiTests
    ''' <summary>
    ''' XML values are written with a point, so expected numbers are formatted and parsed in the
    ''' invariant culture, whatever the machine's culture is.
    ''' </summary>
    Private Shared ReadOnly inv As CultureInfo = CultureInfo.InvariantCulture

    ''' <summary>
    ''' xUnit hands in the fixture of the "Servizi" collection, and each test then starts from
    ''' Progetto.Avvia.
    ''' </summary>
    Public Sub New(srv As Servizi)
        Progetto.Avvia()
    End Sub

    ''' <summary>
    ''' The building's certificate (0) with the data FrmDatiAttDM asks for (address, cadastre, a recommendation,
    ''' inspection), or the conventional one (-1) as FrmApe sets it: every service and every zone.
    ''' </summary>
    Private Shared Function Certificato(idCert As Integer, Optional prog As ClsProgLeto = Nothing) As ClsCertificato
        ' ServiziTests.Edificio is called only when no project is passed.
        Dim edif = If(prog, ServiziTests.Edificio()).edif
        Dim cert = edif.certEdif
        If idCert = -1 Then
            cert = edif.certConv
            ' Six services (indices 0 to 5) are marked, and indZone gets one-based zone numbers:
            ' with one zone it ends as {1}. The conventional certificate is then recalculated with
            ' these choices.
            For s = 0 To 5
                cert.BservAnte(s) = 1
            Next
            cert.indZone.Clear()
            For z = 1 To edif.zoneH.Count
                cert.indZone.Add(z)
            Next
            cert.Calcola()
        Else
            ' The recommendation sits at index 1, the one the "raccomandazione" and "ritorno"
            ' cases of DatoMancanteFermaLEsportazione blank.
            cert.datiCert.racc(1) = New ClsRaccom With {.intervento = "Cappotto", .anni = 10, .EP = 50, .classe = "A2"}
        End If
        ' Both kinds of certificate get the same address, cadastre, inspection flag and
        ' yesterday's date. DatoMancanteFermaLEsportazione empties these one at a time.
        With cert.datiCert
            .indirEdif = "Via Roma"
            .Catasto(0).foglio = "12"
            .Catasto(0).particella = "345"
            .bSoprall = 1
            .dataSoprall = Now.AddDays(-1)
        End With
        Return cert
    End Function

    ''' <summary>The document rendered to PDF as the viewer's PDF button does, read back by pdftotext, blanks folded.</summary>
    Private Shared Function Testo(doc As MigraDoc.DocumentObjectModel.Document, nome As String) As String
        ' True asks MigraDoc for Unicode output, so text such as "kWh/m²" can be searched in what
        ' pdftotext returns.
        Dim r As New MigraDoc.Rendering.PdfDocumentRenderer(True) With {.Document = doc}
        r.RenderDocument()
        Dim pdf = IO.Path.Combine(Avvio.Cartella, nome & ".pdf")
        r.PdfDocument.Save(pdf)
        ' The "-" argument sends the text to standard output, and redirecting that needs
        ' UseShellExecute off. pdftotext must be on the path.
        Using p = Process.Start(New ProcessStartInfo("pdftotext", $"""{pdf}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Every run of blanks, line breaks included, becomes one space, so a phrase split over
            ' lines in the PDF still matches.
            Return Regex.Replace(p.StandardOutput.ReadToEnd, "\s+", " ")
        End Using
    End Function

    ''' <summary>The value of the first element down the path of local names.</summary>
    Private Shared Function Tag(x As XDocument, ParamArray nomi As String()) As String
        Dim e = x.Root
        For Each n In nomi
            ' Each name is looked for among all descendants of the last match, so the path may
            ' skip levels. A missing name throws from First and fails the test.
            e = e.Descendants.First(Function(d) d.Name.LocalName = n)
        Next
        Return e.Value
    End Function

    <Theory>
    <InlineData(0)>
    <InlineData(-1)>
    Public Sub ApeConClasseEIndici(idCert As Integer)
        Dim cert = Certificato(idCert)
        Using d As New Dialoghi
            ' The Dialoghi instance is opened before CreaAPE, so any message box is recorded and
            ' closed; Assert.Empty then requires that none appeared.
            Dim t = Testo(ModAPE.CreaAPE(idCert), $"ape{idCert}")
            Assert.Empty(d.Messaggi)
            Assert.Contains("Indirizzo: Via Roma", t)
            Assert.Contains($"{cert.classe} EPgl,nren {cert.EPnren:0.0}", t)
            If idCert = -1 Then
                Assert.Contains("APE CONVENZIONALE", t) ' with no references to the reference building or to similar ones
            Else
                Assert.Contains($"Se nuovi: {cert.EPnrenRif:0.0} (EPgl,nren)", t)
                Assert.Contains($"Se esistenti: {ModAPE.EPglNrenENEA(cert)} (EPgl,nren)", t)
            End If
        End Using
    End Sub

    <Fact>
    Public Sub RelazioneTecnicaConLeSezioni()
        Dim cert = Certificato(0)
        Dim t = Testo(ModRel.RelLegge10DM(1, 0), "relazione")
        For Each atteso In {"1 INFORMAZIONI GENERALI", "2 FATTORI TIPOLOGICI DELL'EDIFICIO", "3 PARAMETRI CLIMATICI DELLA LOCALITA'",
                            "4 DATI TECNICO-COSTRUTTIVI", "5 DATI RELATIVI AGLI IMPIANTI TERMICI", "6. PRINCIPALI RISULTATI DEI CALCOLI",
                            "7. ELEMENTI SPECIFICI", "8. DOCUMENTAZIONE ALLEGATA", "9. DICHIARAZIONE DI RISPONDENZA", "MONCALIERI",
                            $"(Energia primaria totale): {cert.EPtot:0.00} kWh/m²"}
            Assert.Contains(atteso, t)
        Next
    End Sub

    ''' <summary>The national XML: 0 extended and 1 reduced from FrmDatiAttDM, 2 (detrazioni) of the conventional APE from FrmDatiApeConv.</summary>
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(2)>
    Public Sub XmlNazionaleConIValoriCalcolati(bRid As Byte)
        ' Case 2 exports the conventional certificate (-1); cases 0 and 1 export the building's
        ' own.
        Dim cert = Certificato(If(bRid = 2, -1, 0))
        Dim file = IO.Path.Combine(Avvio.Cartella, $"ape{bRid}.xml")
        ' The file name is handed to Dialoghi, which types it into the save dialog the export
        ' opens.
        Using d As New Dialoghi(file)
            modXML.XML(cert, bRid)
            Assert.Equal({"Esportazione completata"}, d.Messaggi)
        End Using
        Dim x = XDocument.Load(file)
        Assert.Equal(cert.classe, Tag(x, "prestazioneEnergeticaGlobale", "classeEnergetica"))
        Assert.Equal(cert.EPnren.ToString("0.00", inv), Tag(x, "prestazioneEnergeticaGlobale", "epglnren"))
        Assert.Equal(cert.EPnrenRif.ToString("0.00", inv), Tag(x, "classificazioneNuovi", "epglnren"))
        Assert.Equal(ModAPE.EPglNrenENEA(cert).ToString("0.00", inv), Tag(x, "classificazioneEsistenti", "epglnren"))
        ' 380.00 is the heated gross volume the made-up building is expected to have; the
        ' Emilia-Romagna test checks the same 380.
        Assert.Equal("380.00", Tag(x, "volumeLordoRiscaldato"))
    End Sub

    ''' <summary>The full national XML of the building's certificate, job (a form's changes) applied to the made-up building and calculated again.</summary>
    Private Shared Function XmlCompleto(job As Action(Of ClsProgLeto), nome As String) As XDocument
        Dim p = ServiziTests.Edificio()
        ' The changes come first and the calculation runs until EPtot settles. Only then are the
        ' certificate's data added, so the exported values are the recalculated ones.
        job(p)
        Progetto.Calcola(p)
        Dim cert = Certificato(0, p)
        Dim file = IO.Path.Combine(Avvio.Cartella, nome & ".xml")
        Using d As New Dialoghi(file)
            modXML.XML(cert, 0)
            Assert.Equal({"Esportazione completata"}, d.Messaggi)
        End Using
        Return XDocument.Load(file)
    End Function

    ''' <summary>
    ''' FrmImpianto adds a second heating plant, FrmAssocZone moves the zone to it (the first serves none) and
    ''' FrmPompaH gives it an air/water heat pump with its flow temperatures typed month by month.
    ''' </summary>
    Private Shared Function XmlConPompaNelSecondoImpianto(pdc As ClsPompaH, nome As String) As XDocument
        Return XmlCompleto(Sub(p)
                               With p.edif
                                   ' AggNuovoImp adds the second heating plant at index 1, and the
                                   ' zone is taken off plant 0 and given to plant 1.
                                   .AggNuovoImp(0)
                                   .zoneH(0).maxImpRisc(0) = 0
                                   .zoneH(0).maxImpRisc(1) = 1
                                   .impRisc(1).emiss(0).IDcat = 1
                                   .impRisc(1).emiss(0).Btipo = 2
                                   ' A zero emitter power stops the export (see the "potenza"
                                   ' case), so the new plant's emitter gets 10.
                                   .impRisc(1).emiss(0).PhiPn = 10
                                   .impRisc(1).regol(0).IDreg = 4
                                   .impRisc(1).regol(0).CarReg = 1
                                   .impRisc(1).generazione.generatori.Add(pdc)
                               End With
                               ' pdc is already in the generator list, and settings made to it
                               ' afterwards still reach the calculation, which runs later in
                               ' XmlCompleto.
                               pdc.TipoGen = 1
                               pdc.Bmod = 1
                               pdc.IndElemIn = 1
                               pdc.IndElemOut = 2
                               ' Reference power 4 and COP 3 fill every cell of the one-based
                               ' table.
                               For f = 1 To pdc.DimFrif
                                   For c = 1 To pdc.DimCrif
                                       pdc.PhiRif(f, c) = 4
                                       pdc.COPrif(f, c) = 3
                                   Next
                               Next
                               pdc.PhiPn = 4
                               ' The flow temperatures run from 41 in month 1 to 52 in month 12,
                               ' so each month's value is distinct.
                               For m = 1 To 12 : pdc.ThetaOut(m) = 40 + m : Next
                           End Sub, nome)
    End Function

    <Fact>
    Public Sub XmlSpfDellaPompaNelSecondoImpianto()
        Dim pdc As New ClsPompaH(0) With {.descr = "PdC"}
        Dim x = XmlConPompaNelSecondoImpianto(pdc, "spf")
        ' pdc is read after the export, so COPm holds the value the calculation left in it.
        Assert.Equal(pdc.COPm.ToString("0.00", inv), Tag(x, "risultatiGenerali", "SPF"))
    End Sub

    <Fact>
    Public Sub XmlTemperaturePozzoMeseDopoMese()
        Dim pdc As New ClsPompaH(0) With {.descr = "PdC"}
        Dim x = XmlConPompaNelSecondoImpianto(pdc, "pozzo")
        Dim pozzo = x.Root.Descendants.First(Function(e) e.Name.LocalName = "temperaturePozzo").Elements.Select(Function(e) e.Value)
        ' The children of temperaturePozzo are compared in document order with "41.0" through
        ' "52.0".
        Assert.Equal(Enumerable.Range(1, 12).Select(Function(m) pdc.ThetaOut(m).ToString("0.0", inv)), pozzo)
    End Sub

    ''' <summary>FrmSolTerm: collectors in the hot-water plant; the useful hot-water energy is the hot-water subsystem's.</summary>
    <Fact>
    Public Sub XmlSolareTermicoEnergiaUtileAcs()
        Dim st As New ClsSolTerm(1) With {.descr = "Solare"}
        Dim x = XmlCompleto(Sub(p)
                                ' Inserting at 0 puts the collectors ahead of the boiler already
                                ' in the hot-water plant.
                                p.edif.impAcs(0).generazione.generatori.Insert(0, st)
                                st.TipoColl = 1
                                st.Eta0 = 0.78 : st.A1 = 3.5 : st.A2 = 0.015 : st.IAM = 0.94
                                st.EtaLoop = 0.9
                                st.pannello.Beta = 45 : st.pannello.Gamma = 0
                                st.Area = 4
                            End Sub, "solare")
        Assert.True(st.sttSistW.QoutTot > 0)
        ' The annual values are looked for beside superficieCollettori, under its parent, not in
        ' the whole document.
        Dim annuo = x.Root.Descendants.First(Function(e) e.Name.LocalName = "superficieCollettori").Parent.Descendants.First(Function(e) e.Name.LocalName = "valoriAnnuali")
        ' The useful energy expected is the smaller of the subsystem's output and the collectors'
        ' own.
        Assert.Equal(Math.Min(st.sttSistW.QoutTot, st.QoutTot), Double.Parse(annuo.Elements.First(Function(e) e.Name.LocalName = "energiaUtileW").Value, inv), 6)
    End Sub

    ''' <summary>FrmImpElem: the auxiliaries' index sets the emitter's electrical power (60 W), which the zone's emissione carries.</summary>
    <Fact>
    Public Sub XmlPotenzaElettricaDellEmissione()
        Dim x = XmlCompleto(Sub(p) p.edif.impRisc(0).emiss(0).IndAux = 3, "emissione")
        ' The expected text carries sixteen decimals, the way the power is written to this file.
        Assert.Equal("60.0000000000000000", Tag(x, "zonaH", "emissione", "potenzaElettrica"))
    End Sub

    <Fact>
    Public Sub XmlEmiliaRomagnaConIValoriCalcolati()
        Dim cert = Certificato(0)
        Dim file = IO.Path.Combine(Avvio.Cartella, "apeER.xml")
        Using d As New Dialoghi(file)
            ModXML_ER.XML_ER(cert)
            Assert.Equal({"Esportazione completata"}, d.Messaggi)
        End Using
        Dim x = XDocument.Load(file)
        Assert.Equal("Via Roma", Tag(x, "Certificato", "Indirizzo"))
        ' Both energy values are parsed and compared to six decimals, not as text.
        Assert.Equal(cert.EPtot, Double.Parse(Tag(x, "Certificato", "Eptot"), inv), 6)
        Assert.Equal(cert.EPtotRif, Double.Parse(Tag(x, "Certificato", "Eptotlim"), inv), 6)
        Assert.Equal(380, Double.Parse(Tag(x, "Certificato", "VolumeRiscaldato"), inv), 6)
    End Sub

    ''' <summary>The Emilia-Romagna XML with the hot water made by the heating boiler (FrmImpAcsGen): that boiler's generation code.</summary>
    <Fact>
    Public Sub XmlEmiliaRomagnaConAcquaCaldaDallaCaldaia()
        Dim cert = Certificato(0)
        With modLeto.Prog.edif
            ' As in Progetto.Nuovo with acsDaCaldaia, the hot-water plant's generator points at
            ' plant 1, generator 1, and the boiler is given service 2. The calculation then runs
            ' again.
            .impAcs(0).generazione.generatori(0) = New ClsGeneratore(1) With {.IndImpH = 1, .IndGenH = 1}
            .impRisc(0).generazione.generatori(0).Bservizio = 2
        End With
        Progetto.Calcola(modLeto.Prog)
        Dim file = IO.Path.Combine(Avvio.Cartella, "apeER-acs.xml")
        Using d As New Dialoghi(file)
            ModXML_ER.XML_ER(cert)
            Assert.Equal({"Esportazione completata"}, d.Messaggi)
        End Using
        Dim x = XDocument.Load(file)
        ' Any IDSistemaDiGenerazione element may carry the code; at least one must be "36".
        Assert.Contains("36", x.Root.Descendants.Where(Function(e) e.Name.LocalName = "IDSistemaDiGenerazione").Select(Function(e) e.Value))
    End Sub

    ''' <summary>The Emilia-Romagna XML of a heating plant partly fed by a PV system (FrmImpFV): the grid's non-renewable primary energy is that of the grid's share.</summary>
    <Fact>
    Public Sub XmlEmiliaRomagnaReteConFotovoltaico()
        Dim cert = Certificato(0)
        Dim fv As New ClsFotovolt With {.descr = "FV"}
        ' With an area of only 0.02 the PV covers just part of the plant's electricity, so the
        ' grid still supplies a share.
        fv.pannelli.Add(New ClsPannelloFV With {.TipoMod = 1, .TipoVent = 2, .BcalcWpv = 1, .Area = 0.02, .Beta = 30})
        modLeto.Prog.edif.Fotovolt.Add(fv)
        Dim imp = modLeto.Prog.edif.impRisc(0)
        imp.IDimpFV = 1
        Progetto.Calcola(modLeto.Prog)
        Dim file = IO.Path.Combine(Avvio.Cartella, "apeER-fv.xml")
        Using d As New Dialoghi(file)
            ModXML_ER.XML_ER(cert)
        End Using
        Dim rete = XDocument.Load(file).Root.Descendants.First(Function(e) e.Name.LocalName = "FontiEnergeticheUtilizzate" AndAlso
                                                                    e.Elements.Any(Function(y) y.Name.LocalName = "IDTipoFonteEnergetica" AndAlso y.Value = "2"))
        ' The grid source is the one whose IDTipoFonteEnergetica is "2". For example, 100 kWh
        ' drawn with 10 from PV and a factor of 2 would give 180.
        Assert.Equal((imp.QelTot - imp.QelFVtot) * fPnr(0), Double.Parse(rete.Elements.First(Function(y) y.Name.LocalName = "EnergiaPrimariaRnen").Value, inv), 6)
    End Sub

    ''' <summary>The technical report names the emitter of each zone the boiler's plant serves, the last zone's too.</summary>
    <Fact>
    Public Sub RelazioneConLEmissioneDiOgniZona()
        ' Certificato fills the certificate data the report prints. The zone is then duplicated
        ' and the copy's emitter made different.
        Certificato(0)
        With modLeto.Prog.edif
            .DuplZonaH(0)
            .impRisc(0).emiss(1).IDcat = 2
        End With
        Progetto.Calcola(modLeto.Prog)
        Dim t = Testo(ModRel.RelLegge10DM(1, 0), "relazione-emissione")
        ' One emitter description per zone, separated by a comma, so the last zone's emitter must
        ' appear too.
        Assert.Contains("Radiatori su parete esterna isolata, Ventilconvettori", t)
    End Sub

    <Theory>
    <InlineData("indirizzo", "Inserire l'indirizzo dell'edificio")>
    <InlineData("catasto", "Inserire i dati catastali")>
    <InlineData("raccomandazione", "Inserire almeno una raccomandazione")>
    <InlineData("ritorno", "Il tempo di ritorno deve essere maggiore di zero")>
    <InlineData("sopralluogo", "Non possono essere accettati APE per cui non è stato fatto il sopralluogo")>
    <InlineData("data", "Inserire la data del sopralluogo")>
    <InlineData("potenza", "Inserire la potenza di emissione dell'impianto Impianto di riscaldamento 1")>
    Public Sub DatoMancanteFermaLEsportazione(campo As String, messaggio As String)
        Dim cert = Certificato(0)
        With cert.datiCert
            Select Case campo
                ' Each case empties exactly one field the exporter checks, the last one being the
                ' first plant's emitter power.
                Case "indirizzo" : .indirEdif = ""
                Case "catasto" : .Catasto(0).particella = ""
                Case "raccomandazione" : .racc(1).intervento = ""
                Case "ritorno" : .racc(1).anni = 0
                Case "sopralluogo" : .bSoprall = 0
                Case "data" : .dataSoprall = Nothing
                Case "potenza" : modLeto.Prog.edif.impRisc(0).emiss(0).PhiPn = 0
            End Select
        End With
        ' A file name per case keeps one case's output from being found by another.
        Dim file = IO.Path.Combine(Avvio.Cartella, $"manca-{campo}.xml")
        Using d As New Dialoghi(file)
            modXML.XML(cert, 0)
            Assert.Equal({messaggio}, d.Messaggi)
        End Using
        ' Besides the single expected message, no file may be left, so the check stops the export
        ' before anything is written.
        Assert.False(IO.File.Exists(file))
    End Sub
End Class
