' Writes a ClsCertificato out as an XML file. XML_ER checks the data, asks for a path and opens a
' UTF-8 writer. ScriviXML then writes the root element and hands the same writer to TagCertificato
' and TagDatiCalcolo in turn. TagCertificato writes the flat certificate fields and then the
' cadastral, improvement, owner and system sections in a fixed order. The system section walks
' every heating, cooling and ACS plant, the three single plants and every photovoltaic array,
' nesting one energy-source block per generator. Values come from the certificate and from the
' shared Prog.edif and Prog.Clima models. Plant and zone references are stored 1-based and indexed
' 0-based. The small functions translate internal codes into output codes, and several of them
' return 0 so that the caller leaves the tag out.
Imports torvemex.base
Module ModXML_ER
    ''' <summary>
    ''' Entry point for the export. Nothing is written unless VerificaDati accepts the certificate
    ''' and the user picks a file name.
    ''' </summary>
    Public Sub XML_ER(ByRef cert As ClsCertificato)
        If VerificaDati(cert, 0, True) Then
            Dim d As New SaveFileDialog With {.Filter = "File XML (*.xml)|*.xml"}
            ' If the dialog is cancelled, FileName stays empty and the If below skips writing and
            ' the completion message.
            d.ShowDialog(FrmMainLeto)
            Dim NomeFile As String = d.FileName
            If NomeFile <> "" Then
                ' Passing False means no byte-order mark is written, so the file starts directly
                ' with the XML declaration that ScriviXML writes first.
                Dim enc As New System.Text.UTF8Encoding(False)
                Dim f As System.IO.StreamWriter
                ' The False argument makes the writer overwrite any existing file at that path
                ' instead of appending to it.
                f = My.Computer.FileSystem.OpenTextFileWriter(NomeFile, False, enc)
                ' The Finally block closes the file even when a tag writer throws. The exception
                ' still propagates, so the success message below is shown only after a complete
                ' write.
                Try
                    ScriviXML(f, cert)
                    f.Flush()
                Finally
                    f.Close()
                    f.Dispose()
                End Try
                f = Nothing
                MessageBox.Show("Esportazione completata")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the whole document in order: the declaration, a comment carrying the application
    ''' version, the namespaced Cert2016 root, the Certificato block, the calculation data, and
    ''' finally the closing root tag. The order of the two inner calls fixes the order of the
    ''' sections in the file.
    ''' </summary>
    Private Sub ScriviXML(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<?xml version='1.0' encoding='UTF-8'?>")
        f.WriteLine("<!-- XML file generato da LETO " & My.Application.Info.Version.ToString & " (http://www.producer.example)-->")
        f.WriteLine("<Cert2016 xsi:schemaLocation='https://pomiager.com/SACE SaceApeXMLV1.xsd' xmlns='https://pomiager.com/SACE' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance'>")

        TagCertificato(f, cert)
        TagDatiCalcolo(f, cert, 1)

        f.WriteLine("</Cert2016>")
    End Sub

    ''' <summary>
    ''' Maps the internal certificate type to the output release type. Only 2, 4 and 5 are permuted
    ''' (2 gives 4, 4 gives 5, 5 gives 2); every other value, including 0, passes through unchanged.
    ''' </summary>
    Private Function TipoCertER(ByVal tc As Integer) As Integer
        Select Case tc
            Case 2
                Return 4
            Case 4
                Return 5
            Case 5
                Return 2
            Case Else
                Return tc
        End Select
    End Function


    ''' <summary>
    ''' Returns 0 when the building has no ACS plant at all, so TagCertificato omits the tag.
    ''' </summary>
    Private Function TipoProdACS(cert As ClsCertificato) As Integer
        If Prog.edif.impAcs.Count = 0 Then Return 0

        ' Starts as True and becomes False as soon as any zone of the certificate has ACS
        ' (BacsAssente = 0). It therefore stays True only when every zone lacks ACS or the
        ' certificate has no zones.
        Dim DotBacsAssente As Boolean = True
        For Each IndZ As Integer In cert.indZone
            If Prog.edif.zoneH(IndZ - 1).BacsAssente = 0 Then
                DotBacsAssente = False
                ' The zone's IDimpAcs is 1-based, hence the -1 when indexing impAcs.
                Dim imp As ClsImpianto = Prog.edif.impAcs(Prog.edif.zoneH(IndZ - 1).IDimpAcs - 1)
                For Each gen As ClsGeneratore In imp.generazione.generatori
                    ' The first generator with CatGen 0 in any ACS-served zone ends the search
                    ' with 5, regardless of the remaining zones.
                    If gen.CatGen = 0 Then Return 5
                Next
            End If
        Next
        ' Reaching this point means no CatGen 0 generator was found. The result is 4 if no zone
        ' has ACS and 0 otherwise, and 0 suppresses the tag.
        If DotBacsAssente Then
            Return 4
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Translates the internal use code into the output unit code. For example, 1 gives 18, 14
    ''' gives 30, 8 gives 28 and 17 gives 23. Any value not listed, such as 0 or 19, falls through
    ''' to 0, which makes TagCertificato skip IDUnitaImmobiliare.
    ''' </summary>
    Private Function DestUsoER(ByVal du As Integer) As Integer
        Select Case du
            Case 1, 2
                Return du + 17
            Case 3
                Return 26
            Case 4, 5, 14, 15, 16
                Return du + 16
            Case 6
                Return 27
            Case 7, 8, 9
                Return 28
            Case 10, 11, 12
                Return 29
            Case 13
                Return 22
            Case 17, 18
                Return du + 6
        End Select
        Return 0
    End Function
    ''' <summary>
    ''' Groups construction indexes into bands: 1 gives 2, 2 to 4 give 3, 5 to 7 give 4 and 8 gives
    ''' 5. Zero, negative values and anything above 8 give 1.
    ''' </summary>
    Private Function TipoCostrER(ByVal Index As Integer) As Integer
        Select Case Index
            Case 1
                Return 2
            Case 2 To 4
                Return 3
            Case 5 To 7
                Return 4
            Case 8
                Return 5
            Case Else
                Return 1
        End Select
    End Function
    ''' <summary>
    ''' Builds a yyyy-MM-ddTHH:mm:ssZ string from the DateTime fields exactly as stored, with zero
    ''' padding and no time-zone conversion. For example, 3 Jul 2017 9:05:07 becomes
    ''' 2017-07-03T09:05:07Z. Building it by hand keeps the output independent of the current
    ''' culture's date format.
    ''' </summary>
    Private Function FormatoData(ByVal dt As DateTime) As String
        Return dt.Year.ToString("0000") & "-" & dt.Month.ToString("00") & "-" & dt.Day.ToString("00") & "T" & dt.Hour.ToString("00") & ":" & dt.Minute.ToString("00") & ":" & dt.Second.ToString("00") & "Z"
    End Function

    ''' <summary>
    ''' Computes the carrier code for one service. bServ 1 checks ACS, bServ 3 checks cooling, and
    ''' any other value (TagCertificato passes 0) checks heating. The first relevant generator with
    ''' IndCombust 0 returns 3 at once. Otherwise the result is 6 when no zone of the certificate
    ''' has the service, and 0 when at least one zone has it.
    ''' </summary>
    Private Function VettEnerg(ByVal bServ As Integer, ByRef cert As ClsCertificato) As Integer
        Dim dotAssente As Boolean = True
        For Each IndZ As Integer In cert.indZone
            Dim z As ClsZona = Prog.edif.zoneH(IndZ - 1)
            Select Case bServ
                Case 1
                    If z.BacsAssente = 0 Then dotAssente = False
                    ' A zone with IDimpAcs 0 still counts as having ACS if BacsAssente is 0, but
                    ' there is no plant to scan.
                    If z.IDimpAcs > 0 Then
                        For Each gen As ClsGeneratore In Prog.edif.impAcs(z.IDimpAcs - 1).generazione.generatori
                            If gen.IndCombust = 0 Then Return 3
                        Next
                    End If
                Case 3
                    ' For cooling, presence is decided only by the zone referencing a cooling
                    ' plant; there is no separate absence flag here.
                    If z.IDimpRaffr > 0 Then
                        dotAssente = False
                        For Each gen As ClsGeneratore In Prog.edif.impRaffr(z.IDimpRaffr - 1).generazione.generatori
                            If gen.IndCombust = 0 Then Return 3
                        Next
                    End If
                Case Else
                    If z.BriscAssente = 0 Then dotAssente = False
                    ' Heating can come from several plants per zone. maxImpRisc is indexed by
                    ' 0-based plant position, and every plant with a positive entry for this zone
                    ' is scanned.
                    For i = 0 To Prog.edif.impRisc.Count - 1
                        If z.maxImpRisc(i) > 0 Then
                            For Each gen As ClsGeneratore In Prog.edif.impRisc(i).generazione.generatori
                                If gen.IndCombust = 0 Then Return 3
                            Next
                        End If
                    Next
            End Select

        Next
        If dotAssente Then Return 6
        Return 0
    End Function

    ''' <summary>
    ''' Returns the photo at the given path as a Base64 string, or an empty string if it cannot be
    ''' loaded or converted. Any exception is swallowed, so a missing or invalid path yields an
    ''' empty FotoEdificio tag instead of aborting the export.
    ''' </summary>
    Private Function FotoEdificio(ByVal foto As String) As String
        Dim image As Image = Nothing
        Dim DatiFoto As String = ""

        Try
            image = Image.FromFile(foto)
            ' Initial bounds passed to RiduciFoto: 600 by 400, plus a third size parameter of 512.
            Dim LatoX As Double = 600
            Dim LatoY As Double = 400
            Dim DimBidone As Double = 512

            image = RiduciFoto(image, LatoX, LatoY, DimBidone)
            DatiFoto = ZenvozoGraf.ImageToBase64(image)
            ' The length limit applies to the Base64 text, not to the image bytes.
            Dim MaxDim As Integer = 256000

            If DatiFoto.Length > MaxDim Then

                ' Each pass scales all three bounds by 0.9. For example, the first retry uses 540,
                ' 360 and 460.8, and the second uses 486, 324 and 414.72. Each pass shrinks the
                ' previous reduced image, not the original file, and RiduciFoto disposes the image
                ' it replaces.
                While DatiFoto.Length > MaxDim
                    LatoX *= 0.9
                    LatoY *= 0.9
                    DimBidone *= 0.9

                    image = RiduciFoto(image, LatoX, LatoY, DimBidone)
                    DatiFoto = ZenvozoGraf.ImageToBase64(image)
                End While
            End If
        Catch ex As Exception

        Finally
            ' Only the last image is still owned here, because every earlier one was already
            ' disposed inside RiduciFoto.
            If image IsNot Nothing Then image.Dispose()
        End Try

        Return DatiFoto

    End Function
    ''' <summary>
    ''' RidFoto, releasing the image it was given when it returns another one. modXML's photo uses it too.
    ''' </summary>
    Friend Function RiduciFoto(ByVal img As Image, ByVal LatoX As Double, ByVal LatoY As Double, ByVal DimBidone As Double) As Image
        Dim rid As Image = ZenvozoGraf.RidFoto(img, LatoX, LatoY, DimBidone)
        ' Comparing references prevents disposing the image being returned when RidFoto hands back
        ' the same object unchanged.
        If rid IsNot img Then img.Dispose()
        Return rid
    End Function
    ''' <summary>
    ''' Writes the Certificato element. The order of the Tag calls is the element order in the file,
    ''' and the five section writers at the end must stay after the flat fields and before the
    ''' closing tag.
    ''' </summary>
    Private Sub TagCertificato(ByRef f As IO.StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<Certificato>")

        ' IDCertificato is always written as 0 here and in every nested block that repeats it.
        Tag(f, "IDCertificato", 0)
        Tag(f, "IDTipoRilascio", TipoCertER(cert.datiCert.tipoCert))
        Tag(f, "IDTipoInterventoEdilizio", cert.datiCert.IDtipoInterv)
        Tag(f, "CodiceCertificato", cert.datiCert.codAPE)

        ' CInt throws on a non-numeric or empty IDcatast, and the Catch then writes 0 instead.
        Try
            Tag(f, "IDCodiceCatastale", CInt(cert.datiCert.IDcatast))
        Catch
            Tag(f, "IDCodiceCatastale", 0)
        End Try

        Dim ProdACS As Integer = TipoProdACS(cert)
        If ProdACS <> 0 Then
            Tag(f, "IDTipologiaProduzioneACS", ProdACS)
        End If
        Tag(f, "Indirizzo", cert.datiCert.indirEdif)
        Tag(f, "NumeroCivico", cert.datiCert.nrCivico)
        Dim DestUso As Integer = DestUsoER(cert.DestUso)
        If DestUso > 0 Then Tag(f, "IDUnitaImmobiliare", DestUso)
        Tag(f, "Piano", cert.datiCert.pianoEdif)
        Tag(f, "Interno", cert.datiCert.internoEdif)
        Tag(f, "IDProprietaEdificio", cert.datiCert.TipoPropr)
        Tag(f, "CodiceEdificioScolastico", cert.datiCert.codEdifScol)
        ' Class indexes are shifted by 17 into the output code range. For example, indClasse 0
        ' gives 17. The same offset is used for IDClasseEnergeticaY and for the improvement
        ' classes.
        Tag(f, "IDClasseEnergetica", cert.indClasse + 17)
        Tag(f, "DataRilascio", FormatoData(cert.datiCert.DataEmiss))
        Tag(f, "IDTipoMetodologiaCalcolo", 3)
        Tag(f, "OrigineDati", cert.datiCert.OrigDati)
        Tag(f, "SistemaElaborazione", cert.datiCert.SistElab)
        Tag(f, "DataValidazioneSoftware", "2017-07-03T00:00:00Z")
        Tag(f, "ValidazioneSoftware", "CTI N.80")

        ' Decimal values are passed with a sixteen-place format string, so the fixed-precision
        ' numbers used throughout come from that argument.
        Tag(f, "Eptot", cert.EPtot, "0.0000000000000000")
        Tag(f, "Eptotlim", cert.EPtotRif, "0.0000000000000000")
        Tag(f, "FabbisognoEnergiaInvernale", cert.QPHtot, "0.0000000000000000")
        Tag(f, "FabbisognoEnergiaEstiva", cert.QPCtot, "0.0000000000000000")
        Tag(f, "FabbisognoEnergiaIlluminazione", cert.QPLtot, "0.0000000000000000")
        Tag(f, "FabbisognoEnergiaAcs", cert.QPWtot, "0.0000000000000000")
        Tag(f, "VolumeRiscaldato", cert.VolL, "0.0000000000000000")
        Tag(f, "SuperficieUtile", cert.AreaN, "0.0000000000000000")
        Tag(f, "SuperficieDisperdente", cert.SupL, "0.0000000000000000")
        Tag(f, "RapportoSv", cert.SV, "0.0000000000000000")
        '--------------------
        Dim DotServ As Integer
        With cert.datiCert.ProgArch
            Tag(f, "IDTitoloProgettistaArchitettonico", .IDtitolo)
            Tag(f, "NomeProgettistaArchitettonico", .Nome)
            Tag(f, "CognomeProgettistaArchitettonico", .Cognome)
            Tag(f, "AziendaProgettistaArchitettonico", .Azienda)
        End With
        With cert.datiCert.ProgElettr
            Tag(f, "IDTitoloProgettistaElettrico", .IDtitolo)
            Tag(f, "NomeProgettistaElettrico", .Nome)
            Tag(f, "CognomeProgettistaElettrico", .Cognome)
            Tag(f, "AziendaProgettistaElettrico", .Azienda)
        End With
        With cert.datiCert.ProgMecc
            Tag(f, "IDTitoloProgettistaMeccanico", .IDtitolo)
            Tag(f, "NomeProgettistaMeccanico", .Nome)
            Tag(f, "CognomeProgettistaMeccanico", .Cognome)
            Tag(f, "AziendaProgettistaMeccanico", .Azienda)
        End With
        With cert.datiCert.Direttore
            Tag(f, "IDTitoloDirettore", .IDtitolo)
            Tag(f, "NomeDirettore", .Nome)
            Tag(f, "CognomeDirettore", .Cognome)
            Tag(f, "Costruttore", .Azienda)
        End With
        Tag(f, "IDTitoloAbilitativo", cert.datiCert.IDtitoloAbil)
        Tag(f, "NumeroTitoloAbilitativo", cert.datiCert.NrTitoloAbil)
        ' An unset DateTime has year 1, so the date is written only when one has been entered.
        If cert.datiCert.DataTitoloAbil.Year > 1 Then Tag(f, "DataTitoloAbilitativo", FormatoData(cert.datiCert.DataTitoloAbil))
        Tag(f, "TipologiaEdilizia", StipoEdil(cert.datiCert.IDtipoEdil))
        Tag(f, "CaratteristicheEdilizie", cert.datiCert.CaratteristicheEdilizie)
        Tag(f, "DotazioneBacs", cert.datiCert.DotazioneBacs)
        Tag(f, "AltriDispositiviEnergetici", cert.datiCert.AltriDispositiviEnergetici)
        Tag(f, "CaratteristicheSistemaImpiantiInvernale", cert.datiCert.CaratteristicheSistemaImpiantiInvernale)
        Tag(f, "CaratteristicheSistemaImpiantiEstivo", cert.datiCert.CaratteristicheSistemaImpiantiEstivo)
        Tag(f, "CaratteristicheImpiantoAcs", cert.datiCert.CaratteristicheImpiantoAcs)
        Tag(f, "FonteCaratteristicheSistemaImpiantiInvernale", cert.datiCert.FonteCaratteristicheSistemaImpiantiInvernale)
        Tag(f, "FonteCaratteristicheSistemaImpiantiEstivo", cert.datiCert.FonteCaratteristicheSistemaImpiantiEstivo)
        Tag(f, "FonteCaratteristicheImpiantoAcs", cert.datiCert.FonteCaratteristicheImpiantoAcs)
        Tag(f, "CaratteristicheImpiantoIlluminazione", cert.datiCert.CaratteristicheImpiantoIlluminazione)
        '-------------------------------------------
        Tag(f, "TrasmittanzaInvolucro", cert.H1T, "0.0000000000000000")
        Tag(f, "TrasmittanzaCopertura", cert.Ucopert, "0.0000000000000000")
        Tag(f, "TrasmittanzaBasamento", cert.Ubasam, "0.0000000000000000")
        Tag(f, "TrasmittanzaInfissi", cert.Ufin, "0.0000000000000000")


        ' A service flag is 1 only when its primary need is positive and BservAnte marks the
        ' service. For example, QPHtot 0 gives 0 even if BservAnte(0) is 1. Index 3 of BservAnte
        ' is not used here; lighting reads index 4.
        DotServ = If(cert.QPHtot > 0 And cert.BservAnte(0) = 1, 1, 0)
        Tag(f, "fImpiantoTermicoClimatizzazioneInvernale", DotServ)
        DotServ = If(cert.QPCtot > 0 And cert.BservAnte(1) = 1, 1, 0)
        Tag(f, "fImpiantoTermicoClimatizzazioneEstiva", DotServ)
        DotServ = If(cert.QPWtot > 0 And cert.BservAnte(2) = 1, 1, 0)
        Tag(f, "fImpiantoTermicoProduzioneAcs", DotServ)
        DotServ = If(cert.QPLtot > 0 And cert.BservAnte(4) = 1, 1, 0)
        Tag(f, "fImpiantoIlluminazioneArtificiale", DotServ)

        Tag(f, "AnnoCostruzione", Prog.edif.Anno.ToString)
        Tag(f, "IDRifTipoAttestato", cert.datiCert.tipoOgg)

        Tag(f, "IDTipoOrigineDati", cert.datiCert.IDtipoOrigDati)
        Tag(f, "IDSoftwareDiCalcolo", 52)
        Tag(f, "IDTipologiaEdilizia", cert.datiCert.IDtipoEdilER)
        Tag(f, "IDCaratteristicheEdilizie", TipoCostrER(cert.datiCert.IDtipoCostr))

        Dim VettEner As Integer
        Dim IDvettoreGenerale As Integer
        ' The heating carrier seeds the general carrier. Cooling and ACS are then merged into it
        ' in that order.
        VettEner = VettEnerg(0, cert)
        Tag(f, "IDVettoreEnergeticoInvernale", VettEner)
        IDvettoreGenerale = VettEner
        VettEner = VettEnerg(3, cert)
        Tag(f, "IDVettoreEnergeticoEstivo", VettEner)
        ' Merge rule: a general value of 0 becomes 3 only if this service returned 3, and a
        ' general value of 6 takes this service's value, whatever it is. Any other value is kept.
        ' For example, heating 6, cooling 0 and ACS 3 give 0 after cooling and 3 after ACS.
        Select Case IDvettoreGenerale
            Case 0
                If VettEner = 3 Then
                    IDvettoreGenerale = 3
                End If
            Case 6
                IDvettoreGenerale = VettEner
        End Select
        VettEner = VettEnerg(1, cert)
        Tag(f, "IDVettoreEnergeticoAcs", VettEner)
        Select Case IDvettoreGenerale
            Case 0
                If VettEner = 3 Then
                    IDvettoreGenerale = 3
                End If
            Case 6
                IDvettoreGenerale = VettEner
        End Select
        Tag(f, "IDChiusureVerticaliOpache", cert.datiCert.IDchiusureVert)
        Tag(f, "IDChiusureCoperturaOpache", cert.datiCert.IDchiusureCopert)
        Tag(f, "IDChiusureBasamento", cert.datiCert.IDchiusureBasam)
        Tag(f, "IDChiusureTrasparenti", cert.datiCert.IDchiusureTrasp)
        If cert.datiCert.IDchiusureVert = 1 Then Tag(f, "AltroChiusureVerticaliOpache", cert.datiCert.AltroVert)
        If cert.datiCert.IDchiusureCopert = 1 Then Tag(f, "AltroChiusureCoperturaOpache", cert.datiCert.AltroCopert)
        If cert.datiCert.IDchiusureBasam = 1 Then Tag(f, "AltroChiusureBasamento", cert.datiCert.AltroBasam)
        If cert.datiCert.IDchiusureTrasp = 1 Then Tag(f, "AltroChiusureTrasparenti", cert.datiCert.AltroTrasp)
        Tag(f, "Annotazioni", cert.datiCert.note)

        ' Bresid 1 gives use code 1 and Bresid 0 gives 2.
        Tag(f, "IDDestinazioneUso", 2 - cert.Bresid)
        Tag(f, "NumeroUnitaImmobiliari", cert.datiCert.nrApp)
        ' As with the cadastral code, a postal code that CInt cannot convert is written as 0.
        Try
            Tag(f, "Cap", CInt(cert.datiCert.capEdif))
        Catch ex As Exception
            Tag(f, "Cap", 0)
        End Try

        Tag(f, "FotoEdificio", FotoEdificio(cert.datiCert.foto))

        ' Runs right before AreaRaffr and VolRaffr are read, so these tags depend on this call
        ' staying ahead of them.
        cert.CalcAreaRaffr()
        Tag(f, "SuperficieUtileRaffrescata", cert.AreaRaffr, "0.0000000000000000")
        Tag(f, "VolumeLordoRaffrescato", cert.VolRaffr, "0.0000000000000000")
        Tag(f, "CoordinateEdificio_Lat", Prog.Clima.Lat, "0.0000000000000000")
        Tag(f, "CoordinateEdificio_Long", Prog.Clima.Longitudine, "0.0000000000000000")

        Tag(f, "EPHndlimite", cert.EPHndRif, "0.0000000000000000")
        Tag(f, "YIE", cert.Yie, "0.0000000000000000")
        Tag(f, "ASolest", cert.AsolEst, "0.0000000000000000")
        ' PV export is counted in full, while the ElettrRes export is shared by this certificate's
        ' share of the building's primary energy. For example, 100 + 50 × 200 / 400 = 125.
        Tag(f, "EnergiaEsportata", Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot * cert.QPtot / Prog.edif.QPtot, "0.0000000000000000")
        Tag(f, "IDVettoreEnergeticoGenerale", IDvettoreGenerale)
        Tag(f, "IDClasseEnergeticaY", cert.indClasseRif + 17)
        Tag(f, "MiglioramentoPrestazioneEnergetica", cert.datiCert.Miglioramento)

        Tag(f, "fSopralluogo", CInt(cert.datiCert.bSoprall))
        Tag(f, "DataSopralluogo", FormatoData(cert.datiCert.dataSoprall))
        Tag(f, "fEdificioPrivoImpianto", CInt(cert.BriscAssente))
        Tag(f, "IDClassePrestazionaleInvernale", cert.indHnd + 6)
        Tag(f, "IDClassePrestazionaleEstiva", cert.indCnd + 6)
        Tag(f, "fEdificioPrivoImpiantoAcs", CInt(cert.BacsAssente))
        Tag(f, "SuperficieUtileCalpestabile", cert.AreaN, "0.0000000000000000")
        Tag(f, "SuperficieUtileClimatizzata", cert.AreaN, "0.0000000000000000")
        ' The guard keeps a zero AreaN from producing a division by zero, and the tag is then
        ' omitted.
        If cert.AreaN > 0 Then Tag(f, "RapportoAS", cert.AsolEst / cert.AreaN, "0.0000000000000000")
        Tag(f, "Eptotrinn", cert.EPTren, "0.0000000000000000")
        Tag(f, "IndiceEmissioneCO2", cert.CO2, "0.0000000000000000")
        Tag(f, "EptotNc", cert.EPnrenRif, "0.0000000000000000")
        'Aggiunta rev.4.0
        TagDatoCatastale(f, cert)
        TagInterventoMigliorativo(f, cert)
        TagProprietari(f, cert)
        TagInterventoMigliorativoTotale(f, cert)
        TagSistemaEdificioImpianto(f, cert)
        f.WriteLine("</Certificato>")
    End Sub
    ''' <summary>
    ''' Emits one SistemaEdificioImpianto block per plant, numbering them 1, 2, 3 and so on across
    ''' all kinds. The order is heating plants, cooling plants, ACS plants, then the ventilation,
    ''' lighting and transport plants, then each PV array. The value passed as SupM is the share of
    ''' the certificate's Sup covered by the zones that plant serves.
    ''' </summary>
    Private Sub TagSistemaEdificioImpianto(f As IO.StreamWriter, cert As ClsCertificato)
        Dim IDsist As Integer = 0
        For i = 1 To Prog.edif.impRisc.Count
            Dim supM As Double = 0
            For Each IndZ As Integer In cert.indZone
                ' A heating plant serves a zone when that zone's maxImpRisc entry for it is
                ' positive. For example, zones of AreaN 60 and 40 with Sup 100, where only the
                ' first zone uses plant 1, give 0.6.
                If Prog.edif.zoneH(IndZ - 1).maxImpRisc(i - 1) > 0 Then
                    supM += Prog.edif.zoneH(IndZ - 1).AreaN
                End If
            Next
            supM /= cert.Sup
            ' Plants that serve none of the certificate's zones get no block and use no ID.
            If supM > 0 Then
                IDsist += 1
                TagSistemaEdificioImpianto(f, cert, 0, i, IDsist, supM)
            End If
        Next

        For i = 1 To Prog.edif.impRaffr.Count
            Dim supM As Double = 0
            For Each IndZ As Integer In cert.indZone
                ' Cooling and ACS plants are matched through the zone's single 1-based plant
                ' reference rather than through an array.
                If Prog.edif.zoneH(IndZ - 1).IDimpRaffr = i Then
                    supM += Prog.edif.zoneH(IndZ - 1).AreaN
                End If
            Next
            supM /= cert.Sup
            If supM > 0 Then
                IDsist += 1
                TagSistemaEdificioImpianto(f, cert, 3, i, IDsist, supM)
            End If
        Next

        For i = 1 To Prog.edif.impAcs.Count
            Dim supM As Double = 0
            For Each IndZ As Integer In cert.indZone
                If Prog.edif.zoneH(IndZ - 1).IDimpAcs = i Then
                    supM += Prog.edif.zoneH(IndZ - 1).AreaN
                End If
            Next
            supM /= cert.Sup
            If supM > 0 Then
                IDsist += 1
                TagSistemaEdificioImpianto(f, cert, 1, i, IDsist, supM)
            End If
        Next
        ' The three single plants are always written with IDimp 0 and a full share of 1, whether
        ' or not they are used.
        IDsist += 1
        TagSistemaEdificioImpianto(f, cert, 4, 0, IDsist, 1)
        IDsist += 1
        TagSistemaEdificioImpianto(f, cert, 5, 0, IDsist, 1)
        IDsist += 1
        TagSistemaEdificioImpianto(f, cert, 6, 0, IDsist, 1)
        ' PV arrays get no share value and are written by their own writer.
        For i = 1 To Prog.edif.Fotovolt.Count
            IDsist += 1
            TagSistemaEdificioImpiantoFV(f, cert, i, IDsist)
        Next

    End Sub
    ''' <summary>
    ''' Maps a plant's service to the output service type: 0 gives 1, 1 gives 3, 2 gives 4, 3 gives
    ''' 2 and 4 to 6 give 8 to 10. Other values give 0.
    ''' </summary>
    Private Function TipoServER(ByRef imp As ClsImpianto) As Integer
        Dim tserv As Integer = 0
        Select Case imp.Bservizio
            Case 0
                tserv = 1
            Case 1
                tserv = 3
                ' For ACS, a generator with CatGen 0 returns 4 immediately, so this result also
                ' bypasses the solar-thermal check below.
                For Each gen As ClsGeneratore In imp.generazione.generatori
                    If gen.CatGen = 0 Then
                        Return 4
                    End If
                Next
            Case 2
                tserv = 4
            Case 3
                tserv = 2
            Case 4 To 6
                tserv = imp.Bservizio + 4
        End Select

        ' For heating, ACS and service 2, any solar-thermal generator overrides the result with
        ' 12. For example, a heating plant with a boiler and a solar panel gives 12, not 1.
        If imp.Bservizio < 3 Then
            For Each gen As ClsGeneratore In imp.generazione.generatori
                If gen.CatGen = ClsGeneratore.EnumCatGen.SolTerm Then
                    Return 12
                End If
            Next
        End If
        Return tserv
    End Function
    ''' <summary>
    ''' Derives the generation system code from the first generator's category. It returns 0 when
    ''' the plant has no generators, and the caller then omits both generation tags.
    ''' </summary>
    Private Function IDsistGen(ByRef imp As ClsImpianto) As Integer
        If Not imp.generazione.generatori.Any Then Return 0
        Dim IDs As Integer = 0

        Select Case imp.Bservizio
            Case 0
                Select Case imp.generazione.generatori(0).CatGen
                    Case ClsGeneratore.EnumCatGen.caldaia
                        IDs = 19
                    Case ClsGeneratore.EnumCatGen.PompaCalore
                        ' For heat pumps the code depends on the generator mix: a boiler as second
                        ' generator gives 22, a first generator with TipoGen 2 gives 21, and
                        ' anything else gives 20.
                        If imp.generazione.generatori.Count > 1 AndAlso imp.generazione.generatori(1).CatGen = ClsGeneratore.EnumCatGen.caldaia Then
                            IDs = 22
                        ElseIf imp.generazione.generatori(0).TipoGen = 2 Then
                            IDs = 21
                        Else
                            IDs = 20
                        End If
                    Case ClsGeneratore.EnumCatGen.cogeneratore
                        IDs = 25
                    Case ClsGeneratore.EnumCatGen.Telerisc
                        IDs = 24
                    Case ClsGeneratore.EnumCatGen.EmissDir
                        IDs = 23
                    Case Else
                        IDs = 1
                End Select
            Case 1
                Select Case imp.generazione.generatori(0).CatGen
                    Case ClsGeneratore.EnumCatGen.Generic
                        ' A Generic ACS generator refers to a heating generator through IndImpH
                        ' and IndGenH, which are both 1-based. The code is taken from that
                        ' generator's category, shifted into the ACS code range.
                        With Prog.edif.impRisc(imp.generazione.generatori(0).IndImpH - 1)
                            Select Case .generazione.generatori(imp.generazione.generatori(0).IndGenH - 1).CatGen
                                Case ClsGeneratore.EnumCatGen.caldaia
                                    IDs = 36
                                Case ClsGeneratore.EnumCatGen.PompaCalore
                                    ' Inside this With block, the heat-pump test reads the first
                                    ' two generators of the referenced heating plant.
                                    If .generazione.generatori.Count > 1 AndAlso .generazione.generatori(1).CatGen = ClsGeneratore.EnumCatGen.caldaia Then
                                        IDs = 39
                                    ElseIf .generazione.generatori(0).TipoGen = 2 Then
                                        IDs = 38
                                    Else
                                        IDs = 37
                                    End If
                                Case ClsGeneratore.EnumCatGen.cogeneratore
                                    IDs = 41
                                Case ClsGeneratore.EnumCatGen.Telerisc
                                    IDs = 40
                                Case Else
                                    IDs = 1
                            End Select
                        End With
                    Case ClsGeneratore.EnumCatGen.caldaia
                        IDs = 29
                    Case ClsGeneratore.EnumCatGen.PompaCalore
                        If imp.generazione.generatori.Count > 1 AndAlso imp.generazione.generatori(1).CatGen = ClsGeneratore.EnumCatGen.caldaia Then
                            IDs = 32
                        ElseIf imp.generazione.generatori(0).TipoGen = 2 Then
                            IDs = 31
                        Else
                            IDs = 30
                        End If
                    Case ClsGeneratore.EnumCatGen.cogeneratore
                        IDs = 34
                    Case ClsGeneratore.EnumCatGen.Telerisc
                        IDs = 33
                    Case ClsGeneratore.EnumCatGen.ScaldaAcqua
                        IDs = 35
                    Case Else
                        IDs = 1
                End Select
            Case 3
                IDs = 26
            Case Else
                IDs = 1
        End Select
        Return IDs
    End Function
    ''' <summary>
    ''' Maps the emission category to an output code. Cooling (bServ 3) uses IDcat 1 to 6 only. For
    ''' other services, IDcat 1 and 5 also depend on bTipo 1 to 3. For example, IDcat 5 with bTipo 2
    ''' gives 22. Unmatched combinations return 0 and the caller writes no emission tag.
    ''' </summary>
    Private Function IDsistEmiss(ByVal bServ As Integer, ByVal IDcat As Integer, ByVal bTipo As Integer) As Integer

        If bServ = 3 Then
            Select Case IDcat
                Case 1
                    Return 35
                Case 2
                    Return 48
                Case 3
                    Return 52
                Case 4
                    Return 44
                Case 5
                    Return 40
                Case 6
                    Return 42
            End Select
        Else
            Select Case IDcat
                Case 1
                    Select Case bTipo
                        Case 1
                            Return 1
                        Case 2
                            Return 13
                        Case 3
                            Return 14
                    End Select
                Case 2
                    Return 15
                Case 3
                    Return 16
                Case 4
                    Return 24
                Case 5
                    Select Case bTipo
                        Case 1
                            Return 20
                        Case 2
                            Return 22
                        Case 3
                            Return 23
                    End Select
                Case 6
                    Return 19
            End Select
        End If

        Return 0
    End Function
    ''' <summary>
    ''' Writes one plant block. Bserv selects both the plant list and the certificate fields that
    ''' are read, so the same value must be used by the caller and in both Select statements.
    ''' </summary>
    Private Sub TagSistemaEdificioImpianto(f As IO.StreamWriter, cert As ClsCertificato, Bserv As Byte, IDimp As Integer, IDsist As Integer, SupM As Double)
        ' The new ClsImpianto is kept only for a Bserv value missing from the Select below; every
        ' listed value replaces it with the building's plant.
        Dim imp As New ClsImpianto(Bserv)

        Select Case Bserv
            Case 0
                imp = Prog.edif.impRisc(IDimp - 1)
            Case 1
                imp = Prog.edif.impAcs(IDimp - 1)
            Case 3
                imp = Prog.edif.impRaffr(IDimp - 1)
            Case 4
                imp = Prog.edif.impVent
            Case 5
                imp = Prog.edif.impIll
            Case 6
                imp = Prog.edif.impTrasp
        End Select
        f.WriteLine("<SistemaEdificioImpianto>")

        Tag(f, "IDSistemaEdificioImpianto", IDsist)
        Tag(f, "IDCertificato", 0)

        Tag(f, "IDTipoServizio", TipoServER(imp))
        Tag(f, "DescrizioneImpianto", imp.descr)

        ' Year, generation, power and efficiency tags appear only when the plant has at least one
        ' generator, and all of them describe generator 0.
        If imp.generazione.generatori.Count > 0 Then
            Tag(f, "AnnoInstallazione", imp.generazione.generatori(0).Anno)
            Dim IDsistGenerazione As Integer = IDsistGen(imp)
            If IDsistGenerazione > 0 Then
                Tag(f, "IDSistemaDiGenerazione", IDsistGenerazione)
                Tag(f, "AltroSistemaDiGenerazione", SnomeGen(imp.generazione.generatori(0).CatGen))
            End If
            Tag(f, "Potenza", imp.PhiPn, "0.0000000000000000")
            Tag(f, "Rendimento", imp.EtaGlTot, "0.0000000000000000")
            ' The cast to ClsPompa is made only for heat-pump generators, so such generators must
            ' be instances of that class.
            If imp.generazione.generatori(0).CatGen = ClsGeneratore.EnumCatGen.PompaCalore Then Tag(f, "Cop", CType(imp.generazione.generatori(0), ClsPompa).COPm, "0.0000000000000000")
        End If

        Dim QNDimp As Double = 0
        Dim CO2 As Double = 0
        Dim EtaGl As Double = 0
        Dim EPren As Double = 0
        Dim EPnren As Double = 0
        ' Ventilation, lighting and transport have no useful-energy or efficiency value here, so
        ' those tags keep the default 0.
        Select Case Bserv

            Case 0
                QNDimp = cert.QHndimp
                CO2 = cert.CO2h
                EtaGl = cert.EtaHgl
                EPren = cert.EPHren
                EPnren = cert.EPHnren
            Case 1
                QNDimp = cert.QWnd
                CO2 = cert.CO2w
                EtaGl = cert.EtaWgl
                EPren = cert.EPWren
                EPnren = cert.EPWnren
            Case 3
                QNDimp = cert.QCndimp
                CO2 = cert.CO2c
                EtaGl = cert.EtaCgl
                EPren = cert.EPCren
                EPnren = cert.EPCnren
            Case 4
                CO2 = cert.CO2v
                EPren = cert.EPVren
                EPnren = cert.EPVnren
            Case 5
                CO2 = cert.CO2l
                EPren = cert.EPLren
                EPnren = cert.EPLnren
            Case 6
                CO2 = cert.CO2t
                EPren = cert.EPTren
                EPnren = cert.EPTnren
        End Select

        Tag(f, "EnergiaTermicaUtile", QNDimp, "0.0000000000000000")
        Tag(f, "SuperficieUtile", cert.Sup, "0.0000000000000000")
        Tag(f, "SuperficieUtileMedia", SupM, "0.0000000000000000")
        Tag(f, "IndiceEmissioneCO2", CO2, "0.0000000000000000")

        Dim IDser As Integer
        If Bserv = 0 Then

            ' Simplified distribution with TipoImp 1 to 4 gives codes 16 to 19, other simplified
            ' types give 1, and the analytic calculation gives 1 plus a descriptive text.
            If imp.distrUtenza.BcalcSempl = 1 Then
                If imp.distrUtenza.TipoImp > 0 And imp.distrUtenza.TipoImp <= 4 Then
                    'distribuzione con resistenze termiche
                    Tag(f, "IDSistemaDiDistribuzione", imp.distrUtenza.TipoImp + 15)
                Else
                    Tag(f, "IDSistemaDiDistribuzione", 1)
                End If
            Else
                Tag(f, "IDSistemaDiDistribuzione", 1)
                Tag(f, "AltroSistemaDiDistribuzione", "Calcolo analitico delle perdite di distribuzione")
            End If
            ' Only the first regulation and the first emission entries are exported. Heating
            ' offsets the regulation ID by 12 and cooling by 18.
            Tag(f, "IDSistemaDiRegolazione", imp.regol(0).IDreg + 12)
            IDser = IDsistEmiss(0, imp.emiss(0).IDcat, imp.emiss(0).Btipo)
            If IDser <> 0 Then
                Tag(f, "IDSistemaDiEmissione", IDser)
                ' Emission code 1 is the only one that also gets a free-text description.
                If IDser = 1 Then
                    Tag(f, "AltroSistemaDiEmissione", "Radiatori su parete esterna non isolata")
                End If
            End If
        End If
        If Bserv = 3 Then
            Tag(f, "IDSistemaDiRegolazione", imp.regol(0).IDreg + 18)
            IDser = IDsistEmiss(3, imp.emiss(0).IDcat, 0)
            If IDser <> 0 Then
                Tag(f, "IDSistemaDiEmissione", IDser)
                If IDser = 1 Then
                    Tag(f, "AltroSistemaDiEmissione", "")
                End If
            End If
        End If

        Tag(f, "EfficienzaMediaStagionale", EtaGl, "0.0000000000000000")
        Tag(f, "IndiceEpren", EPren, "0.0000000000000000")
        Tag(f, "IndiceEpnren", EPnren, "0.0000000000000000")

        ' Recalculates the plant's electric totals before QelTot and QelFVtot are read below, so
        ' the grid and PV blocks depend on this call coming first.
        imp.CalcQpCO2elRen()

        Dim NrCert As Integer
        ' A non-numeric codAPE makes CInt throw, and 0 is used instead.
        Try
            NrCert = CInt(cert.datiCert.codAPE)
        Catch ex As Exception
            NrCert = 0
        End Try

        ' Source blocks are numbered from 1 within each plant: one per generator, then one for
        ' grid electricity if some is still drawn after PV, then one for PV if the plant is linked
        ' to an array.
        Dim IDfonte As Integer = 0
        For Each gen As ClsGeneratore In imp.generazione.generatori
            IDfonte += 1
            TagFontiEnergeticheUtilizzate(f, gen, IDfonte, IDsist, NrCert)
        Next
        If imp.QelTot - imp.QelFVtot > 0 Then
            IDfonte += 1
            TagFontiEnergeticheUtilizzateEl(f, imp, IDfonte, IDsist, NrCert)
        End If
        If imp.IDimpFV > 0 Then
            IDfonte += 1
            TagFontiEnergeticheUtilizzateFV(f, imp, IDfonte, IDsist, NrCert)
        End If
        f.WriteLine("</SistemaEdificioImpianto>")
    End Sub
    ''' <summary>
    ''' Writes a PV array as its own system block with fixed service type 11, a generic generation
    ''' code with the text Fotovoltaico, and CO2 0. It carries production, self-consumption and
    ''' export figures instead of energy sources.
    ''' </summary>
    Private Sub TagSistemaEdificioImpiantoFV(f As IO.StreamWriter, cert As ClsCertificato, IDimp As Integer, IDsist As Integer)

        Dim imp As ClsFotovolt = Prog.edif.Fotovolt(IDimp - 1)

        f.WriteLine("<SistemaEdificioImpianto>")
        Tag(f, "IDSistemaEdificioImpianto", IDsist)
        Tag(f, "IDCertificato", 0)

        Tag(f, "IDTipoServizio", 11)
        Tag(f, "DescrizioneImpianto", imp.descr)

        Tag(f, "AnnoInstallazione", imp.Anno)
        Tag(f, "IDSistemaDiGenerazione", 1)
        Tag(f, "AltroSistemaDiGenerazione", "Fotovoltaico")
        Tag(f, "Potenza", imp.Wpv, "0.0000000000000000")
        Tag(f, "EnergiaTermicaUtile", imp.Elettr.QndElTot, "0.0000000000000000")

        Tag(f, "IndiceEmissioneCO2", 0)

        Tag(f, "SuperficieCaptante", imp.Area, "0.0000000000000000")
        Tag(f, "EnergiaProdotta", imp.Elettr.Qprodtot, "0.0000000000000000")
        Tag(f, "EnergiaAutoconsumata", imp.Elettr.Qusedtot, "0.0000000000000000")
        Tag(f, "EnergiaEsportata", imp.Elettr.QexpTot, "0.0000000000000000")

        f.WriteLine("</SistemaEdificioImpianto>")
    End Sub
    ''' <summary>
    ''' Maps a generator to a fuel source code according to its service, heating (0), ACS (1) or
    ''' cooling (3). For example, heating IndCombust 1 gives 3, 4 gives 6 and 7 gives 8, while ACS
    ''' IndCombust 1 gives 24. Fuel index 8 gives 1 in every branch, which makes the caller add the
    ''' RSU text. Anything unmatched returns 0 and the type tag is skipped.
    ''' </summary>
    Private Function TipoFonte(gen As ClsGeneratore) As Integer

        Select Case gen.Bservizio
            Case 0
                If gen.CatGen = ClsGeneratore.EnumCatGen.SolTerm Then
                    'F.E. utilizzate in pompe di calore aria-acqua
                    Return 11
                Else
                    Select Case gen.IndCombust
                        Case 0 To 2
                            Return gen.IndCombust + 2
                        Case 3 To 4
                            Return 6
                        Case 5
                            Return 5
                        Case 6 To 7
                            Return gen.IndCombust + 1
                        Case 8
                            Return 1
                        Case 9
                            'Teleriscaldamento
                            Return 14
                    End Select
                End If
            Case 1
                If gen.CatGen = ClsGeneratore.EnumCatGen.SolTerm Then
                    'F.E. utilizzate in pompe di calore aria-acqua
                    Return 32
                ElseIf gen.CatGen = 0 Then
                    'scambiatore istantaneo
                    Try
                        ' An ACS generator with CatGen 0 takes its fuel from the heating generator
                        ' it refers to. Any failure of that lookup, such as a reference outside
                        ' the lists, is caught and gives 0.
                        Dim genRisc As ClsGeneratore = Prog.edif.impRisc(gen.IndImpH - 1).generazione.generatori(gen.IndGenH - 1)
                        If genRisc.CatGen = ClsGeneratore.EnumCatGen.SolTerm Then
                            'F.E. utilizzate in pompe di calore aria-acqua
                            Return 45
                        Else
                            Select Case genRisc.IndCombust
                                Case 0 To 2
                                    Return genRisc.IndCombust + 36
                                Case 3 To 4
                                    Return 40
                                Case 5
                                    Return 39
                                Case 6 To 7
                                    Return genRisc.IndCombust + 35
                                Case 8
                                    Return 1
                                Case 9
                                    'Teleriscaldamento
                                    Return 48
                            End Select
                        End If
                    Catch ex As Exception
                        Return 0
                    End Try
                Else
                    Select Case gen.IndCombust
                        Case 0 To 2
                            Return gen.IndCombust + 23
                        Case 3 To 4
                            Return 27
                        Case 5
                            Return 26
                        Case 6 To 7
                            Return gen.IndCombust + 22
                        Case 8
                            Return 1
                        Case 9
                            'Teleriscaldamento
                            Return 35
                    End Select
                End If
            Case 3
                Select Case gen.IndCombust
                    Case 0 To 2
                        ' For cooling, only fuels 0 to 2, 8 and 10 have codes; every other fuel
                        ' ends at the final return 0.
                        Return gen.IndCombust + 15
                    Case 8
                        Return 1
                    Case 10
                        Return 22
                End Select
        End Select


        Return 0
    End Function
    ''' <summary>
    ''' Writes PV electricity used by a plant as fully renewable, with a primary factor of 1, no
    ''' non-renewable part and no CO2. For example, QelFVtot 30 gives 30 renewable and 30 total. The
    ''' source code depends on the plant's service; service 2 and any unlisted service leave it at
    ''' 0.
    ''' </summary>
    Private Sub TagFontiEnergeticheUtilizzateFV(f As IO.StreamWriter, imp As ClsImpianto, IDfonte As Integer, IDsist As Integer, IDcert As Integer)

        f.WriteLine("<FontiEnergeticheUtilizzate>")
        Tag(f, "IDFontiEnergeticheUtilizzate", IDfonte)
        Tag(f, "IDSistemaEdificioImpianto", IDsist)
        Dim IDfonteER As Integer
        Select Case imp.Bservizio
            Case 0
                IDfonteER = 10
            Case 1
                IDfonteER = 18
            Case 3
                IDfonteER = 31
            Case 4
                IDfonteER = 92
            Case 5
                IDfonteER = 96
            Case 6
                IDfonteER = 100
        End Select
        Tag(f, "IDTipoFonteEnergetica", IDfonteER)

        Tag(f, "EnergiaTermicaUtile", imp.QelFVtot, "0.0000000000000000")
        Tag(f, "EnergiaPrimariaRen", imp.QelFVtot, "0.0000000000000000")
        Tag(f, "EnergiaPrimariaRnen", 0)
        Tag(f, "EnergiaPrimariaTotale", imp.QelFVtot, "0.0000000000000000")
        Tag(f, "FattoreConversioneEnergiaPrimariaRen", 1)
        Tag(f, "FattoreConversioneEnergiaPrimariaRnen", 0)
        Tag(f, "FattoreConversioneEnergiaPrimariaTotale", 1)
        Tag(f, "FattoreConversioneVettore", 1)
        Tag(f, "QuantitaAnnuaConsumata", imp.QelFVtot, "0.0000000000000000")
        Tag(f, "FattoreConversioneCO2", 0)
        Tag(f, "EmissioniCO2", 0)

        Tag(f, "IDCertificato", 0)
        f.WriteLine("</FontiEnergeticheUtilizzate>")
    End Sub
    ''' <summary>
    ''' Renewable and non-renewable primary energy both use net grid energy (QelTot − QelFVtot).
    ''' Example: QelTot 100, QelFVtot 30, fPr 0.5, fPnr 2 gives Ren 35, Rnen 140,
    ''' total 175, and CO2 70 × 460 = 32200.
    ''' </summary>
    Private Sub TagFontiEnergeticheUtilizzateEl(f As IO.StreamWriter, imp As ClsImpianto, IDfonte As Integer, IDsist As Integer, IDcert As Integer)

        f.WriteLine("<FontiEnergeticheUtilizzate>")
        Tag(f, "IDFontiEnergeticheUtilizzate", IDfonte)
        Tag(f, "IDSistemaEdificioImpianto", IDsist)
        Dim IDfonteER As Integer
        ' Grid electricity gets a separate source code for each service. Unlisted services, such
        ' as 2, keep the default 0.
        Select Case imp.Bservizio
            Case 0
                IDfonteER = 2
            Case 1
                IDfonteER = 15
            Case 3
                IDfonteER = 23
            Case 4
                IDfonteER = 91
            Case 5
                IDfonteER = 95
            Case 6
                IDfonteER = 99
        End Select
        Tag(f, "IDTipoFonteEnergetica", IDfonteER)

        Tag(f, "EnergiaTermicaUtile", imp.QelTot - imp.QelFVtot, "0.0000000000000000")
        Tag(f, "EnergiaPrimariaRen", (imp.QelTot - imp.QelFVtot) * fPr(0), "0.0000000000000000")
        Tag(f, "EnergiaPrimariaRnen", (imp.QelTot - imp.QelFVtot) * fPnr(0), "0.0000000000000000")
        Tag(f, "EnergiaPrimariaTotale", (imp.QelTot - imp.QelFVtot) * fPr(0) + (imp.QelTot - imp.QelFVtot) * fPnr(0), "0.0000000000000000")
        Tag(f, "FattoreConversioneEnergiaPrimariaRen", fPr(0), "0.0000000000000000")
        Tag(f, "FattoreConversioneEnergiaPrimariaRnen", fPnr(0), "0.0000000000000000")
        Tag(f, "FattoreConversioneEnergiaPrimariaTotale", fPr(0) + fPnr(0), "0.0000000000000000")
        ' The carrier factor is written equal to the total primary factor, fPr(0) + fPnr(0).
        Tag(f, "FattoreConversioneVettore", fPr(0) + fPnr(0), "0.0000000000000000")
        Tag(f, "QuantitaAnnuaConsumata", imp.QelTot - imp.QelFVtot, "0.0000000000000000")
        Tag(f, "FattoreConversioneCO2", 460)
        Tag(f, "EmissioniCO2", 460 * (imp.QelTot - imp.QelFVtot), "0.0000000000000000")

        Tag(f, "IDCertificato", 0)
        f.WriteLine("</FontiEnergeticheUtilizzate>")
    End Sub
    ''' <summary>
    ''' Copies a generator's computed energy totals into a source block. Total primary energy and
    ''' the total factor are the sums of the renewable and non-renewable parts. For example,
    ''' QpRenTot 20 and QpNrenTot 80 give 100.
    ''' </summary>
    Private Sub TagFontiEnergeticheUtilizzate(f As IO.StreamWriter, gen As ClsGeneratore, IDfonte As Integer, IDsist As Integer, IDcert As Integer)

        f.WriteLine("<FontiEnergeticheUtilizzate>")
        Tag(f, "IDFontiEnergeticheUtilizzate", IDfonte)
        Tag(f, "IDSistemaEdificioImpianto", IDsist)
        Dim IDfonteER As Integer = TipoFonte(gen)
        If IDfonteER > 0 Then
            Tag(f, "IDTipoFonteEnergetica", IDfonteER)
            If IDfonteER = 1 Then
                Tag(f, "AltroFonteEnergeticaUtilizzata", "RSU")
            End If
        End If
        Tag(f, "EnergiaTermicaUtile", gen.QoutTot, "0.0000000000000000")
        Tag(f, "EnergiaPrimariaRen", gen.QpRenTot, "0.0000000000000000")
        Tag(f, "EnergiaPrimariaRnen", gen.QpNrenTot, "0.0000000000000000")
        Tag(f, "EnergiaPrimariaTotale", gen.QpRenTot + gen.QpNrenTot, "0.0000000000000000")
        Tag(f, "FattoreConversioneEnergiaPrimariaRen", gen.FpRen, "0.0000000000000000")
        Tag(f, "FattoreConversioneEnergiaPrimariaRnen", gen.FpNren, "0.0000000000000000")
        Tag(f, "FattoreConversioneEnergiaPrimariaTotale", gen.FpRen + gen.FpNren, "0.0000000000000000")
        Tag(f, "FattoreConversioneVettore", gen.FpRen + gen.FpNren, "0.0000000000000000")
        Tag(f, "QuantitaAnnuaConsumata", gen.UsoCombust, "0.0000000000000000")
        Tag(f, "FattoreConversioneCO2", gen.Kco2, "0.0000000000000000")
        Tag(f, "EmissioniCO2", gen.CO2tot, "0.0000000000000000")

        Tag(f, "IDCertificato", 0)
        f.WriteLine("</FontiEnergeticheUtilizzate>")
    End Sub
    ''' <summary>
    ''' Writes one Proprietari block per owner, numbered from 1 in list order; an empty list writes
    ''' nothing. Every owner gets the certificate-level TipoPropr, not a value of their own.
    ''' </summary>
    Private Sub TagProprietari(f As IO.StreamWriter, cert As ClsCertificato)
        Dim NrProp As Integer = 0
        For Each prop As ClsPersona In cert.datiCert.Proprietari
            NrProp += 1
            f.WriteLine("<Proprietari>")
            Tag(f, "IDProprietario", NrProp)
            Tag(f, "IDCertificato", 0)
            Tag(f, "IDTipoProprietario", cert.datiCert.TipoPropr)
            Tag(f, "Nome", prop.Nome)
            Tag(f, "Cognome", prop.Cognome)
            Tag(f, "CodiceFiscale", prop.CodiceFiscale)
            Tag(f, "NomeAzienda", prop.Azienda)
            Tag(f, "IDRagioneSociale", prop.IDRagioneSociale)
            Tag(f, "PartitaIva", prop.PartitaIva)
            f.WriteLine("</Proprietari>")
        Next
    End Sub
    ''' <summary>
    ''' Always writes six blocks from racc(1) to racc(6), so racc must hold those indexes. The type
    ''' codes run from 12 to 17, and each target class goes through CalcIndClasse with the same +17
    ''' offset as the certificate class.
    ''' </summary>
    Private Sub TagInterventoMigliorativo(f As IO.StreamWriter, cert As ClsCertificato)
        For i = 1 To 6
            With cert.datiCert.racc(i)
                f.WriteLine("<InterventoMigliorativo>")
                Tag(f, "IDInterventoMigliorativo", i)
                Tag(f, "IDTipoInterventoMigliorativo", i + 11)
                Tag(f, "AnniStimaRitorno", .anni.ToString)
                Tag(f, "fRistrutturazioneImportante", CInt(.bRistrutt))
                Tag(f, "IndiceEpRaggiungibile", .EP, "0.0000000000000000")
                Tag(f, "IDClasseEnergeticaRaggiungibile", CalcIndClasse(.classe) + 17)
                Tag(f, "DescrizioneInterventoMigliorativo", .intervento)
                f.WriteLine("</InterventoMigliorativo>")
            End With
        Next
    End Sub

    ''' <summary>
    ''' Writes the single overall improvement block from raccTot, with the target EP and class
    ''' computed as for the individual measures.
    ''' </summary>
    Private Sub TagInterventoMigliorativoTotale(f As IO.StreamWriter, cert As ClsCertificato)
        With cert.datiCert.raccTot
            f.WriteLine("<InterventoMigliorativoTotale>")
            Tag(f, "IDCertificato", 0)
            Tag(f, "IndiceEpRaggiungibileTotale", .EP, "0.0000000000000000")
            Tag(f, "IDClasseEnergeticaRaggiungibileTotale", CalcIndClasse(.classe) + 17)
            f.WriteLine("</InterventoMigliorativoTotale>")
        End With
    End Sub
    ''' <summary>
    ''' Writes a fixed block containing only technician ID 1; no certificate data is read.
    ''' </summary>
    Private Sub TagTecnicoQualificato(f As IO.StreamWriter, cert As ClsCertificato)
        f.WriteLine("<TecnicoQualificato>")
        Tag(f, "IDTecnicoQualificato", 1)
        f.WriteLine("</TecnicoQualificato>")
    End Sub
    ''' <summary>
    ''' IDDatiCatastali counts from 1. Only the first subalterno (slot 1) is written; a
    ''' non-numeric sezione is written as 0.
    ''' </summary>
    Private Sub TagDatoCatastale(f As IO.StreamWriter, cert As ClsCertificato)

        ' Writes one block per cadastral entry; an empty Catasto list writes nothing.
        Dim NrDati As Integer = cert.datiCert.Catasto.Count
        For j = 1 To NrDati
            Dim dato As ClsCatasto = cert.datiCert.Catasto(j - 1)
            f.WriteLine("<DatoCatastale>")
            Tag(f, "IDDatiCatastali", j)
            Tag(f, "Foglio", dato.foglio)
            Tag(f, "Mappatura", dato.particella)
            Tag(f, "SubMappatura", dato.subalterni(1))
            ' The section text is first converted to a number by ZenvozoUtil.Val and then rounded
            ' to an Integer by CInt.
            Tag(f, "IDSezione", CInt(ZenvozoUtil.Val(dato.sezione)))
            f.WriteLine("</DatoCatastale>")
        Next
    End Sub

End Module
