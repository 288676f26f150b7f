' Writes the building-services and cadastral sections of an APE2015 energy-certificate XML
' document, line by line, to a StreamWriter. TagApe2015 sets the order of the top-level sections.
' TagImpianti picks the plants that serve the certificate's zones and hands each to TagImpianto,
' which calls the writers for generation, storage, air handling, solar thermal, distribution and
' electrical auxiliaries. Every writer emits its opening tag, then its children, then the matching
' closing tag, with no buffering, so the order of calls is the order of elements in the file.
' Plant data is read from the shared Prog.edif model.
Imports System.IO

Partial Module modXML

#Region "Accumulo"
    ''' <summary>
    ''' Writes one serbatoio element for each tank in acc.serbatoi, in list order.
    ''' </summary>
    Private Sub TagAccumulo(ByRef f As StreamWriter, ByRef acc As ClsAccumulo)
        f.WriteLine("<accumulo>")
        For Each s As ClsSerbatoio In acc.serbatoi
            TagSerbatoio(f, s)
        Next
        f.WriteLine("</accumulo>")
    End Sub

    Private Sub TagSerbatoio(ByRef f As StreamWriter, ByRef serb As ClsSerbatoio)
        f.WriteLine("<serbatoio>")
        ' The numeric format string gives sixteen fixed decimals, so 0.5 is written as
        ' 0.5000000000000000.
        Tag(f, "dispersioneTermica", serb.Kboll, "0.0000000000000000")
        Tag(f, "temperaturaMedia", serb.thetaS, "0.0000000000000000")
        Tag(f, "volume", "0")
        ' bUbic appears to be stored one-based and is shifted to a zero-based code, so a stored 1
        ' is written as 0.
        Tag(f, "ubicazione", serb.bUbic - 1)
        f.WriteLine("<risultati>")
        f.WriteLine("<perditeAccumulo>")
        ' Declaring the array with upper bound 12 gives indexes 0 to 12; only 1 to 12 are filled,
        ' one per month, and index 0 stays 0.
        Dim dH(12) As Double
        For mm = 1 To 12
            ' Monthly tank losses come from the serbatoio's default indexer, keyed by month
            ' number.
            dH(mm) = serb(mm)
        Next
        f.WriteLine("<valoriMensili>")
        TagValoriMensili(f, dH)
        f.WriteLine("</valoriMensili>")
        Tag(f, "valoreAnnuale", serb.QlTot, "0.0000000000000000")
        f.WriteLine("</perditeAccumulo>")
        f.WriteLine("</risultati>")
        f.WriteLine("</serbatoio>")
    End Sub
#End Region

#Region "UTA"
    ''' <summary>
    ''' Writes the air-handling unit. The descrizione value is always the literal "UTA", and
    ''' deumidificatore is always true, whatever the unit's data.
    ''' </summary>
    Private Sub TagUTA(ByRef f As StreamWriter, ByRef uta As ClsUTA)
        f.WriteLine("<UTA>")
        f.WriteLine("<unitaTrattamentoAria>")
        Tag(f, "descrizione", "UTA")
        ' The recovery flag comes from the recuperator efficiency: any efficiency above zero
        ' counts as a recuperator being present.
        If uta.rec.Eta > 0 Then
            Tag(f, "recuperatore", "true")
        Else
            Tag(f, "recuperatore", "false")
        End If
        Tag(f, "efficienzaRecuperatore", uta.rec.Eta, "0.0000000000000000")
        If uta.Bumid = 1 Then
            Tag(f, "umidificatore", "true")
        Else
            Tag(f, "umidificatore", "false")
        End If
        Tag(f, "deumidificatore", "true")
        f.WriteLine("<risultati>")
        TagValoriMensili(f, uta)
        TagValoriAnnuali(f, uta)
        f.WriteLine("</risultati>")
        f.WriteLine("</unitaTrattamentoAria>")
        f.WriteLine("</UTA>")
    End Sub
#End Region

#Region "Solare termico"
    ''' <summary>
    ''' Writes one solar thermal collector field, including a collector orientation code derived
    ''' from the panel's tilt (Beta) and azimuth (Gamma).
    ''' </summary>
    Private Sub TagSolareTermico(ByRef f As StreamWriter, ByRef ST As ClsSolTerm)
        f.WriteLine("<solareTermico>")
        ' TipoColl is shifted down by one, so a stored 1 is written as 0.
        Tag(f, "tipoCollettori", ST.TipoColl - 1)
        Tag(f, "superficieCollettori", ST.Area, "0.0000000000000000")
        Tag(f, "inclinazioneCollettori", ST.pannello.Beta, "0.0000000000000000")
        Dim bOrient As Byte
        With ST.pannello
            ' A collector with zero tilt is horizontal, so its azimuth is ignored and a fixed code
            ' is written.
            If .Beta = 0 Then '0°=Piano, 1 SE, 2 S, 3 SW, 4 W, 5 NW, 6 N, 7 NE
                bOrient = 8
            Else
                '0=IntSud, 1=IntOvest, 2=IntNord, 3=IntEst, 4=Sud, 5=SudOvest, 6=Ovest, 7=NordOvest, 8=Nord, 9=NordEst, 10=Est, 11=SudEst, 12=Piano
                Select Case .Gamma
                    ' VB uses the first Case whose range contains Gamma, and the To bounds are
                    ' inclusive. A boundary value such as 22.5 therefore matches here and gets 4,
                    ' not 5. Gamma 30 falls through to the next case and gets 5; Gamma -130
                    ' matches -157.5 To -112.5 and gets 1.
                    Case 0 To 22.5, -22.5 To 0, 337.5 To 360
                        bOrient = 4
                    Case 22.5 To 67.5
                        bOrient = 5
                    Case 67.5 To 112.5
                        bOrient = 6
                    Case 112.5 To 157.5
                        bOrient = 7
                    Case 157.5 To 202.5, -180 To -157.5
                        bOrient = 0
                    Case 202.5 To 247.5, -157.5 To -112.5
                        bOrient = 1
                    Case 247.5 To 292.5, -112.5 To -67.5
                        bOrient = 2
                    Case 292.5 To 337.5, -67.5 To 22.5
                        bOrient = 3
                End Select
            End If
        End With
        Tag(f, "orientamentoCollettori", CInt(bOrient))
        ' Baux is written as a plain integer code with no remapping.
        Tag(f, "circolazione", CInt(ST.Baux))
        ' The storage volume comes from the heating-side system when Bservizio is 0 and from the
        ' water-side system otherwise. CInt rounds to the nearest integer, with ties going to
        ' even, so 150.6 becomes 151.
        If ST.Bservizio = 0 Then
            Tag(f, "volumeAccumulo", CInt(ST.sttSistH.Vnom))
        Else
            Tag(f, "volumeAccumulo", CInt(ST.sttSistW.Vnom))
        End If

        f.WriteLine("<risultati>")
        TagValoriMensili(f, ST)
        TagValoriAnnuali(f, ST)
        f.WriteLine("</risultati>")
        f.WriteLine("</solareTermico>")
    End Sub
#End Region

#Region "Distribuzione"
    ''' <summary>
    ''' Writes every distribution circuit of a plant. The second argument passed to TagCircuito is
    ''' the distribution-level code that ends up in each pipe's tipo; the last argument marks
    ''' hot-water (1) or other (0) service. A circuit is written only if it has at least one pipe.
    ''' </summary>
    Private Sub TagDistribuzione(ByRef f As StreamWriter, ByRef imp As ClsImpianto)
        f.WriteLine("<distribuzione>")
        Dim p As Integer
        ' On the hot-water path, the user, common, primary and generation levels are passed codes
        ' 2, 1, 3 and 0. No fallback circuit is written if all of them are empty.
        If imp.Bservizio = 1 Then
            'acs
            If imp.distrUtenza.BcalcSempl = 1 Then 'CALCOLO SEMPLIFICATO
                ' In simplified mode the user level is written as a single circuit from the
                ' ClsDistribuzione overload, which has three arguments. The other levels are still
                ' listed circuit by circuit.
                TagCircuito(f, imp.distrUtenza, 1)
            Else
                For Each c As ClsCircuito In imp.distrUtenza.circAcqua
                    If c.tubazioni.Count > 0 Then TagCircuito(f, c, 2, 1)
                Next
            End If
            For Each c As ClsCircuito In imp.distrComune.circAcqua
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 1, 1)
            Next
            For Each c As ClsCircuito In imp.distrPrim.circAcqua
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 3, 1)
            Next
            For Each c As ClsCircuito In imp.distrGener.circAcqua
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 0, 1)
            Next
        Else
            ' On the non-hot-water path, p counts the circuits written so that the element is
            ' never left empty.
            If imp.distrUtenza.BcalcSempl = 1 Then 'CALCOLO SEMPLIFICATO
                TagCircuito(f, imp.distrUtenza, 0)
                p += 1
            Else
                For Each c As ClsCircuito In imp.distrUtenza.circAcqua
                    If c.tubazioni.Count > 0 Then TagCircuito(f, c, 2, 0) : p += 1
                Next
            End If
            For Each c As ClsCircuito In imp.distrComune.circAcqua
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 1, 0) : p += 1
            Next
            For Each c As ClsCircuito In imp.distrPrim.circAcqua
                ' Outside hot-water service, primary, generation and all air circuits are passed
                ' code 0; only the user (2) and common (1) levels are told apart.
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 0, 0) : p += 1
            Next
            For Each c As ClsCircuito In imp.distrGener.circAcqua
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 0, 0) : p += 1
            Next
            For Each c As ClsCircuito In imp.distrUtenza.circAria
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 0, 0) : p += 1
            Next
            For Each c As ClsCircuito In imp.distrComune.circAria
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 0, 0) : p += 1
            Next
            For Each c As ClsCircuito In imp.distrPrim.circAria
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 0, 0) : p += 1
            Next
            For Each c As ClsCircuito In imp.distrGener.circAria
                If c.tubazioni.Count > 0 Then TagCircuito(f, c, 0, 0) : p += 1
            Next
            ' If no circuit had any pipe, the user distribution is written once in summary form,
            ' so distribuzione always has at least one circuito.
            If p = 0 Then TagCircuito(f, imp.distrUtenza, 0)
        End If
        f.WriteLine("</distribuzione>")
    End Sub

    ''' <summary>
    ''' Summary form of a circuit, used for simplified distribution data. There is no pipe list; the
    ''' efficiency is taken from the distribution, and fonteRendimento is always 1.
    ''' </summary>
    Private Sub TagCircuito(ByRef f As StreamWriter, ByRef di As ClsDistribuzione, ByVal bServ As Byte)
        f.WriteLine("<circuito>")
        '<!-- 0=Acqua calda sanitaria;1=Idraulico -->
        If bServ = 1 Then
            f.WriteLine("<circuitoACS>")
        Else
            f.WriteLine("<circuitoIdraulico>")
        End If
        Tag(f, "descrizione", di.descr)
        ' Efficiency is written with four decimals, unlike the sixteen used elsewhere, so 0.91234
        ' becomes 0.9123.
        Tag(f, "rendimento", di.Eta, "0.0000")
        '<!-- 1: Regolamento 413 - 2: UNI/TS 11300-2 - 3: Dati di progetto - 4: Dati rete gas-->
        Tag(f, "fonteRendimento", 1)
        If bServ = 1 Then
            'l'unica temperatura necessaria è quella utile
            Tag(f, "temperaturaMediaFluido", di.thetaAcsUte, "0.0000000000000000")
        Else
            f.WriteLine("<temperaturaMediaFluido>")
            ' Hydraulic summaries carry twelve monthly fluid temperatures that are all set to 0
            ' rather than taken from the data.
            Dim dTheta(12) As Double
            For mm = 1 To 12
                dTheta(mm) = 0
            Next
            TagValoriMensili(f, dTheta)
            f.WriteLine("</temperaturaMediaFluido>")
        End If
        f.WriteLine("<risultati>")
        TagValoriMensili(f, di)
        TagValoriAnnuali(f, di)
        f.WriteLine("</risultati>")
        '0=Acqua calda sanitaria;1=Idraulico 
        If bServ = 1 Then
            f.WriteLine("</circuitoACS>")
        Else
            f.WriteLine("</circuitoIdraulico>")
        End If
        f.WriteLine("</circuito>")
    End Sub

    ''' <summary>
    ''' Detailed form of a circuit. The element kind is chosen in a fixed order: hot-water service
    ''' wins, then air circuits (Baria = 1), otherwise hydraulic. The same test is repeated at the
    ''' end so the closing tag matches.
    ''' </summary>
    Private Sub TagCircuito(ByRef f As StreamWriter, ByRef ci As ClsCircuito, ByVal bDistr As Byte, ByVal bServ As Byte)
        '0 = Da definire; 1=Idraulico; 2=Aeraulico
        f.WriteLine("<circuito>")
        If bServ = 1 Then
            f.WriteLine("<circuitoACS>")
        ElseIf ci.Baria = 1 Then
            f.WriteLine("<circuitoAeraulico>")
        Else
            f.WriteLine("<circuitoIdraulico>")
        End If
        Tag(f, "descrizione", ci.descr)
        ' Efficiency is always written as 0 here. fonteRendimento is written only for non-air
        ' circuits.
        Tag(f, "rendimento", 0)

        If ci.Baria = 0 Then
            Tag(f, "fonteRendimento", 0)
        End If
        If ci.Baria = 1 Then
            If ci.tubazioni.Count > 0 Then
                f.WriteLine("<listaCanali>")
                For Each t As ClsTubo In ci.tubazioni
                    TagCanale(f, t)
                Next
                f.WriteLine("</listaCanali>")
            End If
            ' For air ducts the monthly values written are ThetaWf, months 1 to 12.
            f.WriteLine("<temperaturaAria>")
            'VALORI MENSILI TEMPERATURA AMBIENTE

            Dim dTheta(12) As Double
            For mm = 1 To 12
                dTheta(mm) = ci.ThetaWf(mm)
            Next
            TagValoriMensili(f, dTheta)
            f.WriteLine("</temperaturaAria>")
        Else
            'TUBAZIONI
            If ci.tubazioni.Count > 0 Then
                f.WriteLine("<listaTubazioni>")
                For Each t As ClsTubo In ci.tubazioni
                    TagTubazione(f, t, bDistr)
                Next
                f.WriteLine("</listaTubazioni>")
            End If

            ' A hot-water circuit writes only the January entry of ThetaAvg as a single value.
            ' Heating and cooling circuits write all twelve months.
            If bServ = 1 Then
                'l'unica temperatura necessaria è quella media del circuito
                Tag(f, "temperaturaMediaFluido", ci.ThetaAvg(1), "0.0000000000000000")
            Else
                'VALORI MENSILI TEMPERATURA MEDIA FLUIDO
                f.WriteLine("<temperaturaMediaFluido>")
                Dim dTheta(12) As Double
                For mm = 1 To 12
                    dTheta(mm) = ci.ThetaAvg(mm)
                Next
                TagValoriMensili(f, dTheta)
                f.WriteLine("</temperaturaMediaFluido>")
            End If

        End If
        f.WriteLine("<risultati>")
        TagValoriMensili(f, ci)
        TagValoriAnnuali(f, ci)
        f.WriteLine("</risultati>")
        If bServ = 1 Then
            f.WriteLine("</circuitoACS>")
        ElseIf ci.Baria = 1 Then
            f.WriteLine("</circuitoAeraulico>")
        Else
            f.WriteLine("</circuitoIdraulico>")
        End If

        f.WriteLine("</circuito>")
    End Sub

    ''' <summary>
    ''' Writes one air duct with its linear transmittance, length and monthly ambient temperatures.
    ''' </summary>
    Private Sub TagCanale(ByRef f As StreamWriter, ByRef tu As ClsTubo)
        f.WriteLine("<canale>")
        '<!-- 0=Mandata;1=Distribuzione-->
        Tag(f, "tipo", 1 - tu.Bestraz)
        Tag(f, "trasmittanza", tu.Psi, "0.0000000000000000")
        Tag(f, "lunghezza", tu.L, "0.0000000000000000")
        f.WriteLine("<temperatureUbicazione>")
        Dim dTheta(12) As Double
        For mm = 1 To 12
            dTheta(mm) = tu.thetaA(mm)
        Next
        TagValoriMensili(f, dTheta)
        f.WriteLine("</temperatureUbicazione>")
        f.WriteLine("</canale>")
    End Sub


    ''' <summary>
    ''' Writes one pipe. Its tipo comes from the level code chosen by TagDistribuzione, not from the
    ''' pipe itself.
    ''' </summary>
    Private Sub TagTubazione(ByRef f As StreamWriter, ByRef tu As ClsTubo, bDistr As Byte)
        f.WriteLine("<tubazione>")
        '0=Generazione; 1=Primaria; 2=Secondaria; 3=Utenza
        Tag(f, "tipo", CInt(bDistr))
        Tag(f, "trasmittanza", tu.Psi, "0.0000000000000000")
        ' Only Bisol = 1 counts as insulated; every other value is written as false.
        If tu.Bisol = 1 Then
            Tag(f, "presenzaIsolamento", "true")
        Else
            Tag(f, "presenzaIsolamento", "false")
        End If
        Tag(f, "lunghezza", tu.L, "0.0000000000000000")
        f.WriteLine("<temperatureUbicazione>")
        Dim dTheta(12) As Double
        For mm = 1 To 12
            dTheta(mm) = tu.thetaA(mm)
        Next
        TagValoriMensili(f, dTheta)
        f.WriteLine("</temperatureUbicazione>")
        f.WriteLine("</tubazione>")
    End Sub
