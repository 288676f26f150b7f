' Writes the plant and certifier sections of the certificate XML to an open StreamWriter, with one
' element block per method. TagDatiImpianti drives the plant data: it always writes winter
' heating, then uses the zones listed in cert.indZone to decide whether the cooling, hot water,
' combined plant, renewables, ventilation, lighting and transport blocks follow. Each scan links a
' plant to the certificate by comparing a zone's 1-based plant reference with the 0-based plant
' index plus one. The remaining methods write the certifier, software, extra data and
' classification blocks from the shared Prog project data.
Imports System.Data.SQLite
Imports System.IO
Imports Newtonsoft

Partial Module modXML
	''' <summary>
	''' For each hot-water plant serving a certificate zone, writes the heating-plant generator that
	''' each category-0 generator points to through its 1-based IndImpH and IndGenH indices.
	''' </summary>
	Private Sub TagImpiantiCombinati(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
		f.WriteLine("<impiantiCombinati>")

		For i As Integer = 0 To Prog.edif.impAcs.Count - 1
			Dim ia As ClsImpianto = Prog.edif.impAcs(i)
			For Each z As Integer In cert.indZone
				If Prog.edif.zoneH(z - 1).IDimpAcs = i + 1 Then
					For Each g As ClsGeneratore In ia.generazione.generatori
						If g.CatGen = 0 Then 'produttore ACS
							' cerco il generatore in base all'indice dell'impianto riscaldamento e generatore
							Try
								' If either index is out of range, for example IndGenH left at 0
								' giving index -1, the lookup throws and the user is asked to
								' select the generator; that element is skipped and writing
								' continues.
								Dim gx As ClsGeneratore = Prog.edif.impRisc(g.IndImpH - 1).generazione.generatori(g.IndGenH - 1)
								TagImpianto(f, gx, 0)
							Catch ex As Exception
								MessageBox.Show("Selezionare il generatore nell'impianto combinato " & Prog.edif.impAcs(i).descr)
							End Try
						End If
					Next


					' Stops after the first matching zone, so a plant that serves several zones is
					' written only once.
					Exit For
				End If
			Next
		Next
		f.WriteLine("</impiantiCombinati>")


	End Sub

	''' <summary>
	''' When BacsAssente is 1, only a simulated-plant marker is written. Otherwise each linked
	''' hot-water plant writes its generators with mode 1: category-0 generators are resolved to the
	''' heating generator they reference, and the others are written directly. Efficiency and
	''' performance are written in both cases.
	''' </summary>
	Private Sub TagProduzioneACS(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
		f.WriteLine("<produzioneACS>")

		If cert.BacsAssente = 1 Then
			Tag(f, "impiantoSimulato", "SIMULATO IN QUANTO ASSENTE")
		Else

			For i As Integer = 0 To Prog.edif.impAcs.Count - 1
				Dim ia As ClsImpianto = Prog.edif.impAcs(i)
				For Each z As Integer In cert.indZone
					If Prog.edif.zoneH(z - 1).IDimpAcs = i + 1 Then
						For Each g As ClsGeneratore In ia.generazione.generatori
							If g.CatGen = 0 Then 'produttore ACS
								' cerco il generatore in base all'indice dell'impianto riscaldamento e generatore
								Try
									' An unresolved reference is skipped here without a message,
									' unlike in TagImpiantiCombinati.
									Dim gx As ClsGeneratore = Prog.edif.impRisc(g.IndImpH - 1).generazione.generatori(g.IndGenH - 1)
									TagImpianto(f, gx, 1)
								Catch ex As Exception

								End Try


							Else
								TagImpianto(f, g, 1)
							End If
						Next

						Exit For
					End If
				Next
			Next
		End If

		Tag(f, "efficienza", cert.EtaWgl, "0.00")
		TagPrestazione(f, cert.EPWren, cert.EPWnren)

		f.WriteLine("</produzioneACS>")


	End Sub

	''' <summary>
	''' Cooling plants are linked through IDimpRaffr: a zone with IDimpRaffr 2 selects impRaffr(1),
	''' because the loop index i is compared with i + 1.
	''' </summary>
	Private Sub TagClimatizzazioneEstiva(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
		f.WriteLine("<climatizzazioneEstiva>")


		For i As Integer = 0 To Prog.edif.impRaffr.Count - 1
			Dim ir As ClsImpianto = Prog.edif.impRaffr(i)
			For Each z As Integer In cert.indZone
				If Prog.edif.zoneH(z - 1).IDimpRaffr = i + 1 Then
					For Each g As ClsGeneratore In ir.generazione.generatori
						TagImpianto(f, g, 0)
					Next

					Exit For
				End If
			Next
		Next
		Tag(f, "efficienza", cert.EtaCgl, "0.00")
		TagPrestazione(f, cert.EPCren, cert.EPCnren)
		f.WriteLine("</climatizzazioneEstiva>")


	End Sub

	Private Sub TagClimatizzazioneInvernale(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
		f.WriteLine("<climatizzazioneInvernale>")

		If cert.BriscAssente = 1 Then
			Tag(f, "impiantoSimulato", "SIMULATO IN QUANTO ASSENTE")
		Else
			For i As Integer = 0 To Prog.edif.impRisc.Count - 1
				Dim ir As ClsImpianto = Prog.edif.impRisc(i)
				For Each z As Integer In cert.indZone
					' Heating uses maxImpRisc indexed by plant rather than a single ID, so one
					' zone can link to several heating plants; any value above zero counts as a
					' link.
					If Prog.edif.zoneH(z - 1).maxImpRisc(i) > 0 Then
						For Each g As ClsGeneratore In ir.generazione.generatori
							TagImpianto(f, g, 0)
						Next

						Exit For
					End If
				Next
			Next
		End If
		Tag(f, "efficienza", cert.EtaHgl, "0.00")
		TagPrestazione(f, cert.EPHren, cert.EPHnren)
		f.WriteLine("</climatizzazioneInvernale>")

	End Sub

	Private Sub TagDatiImpianti(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
		f.WriteLine("<datiImpianti>")

		TagClimatizzazioneInvernale(f, cert)

		' This pre-scan ensures the cooling block appears only if at least one certificate zone
		' references a cooling plant.
		Dim cest As Byte = 0
		For i As Integer = 0 To Prog.edif.impRaffr.Count - 1
			Dim ir As ClsImpianto = Prog.edif.impRaffr(i)
			For Each z As Integer In cert.indZone
				If Prog.edif.zoneH(z - 1).IDimpRaffr = i + 1 Then
					cest = 1
					Exit For
				End If
			Next
			If cest = 1 Then Exit For
		Next

		If cest = 1 Then
			TagClimatizzazioneEstiva(f, cert)
		End If
		' The hot-water block is written whenever any hot-water plant exists, even if no zone uses
		' it, or when the absent-plant simulation applies.
		If Prog.edif.impAcs.Count > 0 Or cert.BacsAssente = 1 Then
			TagProduzioneACS(f, cert)
		End If

		Dim bco As Boolean = False
		Dim bac As Boolean = False

		' Records whether linked hot-water plants contain category-0 generators (bac) or other
		' generators (bco), and stops once both are found; only bac decides whether the
		' combined-plant block is written.
		For i As Integer = 0 To Prog.edif.impAcs.Count - 1
			Dim ira As ClsImpianto = Prog.edif.impAcs(i)
			For Each z As Integer In cert.indZone
				If Prog.edif.zoneH(z - 1).IDimpAcs = i + 1 Then
					For Each g As ClsGeneratore In ira.generazione.generatori

						If g.CatGen = 0 Then bac = True Else bco = True
						If bac And bco Then Exit For
					Next
					If bac And bco Then Exit For
				End If
			Next
		Next

		If bac Then TagImpiantiCombinati(f, cert)

		' The renewables block is needed when any linked heating or hot-water generator has a
		' category from 2 to 6, or when any photovoltaic entry exists; hot-water plants are
		' checked only if heating found none.
		Dim b As Boolean = False
		For i As Integer = 0 To Prog.edif.impRisc.Count - 1
			Dim ch As ClsImpianto = Prog.edif.impRisc(i)
			For Each z As Integer In cert.indZone
				If Prog.edif.zoneH(z - 1).maxImpRisc(i) > 0 Then
					For Each gr As ClsGeneratore In ch.generazione.generatori
						If gr.CatGen > 1 And gr.CatGen < 7 Then b = True : Exit For
					Next
					If b Then Exit For
				End If
			Next
		Next

		If Not b Then
			For i As Integer = 0 To Prog.edif.impAcs.Count - 1
				Dim ch As ClsImpianto = Prog.edif.impAcs(i)
				For Each z As Integer In cert.indZone
					If Prog.edif.zoneH(z - 1).IDimpAcs = i + 1 Then
						For Each gr As ClsGeneratore In ch.generazione.generatori
							If gr.CatGen > 1 And gr.CatGen < 7 Then b = True : Exit For
						Next
						If b Then Exit For
					End If
				Next
			Next
		End If

		If Prog.edif.Fotovolt.Count > 0 Then b = True
		If b Then TagProduzioneFontiRinnovabili(f, cert)

		' Each of these blocks is written only when its renewable plus non-renewable energy total
		' is positive.
		If cert.EPVnren + cert.EPVren > 0 Then
			TagVentilazioneMeccanica(f, cert)
		End If


		If cert.EPLnren + cert.EPLren > 0 Then
			TagIlluminazione(f, cert)
		End If
		If cert.EPTnren + cert.EPTren > 0 Then
			TagTrasportoPersoneCose(f, cert)
		End If


		f.WriteLine("</datiImpianti>")

	End Sub

	Private Sub TagSoggettoCertificatore(ByRef f As StreamWriter, ByRef dc As ClsDatiCert)
		f.WriteLine("<soggettoCertificatore>")

		' tipo is stored 1-based and written 0-based, clamped at 0, so a stored tipo of 1 or 0
		' both write 0; the denomination is omitted when the stored tipo is 2.
		Dim tipo As Integer = Prog.Certificatore.tipo - 1
		If tipo < 0 Then tipo = 0

		Tag(f, "tipoSoggettoCertificatore", tipo)
		Tag(f, "nome", Prog.Certificatore.Nome)
		Tag(f, "cognome", Prog.Certificatore.Cognome)
		If Prog.Certificatore.tipo <> 2 Then
			Tag(f, "denominazione", Prog.Certificatore.Denomin)
		End If
		Tag(f, "indirizzo", Prog.Certificatore.Indir)
		Tag(f, "email", Prog.Certificatore.Email)
		Tag(f, "telefono", Prog.Certificatore.Tel)
		Tag(f, "titolo", Prog.Certificatore.titolo)
		Tag(f, "ordineIscrizione", Prog.Certificatore.ordine)
		Dim dind As Byte
		' Any nonzero IndAnno writes 1.
		If Prog.edif.IndAnno = 0 Then dind = 0 Else dind = 1
		Tag(f, "dichiarazioneIndipendenza", CInt(dind))
		Tag(f, "informazioniAggiuntive", Prog.Certificatore.Info)

		f.WriteLine("</soggettoCertificatore>")

	End Sub

	Private Sub TagSoftwareUtilizzato(ByRef f As StreamWriter)
		f.WriteLine("<softwareUtilizzato>")

		Tag(f, "requisitiRispondenzaRisultati", "1")
		Tag(f, "calcoloSemplificato", "0")

		f.WriteLine("</softwareUtilizzato>")

	End Sub

	Private Sub TagDatiExtra(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
		f.WriteLine("<datiExtra>")

		Tag(f, "comune", Prog.Clima.Comune)
		' A CAP shorter than five characters is replaced by 00000.
		If cert.datiCert.capEdif.Length < 5 Then
			Tag(f, "CAP", "00000")
		Else
			Tag(f, "CAP", cert.datiCert.capEdif)
		End If

		Tag(f, "provincia", Prog.Clima.Prov)
		Tag(f, "regione", Prog.Clima.Regione)
		Tag(f, "gradiGiorno", Prog.Clima.GG, "0")
		Tag(f, "dataSopralluogo", FormatoData(cert.datiCert.dataSoprall))
		' The default value is pipe-separated: producer, program name, assembly version, and the
		' current UTC time in sortable format with a Z suffix. For LIGURIA, only the program name
		' and version are written.
		Dim soft As String = "Studio Esempio s.r.l.|Leto|" & My.Application.Info.Version.ToString() & "|" & DateTime.UtcNow.ToString("s") & "Z"
		If Prog.Clima.Regione = "LIGURIA" Then soft = "Leto " & My.Application.Info.Version.ToString()
		Tag(f, "softwareUtilizzato", soft)
		Tag(f, "numeroCertificatoSoftware", "85")

		'usato per vso per mostrare lo scostamento dell'epgl_nren rispetto al limite 
		Tag(f, "ephndLim", cert.EPHndClass, "0.0")
		Tag(f, "EPglnrenRifStandard", cert.EPnrenClass, "0.0")

		If cert.datiCert.IDcatast <> "" Then
			Tag(f, "idCatastale", cert.datiCert.IDcatast)
		End If

		Tag(f, "proprietaEdificio", CInt(cert.datiCert.TipoPropr))
		' Destination-of-use code 17 adds the school building code.
		If cert.DestUso = 17 Then Tag(f, "codiceEdificioScolastico", cert.datiCert.codEdifScol)

		Tag(f, "tipologiaEdilizia", CInt(cert.datiCert.IDtipoEdil))
		Tag(f, "tipologiaCostruttiva", CInt(cert.datiCert.IDtipoCostr))

		f.WriteLine("</datiExtra>")

	End Sub


	''' <summary>
	''' An empty class is written as G, and EP is formatted with two decimals inside an element
	''' named by nome.
	''' </summary>
	Private Sub TagClassificazione(ByRef f As StreamWriter, classe As String, EP As Double, nome As String)
		f.WriteLine("<" & nome & ">")
		If classe = "" Then classe = "G"

		Tag(f, "classeEnergetica", classe)
		Tag(f, "epglnren", EP, "0.00")

		f.WriteLine("</" & nome & ">")


	End Sub


End Module