#End Region

#Region "Ausiliari elettrici"
    ''' <summary>
    ''' Writes the plant's electrical auxiliaries as monthly and annual values, through the
    ''' overloads that take a ClsImpianto.
    ''' </summary>
    Private Sub TagAusiliariElettrici(ByRef f As StreamWriter, ByRef imp As ClsImpianto)
        f.WriteLine("<ausiliariElettrici>")
        TagValoriMensili(f, imp)

        TagValoriAnnuali(f, imp)
        f.WriteLine("</ausiliariElettrici>")
    End Sub
#End Region

#Region "Impianti"

    ''' <summary>
    ''' bServ selects the plant list: 1 is hot water, 3 is cooling, 4 is ventilation, and any other
    ''' value is heating. indImp is one-based and is turned into a zero-based list index. For
    ''' ventilation there is a single plant, so indImp is ignored.
    ''' </summary>
    Private Sub TagImpianto(ByRef f As StreamWriter, ByVal bServ As Byte, ByVal indImp As Integer, ByRef cert As ClsCertificato)
        f.WriteLine("<impianto>")
        Dim imp As ClsImpianto
        Select Case bServ
            Case 1
                'acs
                imp = Prog.edif.impAcs(indImp - 1)
            Case 3
                'raffr
                imp = Prog.edif.impRaffr(indImp - 1)
            Case 4
                'vent
                imp = Prog.edif.impVent
            Case Else
                'risc
                imp = Prog.edif.impRisc(indImp - 1)
        End Select
        Tag(f, "descrizione", imp.descr)
        TagServizio(f, bServ, indImp, cert)

        ' Ventilation takes its generation data from the building's fan list. Its distribution and
        ' auxiliaries are always written.
        If bServ = 4 Then

            TagGenerazione(f, Prog.edif.ventilatori)
            TagDistribuzione(f, imp)
            TagAusiliariElettrici(f, imp)
        Else
            Dim bAbbact As Byte = 0
            ' bAbbact becomes 1 when the four distribution levels together report any positive
            ' QlaTot. Example: 0 + 0 + 12.5 + 0 > 0 gives 1. The flag is passed to TagGenerazione.
            If imp.distrUtenza.QlaTot + imp.distrComune.QlaTot + imp.distrPrim.QlaTot + imp.distrGener.QlaTot > 0 Then bAbbact = 1
            TagGenerazione(f, imp.generazione, bAbbact)
            If imp.accumulo.serbatoi.Count > 0 Then TagAccumulo(f, imp.accumulo)

            ' The air-handling unit is written only for bServ 0, which is how TagImpianti marks
            ' heating. Other values that fall into the heating Case Else do not get it.
            If bServ = 0 Then TagUTA(f, imp.uta)
            For Each gen As ClsGeneratore In imp.generazione.generatori
                ' Each generator in the solar-thermal category gets its own solareTermico element,
                ' written after accumulo and before distribuzione.
                If gen.CatGen = ClsGeneratore.EnumCatGen.SolTerm Then TagSolareTermico(f, gen)
            Next
            ' nCircuiti adds up pipes, not circuits, across all eight water and air lists. Only
            ' whether it is zero is used.
            Dim nCircuiti As Integer = 0
            For Each c As ClsCircuito In imp.distrUtenza.circAcqua
                nCircuiti += c.tubazioni.Count
            Next
            For Each c As ClsCircuito In imp.distrUtenza.circAria
                nCircuiti += c.tubazioni.Count
            Next
            For Each c As ClsCircuito In imp.distrComune.circAcqua
                nCircuiti += c.tubazioni.Count
            Next
            For Each c As ClsCircuito In imp.distrComune.circAria
                nCircuiti += c.tubazioni.Count
            Next
            For Each c As ClsCircuito In imp.distrPrim.circAcqua
                nCircuiti += c.tubazioni.Count
            Next
            For Each c As ClsCircuito In imp.distrPrim.circAria
                nCircuiti += c.tubazioni.Count
            Next
            For Each c As ClsCircuito In imp.distrGener.circAcqua
                nCircuiti += c.tubazioni.Count
            Next
            For Each c As ClsCircuito In imp.distrGener.circAria
                nCircuiti += c.tubazioni.Count
            Next
            ' Distribution is skipped only when there are no pipes at all and the simplified mode
            ' is off.
            If nCircuiti > 0 Or imp.distrUtenza.BcalcSempl = 1 Then TagDistribuzione(f, imp)
            TagAusiliariElettrici(f, imp)
        End If

        f.WriteLine("</impianto>")
    End Sub
#End Region

#Region "Impianti"

    ''' <summary>
    ''' Writes the plants in a fixed order: heating, cooling, hot water, ventilation. A plant is
    ''' included only if at least one of the certificate's zones uses it. cert.indZone holds
    ''' one-based zone numbers.
    ''' </summary>
    Private Sub TagImpianti(ByRef f As StreamWriter, ByRef cert As ClsCertificato)
        'servizi ed inpianti
        Dim nImp As Integer = 0
        Dim bUsaImp As Byte = 0
        f.WriteLine("<impianti>")
        'IMPIANTI RISCALDAMENTO

        For i = 1 To Prog.edif.impRisc.Count
            bUsaImp = 0
            For Each z As Integer In cert.indZone
                ' A heating plant is in use when some zone gives it a maxImpRisc entry above zero.
                ' Exit For stops at the first such zone, so a plant shared by several zones is
                ' written only once.
                If Prog.edif.zoneH(z - 1).maxImpRisc(i - 1) > 0 Then bUsaImp = 1 : Exit For
            Next
            If bUsaImp = 1 Then
                TagImpianto(f, 0, i, cert)
                nImp += 1
            End If
        Next
        'IMPIANTI RAFFRESCAMENTO

        For i = 1 To Prog.edif.impRaffr.Count
            bUsaImp = 0
            For Each z As Integer In cert.indZone
                ' Cooling and hot-water plants are matched by one-based ID. A zone with IDimpRaffr
                ' = 2 selects the second cooling plant.
                If Prog.edif.zoneH(z - 1).IDimpRaffr = i Then bUsaImp = 1 : Exit For
            Next
            If bUsaImp = 1 Then
                TagImpianto(f, 3, i, cert)
                nImp += 1
            End If
        Next
        'IMPIANTI ACS

        For i = 1 To Prog.edif.impAcs.Count
            bUsaImp = 0
            For Each z As Integer In cert.indZone
                If Prog.edif.zoneH(z - 1).IDimpAcs = i Then bUsaImp = 1 : Exit For
            Next
            If bUsaImp = 1 Then
                TagImpianto(f, 1, i, cert)
                nImp += 1
            End If
        Next
        'IMPIANTI VENTILAZIONE
        If Prog.edif.impVent.QpNrenTot + Prog.edif.impVent.QpRenTot > 0 Then
            TagImpianto(f, 4, 0, cert)
            nImp += 1
        End If
        'SE NON SI SONO ATTIVATI I SERVIZI IMPOSTO N=1
        If nImp = 0 Then
            f.WriteLine("<impianto>")
            f.WriteLine("<descrizione></descrizione>")
            f.WriteLine("<servizio></servizio>")
            f.WriteLine("</impianto>")
        End If
        f.WriteLine("</impianti>")
    End Sub
#End Region

#Region "APE2015"
    ''' <summary>
    ''' Builds the whole certificate body in a fixed section order. bRid 0 wraps the sections in an
    ''' ape2015 root element; for other values the sections are written without that root. bRid 2
    ''' leaves out the recommendations and also changes the output of TagInfo and TagDatiAttestato.
    ''' </summary>
    Private Sub TagApe2015(ByRef f As StreamWriter, ByRef cert As ClsCertificato, bRid As Byte)
        If bRid = 0 Then f.WriteLine("<ape2015>")
        TagInfo(f, bRid)
        TagDatiAttestato(f, cert.datiCert, bRid)
        TagDatiGenerali(f, cert, bRid)
        TagPrestazioneGlobale(f, cert)
        TagPrestazioneImpianti(f, cert)
        If bRid <> 2 Then TagRaccomandazioni(f, cert.datiCert)
        TagDatiEnergetici(f, cert)
        TagDatiFabbricato(f, cert)
        TagDatiImpianti(f, cert)
        Tag(f, "informazioniMiglioramento", cert.datiCert.info)
        TagSoggettoCertificatore(f, cert.datiCert)
        Tag(f, "sopralluogoObbligatorio", CInt(cert.datiCert.bSoprall))
        TagSoftwareUtilizzato(f)
        ' The issue date is the current local date at the moment of writing, not a stored value.
        Tag(f, "dataEmissione", FormatoData(Now))
        TagDatiExtra(f, cert)
        If bRid = 0 Then f.WriteLine("</ape2015>")
    End Sub
#End Region

#Region "DatiAttestato"

    ''' <summary>
    ''' Formats a date as year-month-day with zero-padded month and day, so month 3, day 5 gives
    ''' "-03-05" after the year. The year is written without padding.
    ''' </summary>
    Private Function FormatoData(ByVal data As Date) As String
        Dim s As String = data.Year.ToString
        If data.Month < 10 Then
            s &= "-0" & data.Month
        Else
            s &= "-" & data.Month
        End If
        If data.Day < 10 Then
            s &= "-0" & data.Day
        Else
            s &= "-" & data.Day
        End If
        Return s
    End Function

    Private Sub TagInfo(ByRef f As StreamWriter, bRid As Byte)
        f.WriteLine("<info>")
        Dim Formato As String
        If bRid = 2 Then
            Formato = "FORMATO XML APE DETRAZIONI"
        Else
            Formato = "FORMATO XML APE2015 STANDARD NAZIONALE"
        End If

        Tag(f, "copyright", Formato)
        If bRid = 2 Then
            Tag(f, "versione", "2.00")  'versione solo per il catasto 2.00
        Else
            Tag(f, "versione", "12.00")
        End If
        f.WriteLine("</info>")
    End Sub
    Private Sub TagDatiAttestato(ByRef f As StreamWriter, ByRef dc As ClsDatiCert, bRid As Byte)
        f.WriteLine("<datiAttestato>")
        Tag(f, "codiceISTATRegione", Prog.Clima.CodRegione)
        ' The identification code and expiry date are written only for bRid 0 or 1. The expiry
        ' date is padded by hand in the same year-month-day layout as FormatoData.
        If bRid < 2 Then
            Tag(f, "codiceIdentificativo", dc.codAPE)


            Dim s As String = dc.validAPE.Year & "-"
            If dc.validAPE.Month < 10 Then s &= "0"
            s &= dc.validAPE.Month & "-"
            If dc.validAPE.Day < 10 Then s &= "0"
            s &= dc.validAPE.Day
            Tag(f, "dataScadenza", s)
        End If
        f.WriteLine("</datiAttestato>")
    End Sub

#End Region

#Region "Dati generali"

    ''' <summary>
    ''' Embeds the photo stored at dc.foto as Base64 text. The image is first reduced with the sizes
    ''' 600, 400 and 512. While the encoded text is longer than 250 * 1024 = 256000 characters, all
    ''' three sizes shrink by 10% and the image is reduced again. Example: widths go 600, 540, 486
    ''' over two rounds.
    ''' </summary>
    Private Sub TagFotoEdificio(ByRef f As StreamWriter, ByRef dc As ClsdatiCert)
        Dim i As System.Drawing.Image = Nothing
        Dim imageBase64 As String = ""
        Try
            i = Image.FromFile(dc.foto)
            Dim w As Double = 600
            Dim h As Double = 400
            Dim d As Double = 512
            i = RiduciFoto(i, w, h, d)
            imageBase64 = torvemex.base.ZenvozoGraf.ImageToBase64(i)
            Dim MaxSize As Integer = 250 * 1024
            If imageBase64.Length > MaxSize Then
                While imageBase64.Length > MaxSize
                    w = w * 0.9
                    h = h * 0.9
                    d = d * 0.9
                    ' Each round reduces the image produced by the previous round, not the
                    ' original file.
                    i = RiduciFoto(i, w, h, d)
                    imageBase64 = torvemex.base.ZenvozoGraf.ImageToBase64(i)
                End While
            End If
        Catch ex As Exception

        Finally
            ' Only the image currently held in i is disposed here.
            If i IsNot Nothing Then i.Dispose()
        End Try
        If imageBase64 <> "" Then
            f.WriteLine("<fotoEdificio>")
            Tag(f, "immagine", imageBase64)
            Tag(f, "formatoImmagine", "JPG")
            f.WriteLine("</fotoEdificio>")
        End If

    End Sub

    ''' <summary>
    ''' Up to four subaltern ranges, indexes 1 to 4, are considered. A pair is skipped only when
    ''' both ends are empty; a pair with one end filled is written with the other end empty. The
    ''' first pass only counts pairs, so the wrapper is omitted when there are none.
    ''' </summary>
    Private Sub TagSubalterni(ByRef f As StreamWriter, ByRef ct As CLsCatasto)
        Dim n As Integer
        For i = 1 To 4
            If ct.subDa(i) = "" And ct.subA(i) = "" Then
            Else
                n += 1
            End If
        Next
        If n > 0 Then
            f.WriteLine("<subalterni>")
            For i = 1 To 4
                If ct.subDa(i) = "" And ct.subA(i) = "" Then
                Else
                    Tag(f, "subDA", ct.subDa(i))
                    Tag(f, "subA", ct.subA(i))
                End If
            Next
            f.WriteLine("</subalterni>")
        End If
    End Sub

    Private Sub TagDatiCatastali(ByRef f As StreamWriter, ByRef ct As CLsCatasto)
        f.WriteLine("<datiCatastali>")
        Tag(f, "codiceCatastale", ct.codice)
        Tag(f, "comuneCatastale", ct.comune)
        ' The cadastre type is always written as 1.
        Tag(f, "tipoCatasto", "1")
        Tag(f, "sezione", ct.sezione)
        Tag(f, "foglio", ct.foglio)
        Tag(f, "particella", ct.particella)
        TagSubalterni(f, ct)
        ' Extra subaltern entries use indexes 1 to 20. Empty strings are skipped, so gaps in the
        ' list produce no element.
        For i = 1 To 20
            If ct.subalterni(i) <> "" Then Tag(f, "altriSubalterni", ct.subalterni(i))
        Next
        f.WriteLine("</datiCatastali>")
    End Sub
    Private Sub TagCatasto(ByRef f As StreamWriter, ByRef dc As ClsdatiCert)
        f.WriteLine("<catasto>")
        ' One datiCatastali block is written per cadastral entry. The one-based counter is shifted
        ' to read the zero-based list.
        For i = 1 To dc.Catasto.Count
            TagDatiCatastali(f, dc.Catasto(i - 1))
        Next
        f.WriteLine("</catasto>")
    End Sub
#End Region


End Module
