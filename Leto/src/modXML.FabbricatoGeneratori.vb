' Writes the building, services and generators sections of an XML export by streaming nested
' elements to a StreamWriter, reading the project data held in Prog. Each Tag* routine writes its
' own opening and closing element and calls child routines in between, so the order of calls sets
' the element order in the file. Overloads with the same name choose their output by argument
' type: generators, ventilators, solar thermal systems, zones or plain monthly arrays.
' TagFabbricato also resets and fills module-level totals (qve, tipoVe and others) that other
' routines in this partial module share.
Imports torvemex.base

Partial Module modXML

    Private Sub TagValoriMensili(ByRef f As System.IO.StreamWriter)
        f.WriteLine("<valoriMensili>")
        ' Months are numbered 1 to 12 here, as in every monthly loop of this module.
        For i As Integer = 1 To 12
            TagMese(f, i)
        Next
        f.WriteLine("</valoriMensili>")
    End Sub

    Private Sub TagRisultati(ByRef f As System.IO.StreamWriter)
        f.WriteLine("<risultati>")
        ' Monthly values come before annual ones inside the results element.
        TagValoriMensili(f)
        TagValoriAnnuali(f)
        f.WriteLine("</risultati>")
    End Sub

    Private Sub TagPannelli(ByRef f As System.IO.StreamWriter, ByRef pann As ClsPannelloFV)
        f.WriteLine("<pannelli>")
        Tag(f, "superficiePannelli", pann.Area, "0.0000000000000000")
        ' Beta is stored in radians and written in degrees; for example π/6 gives 30.
        Tag(f, "inclinazionePannelli", pann.Beta * 180 / Math.PI, "0.0000000000000000")
        Dim [or] As Byte
        ' Gamma is split into 45-degree sectors centred on multiples of π/4. Select Case takes the
        ' first matching range, so a value exactly on a boundary such as π/8 gets the earlier code
        ' (4, not 5). For example Gamma = π/4 falls in π/8..3π/8 and gives 5. Anything beyond
        ' ±7π/8 falls to Case Else and gives 0.
        Select Case pann.Gamma
            Case -Math.PI / 8 To Math.PI / 8
                [or] = 4
            Case Math.PI / 8 To 3 * Math.PI / 8
                [or] = 5
            Case 3 * Math.PI / 8 To 5 * Math.PI / 8
                [or] = 6
            Case 5 * Math.PI / 8 To 7 * Math.PI / 8
                [or] = 7
            Case -3 * Math.PI / 8 To -Math.PI / 8
                [or] = 3
            Case -5 * Math.PI / 8 To -3 * Math.PI / 8
                [or] = 2
            Case -7 * Math.PI / 8 To -5 * Math.PI / 8
                [or] = 1
            Case Else
                [or] = 0
        End Select
        Tag(f, "orientamentoPannelli", [or])
        ' TipoMod is shifted down by one before it is written.
        Tag(f, "tipologia", pann.TipoMod - 1)
        f.WriteLine("</pannelli>")
    End Sub

    Private Sub TagListaPannelli(ByRef f As System.IO.StreamWriter)
        f.WriteLine("<listaPannelli>")
        ' Panels of all photovoltaic systems of the building go into one flat list.
        For Each fv As ClsFotovolt In Prog.edif.Fotovolt
            For Each pannello As ClsPannelloFV In fv.pannelli
                TagPannelli(f, pannello)
            Next
        Next
        f.WriteLine("</listaPannelli>")
    End Sub

    Private Sub TagFotovoltaico(ByRef f As System.IO.StreamWriter)
        f.WriteLine("<fotovoltaico>")
        TagListaPannelli(f)
        TagRisultati(f)
        f.WriteLine("</fotovoltaico>")
    End Sub

    Private Sub TagFabbricato(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato, bER As Byte)
        f.WriteLine("<fabbricato>")
        Dim nettaTot As Double = 0
        Dim nettoTot As Double = 0
        Dim sdTot As Double = 0
        Dim vlTot As Double = 0
        ' These are module-level fields, so they are reset on each call; otherwise values from an
        ' earlier export would be added to this one.
        supOp = 0
        supVe = 0
        UmOp = 0
        UmVe = 0
        qve = 0
        tipoVe = 0
        ' indZone holds 1-based zone numbers, hence ii - 1 when indexing zoneH. Each zone's
        ' sub-building element is written before its values are added to the building totals.
        For Each ii As Integer In cert.indZone
            TagSubEdificio(f, ii, bER)
            Dim z As ClsZona = Prog.edif.zoneH(ii - 1)
            nettaTot += z.AreaN
            nettoTot += z.VolN
            sdTot += z.SupL
            vlTot += z.VolL
            ' superfici apribili?
            Dim v As ClsVent = z.vent
            ' qve sums over the certified zones, while tipoVe keeps the highest level found in any
            ' zone: 1 for openable surfaces with Brisc other than 1, 2 for openable surfaces with
            ' Brisc = 1, 3 for forced ventilation. For example, one openable zone plus one forced
            ' zone gives 3.
            qve += v.Qvef
            Select Case v.TipoVent
                Case 1 ' apribili
                    If v.Brisc = 1 Then
                        If tipoVe < 2 Then
                            tipoVe = 2
                        End If
                    Else
                        If tipoVe < 1 Then
                            tipoVe = 1
                        End If
                    End If
                Case 2 ' ventilazione forzata
                    If tipoVe < 3 Then
                        tipoVe = 3
                    End If
            End Select
        Next
        Tag(f, "superficieNetta", nettaTot, "0.0000000000000000")
        Tag(f, "volumeNetto", nettoTot, "0.0000000000000000")
        Tag(f, "superficieLordaDisperdente", sdTot, "0.0000000000000000")
        Tag(f, "volumeLordoClimatizzato", vlTot, "0.0000000000000000")

        TagAltriDatiSintetici(f)
        ' The transport and photovoltaic sections are written only when there is data for them: at
        ' least one transport entry, or a positive total PV output.
        If Prog.edif.trasporti.Count > 0 Then
            TagTrasporto(f)
        End If
        If Prog.edif.FotoVoltTot.EelPvTot > 0 Then
            TagFotovoltaico(f)
        End If
        f.WriteLine("</fabbricato>")
    End Sub

    Private Sub TagFabbisogno(ByRef f As System.IO.StreamWriter, ByRef imp As ClsImpianto)
        f.WriteLine("<fabbisogno>")
        ' Index 0 is left unused so that bisogni(i) matches the 1-based month numbering of
        ' imp.Qout.
        Dim bisogni(12) As Double
        For i As Integer = 1 To 12
            bisogni(i) = imp.Qout(i)
        Next
        f.WriteLine("<valoriMensili>")
        TagValoriMensili(f, bisogni)
        f.WriteLine("</valoriMensili>")
        Tag(f, "valoreAnnuale", imp.QoutTot, "0.0000000000000000")
        f.WriteLine("</fabbisogno>")
    End Sub

    Private Sub TagListaZone(ByRef f As System.IO.StreamWriter, bserv As Byte, indImp As Integer, ByRef cert As ClsCertificato)
        f.WriteLine("<listaZone>")
        Dim zon As ClsZona
        For Each ii As Integer In cert.indZone
            zon = Prog.edif.zoneH(ii - 1)
            ' Lists the zones served by plant indImp for the given service. Heating checks the
            ' zone's maxImpRisc entry for that plant, while hot water and cooling compare the
            ' zone's plant ID. Ventilation lists every zone with TipoVent > 0, regardless of
            ' indImp. Any other bserv value, such as 2, writes an empty listaZone.
            Select Case bserv
                Case 0 ' riscaldamento
                    If zon.maxImpRisc(indImp - 1) > 0 Then
                        Dim s As String = zon.Descr
                        ' Descriptions are cut to 38 characters. A description of exactly 38
                        ' characters goes through Substring and comes out unchanged.
                        If s.Length < 38 Then
                            Tag(f, "idZona", s)
                        Else
                            Tag(f, "idZona", s.Substring(0, 38))
                        End If
                    End If
                Case 1 ' acs
                    If zon.IDimpAcs = indImp Then
                        Dim s As String = zon.Descr
                        If s.Length < 38 Then
                            Tag(f, "idZona", s)
                        Else
                            Tag(f, "idZona", s.Substring(0, 38))
                        End If
                    End If
                Case 3 ' raffrescamento Estate
                    If zon.IDimpRaffr = indImp Then
                        Dim s As String = zon.Descr
                        If s.Length < 38 Then
                            Tag(f, "idZona", s)
                        Else
                            Tag(f, "idZona", s.Substring(0, 38))
                        End If
                    End If
                Case 4 ' ventilazione primaria
                    If zon.vent.TipoVent > 0 Then
                        Dim s As String = zon.Descr
                        If s.Length < 38 Then
                            Tag(f, "idZona", s)
                        Else
                            Tag(f, "idZona", s.Substring(0, 38))
                        End If
                    End If
            End Select
        Next
        f.WriteLine("</listaZone>")
    End Sub

    Private Sub TagServizio(ByRef f As System.IO.StreamWriter, bServ As Byte, indImp As Integer, ByRef cert As ClsCertificato)
        f.WriteLine("<servizio>")
        Dim imp As ClsImpianto
        ' The opening element and the plant come from bServ; any value other than 1, 3 or 4 is
        ' treated as heating. Ventilation uses the single impVent and ignores indImp.
        Select Case bServ
            Case 1 ' acs
                f.WriteLine("<acs>")
                imp = Prog.edif.impAcs(indImp - 1)
            Case 3 ' raffrescamento
                f.WriteLine("<raffrescamento>")
                imp = Prog.edif.impRaffr(indImp - 1)
            Case 4 ' ventilazione
                f.WriteLine("<ventilazione>")
                imp = Prog.edif.impVent
            Case Else ' riscaldamento
                f.WriteLine("<riscaldamento>")
                imp = Prog.edif.impRisc(indImp - 1)
        End Select
        TagListaZone(f, bServ, indImp, cert)
        TagFabbisogno(f, imp)
        If bServ = 4 Then Tag(f, "tipoFlusso", 1)
        ' The closing element is chosen from imp.Bservizio rather than bServ, so the XML stays
        ' balanced only when the two agree, with heating using 0.
        Select Case imp.Bservizio
            Case 0
                f.WriteLine("</riscaldamento>")
            Case 1
                f.WriteLine("</acs>")
            Case 3
                f.WriteLine("</raffrescamento>")
            Case 4
                f.WriteLine("</ventilazione>")
        End Select
        f.WriteLine("</servizio>")
    End Sub

    Private Sub TagDatiGeneratore(ByRef f As System.IO.StreamWriter, ByRef gen As ClsGeneratore, fluidoTermoVett As Byte)
        f.WriteLine("<datiGeneratore>")
        Tag(f, "descrizione", gen.descr)
        Tag(f, "potenzaNominale", gen.PhiPnTot, "0.0000000000000000")
        ' co starts from IndCombust, so any fuel index not listed below is written unchanged.
        ' Listed indexes are remapped to the output codes, for example 1 becomes 0 and 0 becomes
        ' 5.
        Dim co As Integer = gen.IndCombust
        Select Case gen.IndCombust
            Case 0  'elettricita
                co = 5
            Case 1 ' Metano
                co = 0
            Case 2 ' Gpl
                co = 1
            Case 3 ' Gasolio
                co = 2
            Case 4 ' Biomassa
                co = 3
            Case 5 ' Dem rinnovabile
                co = 9
            Case -1 ' non definito
                co = 9
        End Select
        Tag(f, "combustibile", co)
        ' Bubic is shifted to zero-based and clamped, so 0 or any negative value is written as 0.
        Dim ubic As Integer = gen.Bubic - 1
        If ubic < 0 Then ubic = 0
        Tag(f, "ubicazione", ubic)
        Tag(f, "fluidoTermovettore", fluidoTermoVett)
        TagRisultati(f, gen)
        f.WriteLine("</datiGeneratore>")
    End Sub

    Private Sub TagDatiGeneratore(ByRef f As System.IO.StreamWriter, ByRef vent As ClsVentilatore)
        f.WriteLine("<datiGeneratore>")
        Tag(f, "descrizione", vent.descr)
        Tag(f, "potenzaNominale", vent.WelN, "0.0000000000000000")
        ' A ventilator is always written with fixed fuel, location and fluid codes and with its
        ' nominal electric power WelN.
        Tag(f, "combustibile", 5)
        Tag(f, "ubicazione", 2)
        Tag(f, "fluidoTermovettore", 1)
        TagRisultati(f, vent)
        f.WriteLine("</datiGeneratore>")
    End Sub

    Private Sub TagRisultati(ByRef f As System.IO.StreamWriter, ByRef gen As ClsGeneratore)
        f.WriteLine("<risultati>")
        ' SPF is written only for heat pumps. Cooling service (Bservizio = 3) casts to ClsPompaC
        ' and anything else to ClsPompaH, so the object must really be of that subtype.
        If gen.CatGen = ClsGeneratore.EnumCatGen.PompaCalore Then
            If gen.Bservizio = 3 Then
                Tag(f, "SPF", CType(gen, ClsPompaC).COPm, "0.0000000000000000")
            Else
                Tag(f, "SPF", CType(gen, ClsPompaH).COPm, "0.0000000000000000")
            End If
        End If
        TagValoriMensili(f, gen)
        TagValoriAnnuali(f, gen)
        f.WriteLine("</risultati>")
    End Sub


    Private Sub TagRisultati(ByRef f As System.IO.StreamWriter, ByRef vent As ClsVentilatore)
        f.WriteLine("<risultati>")
        TagValoriMensili(f, vent)
        TagValoriAnnuali(f, vent)
        f.WriteLine("</risultati>")
    End Sub

    Private Sub TagValoriAnnuali(ByRef f As System.IO.StreamWriter, ByRef ST As ClsSolTerm)
        f.WriteLine("<valoriAnnuali>")
        ' Produced energy is the sum of the heating and hot-water subsystems. Each useful share is
        ' capped at ST.QoutTot, and the extra is the surplus above ST.QoutTot, floored at zero.
        ' For example, H = 300, W = 200 and QoutTot = 400 give produced 500, useful H 300, useful
        ' W 200 and extra 100.
        Tag(f, "energiaProdotta", ST.sttSistH.QoutTot + ST.sttSistW.QoutTot, "0.0000000000000000")
        Tag(f, "energiaUtileH", Math.Min(ST.sttSistH.QoutTot, ST.QoutTot), "0.0000000000000000")
        Tag(f, "energiaUtileW", Math.Min(ST.sttSistW.QoutTot, ST.QoutTot), "0.0000000000000000")
        Tag(f, "energiaExtra", Math.Max(ST.sttSistH.QoutTot + ST.sttSistW.QoutTot - ST.QoutTot, 0), "0.0000000000000000")
        f.WriteLine("</valoriAnnuali>")
    End Sub

    Private Sub TagValoriMensili(ByRef f As System.IO.StreamWriter, ByRef ST As ClsSolTerm)
        f.WriteLine("<valoriMensili>")
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            ' Same split as the annual overload, applied month by month to Qout(i).
            Tag(f, "energiaProdotta", ST.sttSistH.Qout(i) + ST.sttSistW.Qout(i), "0.0000000000000000")
            Tag(f, "energiaUtileH", Math.Min(ST.sttSistH.Qout(i), ST.Qout(i)), "0.0000000000000000")
            Tag(f, "energiaUtileW", Math.Min(ST.sttSistW.Qout(i), ST.Qout(i)), "0.0000000000000000")
            Tag(f, "energiaExtra", Math.Max(ST.sttSistH.Qout(i) + ST.sttSistW.Qout(i) - ST.Qout(i), 0), "0.0000000000000000")
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")
    End Sub


    Private Sub TagValoriAnnuali(ByRef f As System.IO.StreamWriter, ByRef gen As ClsGeneratore)
        f.WriteLine("<valoriAnnuali>")
        Tag(f, "fabbisogno", gen.QoutTot, "0.0000000000000000")
        Tag(f, "energiaInIngresso", gen.QinTot, "0.0000000000000000")
        Tag(f, "perdite", gen.QlTot, "0.0000000000000000")
        ' Auxiliary energy is always electric. Input energy is added to it only when IndCombust is
        ' 0, which is the electricity fuel index used in TagDatiGeneratore.
        Dim qe As Double = gen.QauxTot
        If gen.IndCombust = 0 Then qe += gen.QinTot
        Tag(f, "energiaElettrica", qe, "0.0000000000000000")
        ' Annual efficiency is taken as stored in gen.Eta and written with four decimals, unlike
        ' the monthly ratio computed below.
        Tag(f, "efficienza", gen.Eta, "0.0000")
        f.WriteLine("</valoriAnnuali>")
    End Sub

    Private Sub TagValoriMensili(ByRef f As System.IO.StreamWriter, ByRef gen As ClsGeneratore)
        f.WriteLine("<valoriMensili>")
        Dim tmp As Double
        Dim qe As Double
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            Tag(f, "fabbisogno", gen.Qout(i), "0.0000000000000000")
            Tag(f, "energiaInIngresso", gen.Qin(i), "0.0000000000000000")
            Tag(f, "perdite", gen.Ql(i), "0.0000000000000000")
            qe = gen.Qaux(i)
            If gen.IndCombust = 0 Then qe += gen.Qin(i)
            Tag(f, "energiaElettrica", qe, "0.0000000000000000")
            ' Monthly efficiency is Qout/Qin, written as 0 when there is no input and clamped at 0
            ' if negative. For example Qout 90 and Qin 100 give 0.9000.
            If gen.Qin(i) = 0 Then
                tmp = 0
            Else
                tmp = gen.Qout(i) / gen.Qin(i)
            End If
            If tmp < 0 Then tmp = 0
            Tag(f, "efficienza", tmp, "0.0000")
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")
    End Sub

    Private Sub TagValoriAnnuali(ByRef f As System.IO.StreamWriter, ByRef vent As ClsVentilatore)
        ' The ventilator has no stored annual need or losses, so both are summed from the monthly
        ' arrays. Losses are Q1ve minus Qve for each month.
        Dim bisogni As Double = 0
        Dim perdite As Double = 0
        For i As Integer = 1 To 12
            bisogni += vent.Qve(i)
            perdite += vent.Q1ve(i) - vent.Qve(i)
        Next
        f.WriteLine("<valoriAnnuali>")
        Tag(f, "fabbisogno", bisogni, "0.0000000000000000")
        Tag(f, "energiaInIngresso", vent.QelTot, "0.0000000000000000")
        Tag(f, "perdite", perdite, "0.0000000000000000")
        ' The same electric total is written as input energy and as electric energy, and
        ' efficiency is always 0.
        Tag(f, "energiaElettrica", vent.QelTot, "0.0000000000000000")
        Tag(f, "efficienza", 0)
        f.WriteLine("</valoriAnnuali>")
    End Sub

    Private Sub TagValoriMensili(ByRef f As System.IO.StreamWriter, ByRef vent As ClsVentilatore)
        f.WriteLine("<valoriMensili>")
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            Tag(f, "fabbisogno", vent.Qve(i), "0.0000000000000000")
            Tag(f, "energiaInIngresso", vent.Qel(i), "0.0000000000000000")
            Tag(f, "perdite", vent.Q1ve(i) - vent.Qve(i), "0.0000000000000000")
            Tag(f, "energiaElettrica", vent.Qel(i), "0.0000000000000000")
            Tag(f, "efficienza", 0)
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")
    End Sub

    Private Sub TagValoreAnnuale(ByRef f As System.IO.StreamWriter, ByRef zo As ClsZona)
        f.WriteLine("<valoreAnnuale>")
        Dim flusso, solare, interni As Double
        For i As Integer = 1 To 12
            ' Months with Prog.Clima.Risc(i) > 0 use a reference of 20 and the others use 26.
            If Prog.Clima.Risc(i) > 0 Then
                flusso += (20 - zo.Btr * (20 - Prog.Clima.Mesi(i).Te)) ' con scelta metodo termo org.
            Else
                flusso += (26 - zo.Btr * (26 - Prog.Clima.Mesi(i).Te)) '  con scelta metodo termo org.
            End If

            ' Monthly rates are multiplied by the days in the month and by 0.024; for example
            ' PhiSol 500 over 31 days gives 372. PhiSol and PhiEx are read without being
            ' recomputed here, so they hold whatever the struttEst calculation last produced, such
            ' as the calls in the monthly overload.
            solare += zo.PhiSol(i) * ZenvozoUtil.giorniMese(i) * 0.024
            interni += (zo.struttEst.PhiExOp(i) + zo.struttEst.PhiExW(i)) * 0.024 * ZenvozoUtil.giorniMese(i)
        Next
        ' modifica per comprendere diagramma dei flussi direzionali
        Tag(f, "extraFlusso", interni, "0.0000000000000000")

        Tag(f, "apportiSolari", solare, "0.0000000000000000")
        ' Internal gains use 365 days for the year, where the monthly overload uses each month's
        ' own day count.
        Tag(f, "apportiInterniSensibili", zo.PhiInt * 365 * 0.024, "0.0000000000000000")
        f.WriteLine("</valoreAnnuale>")
    End Sub

    Private Sub TagValoriMensili(ByRef f As System.IO.StreamWriter, ByRef zo As ClsZona)
        f.WriteLine("<valoriMensili>")
        ' Solar and extra fluxes are recalculated before the loop, so the values written below are
        ' up to date for this zone.
        zo.struttEst.CalcPhiSol()
        zo.struttEst.CalcPhiEx()
        Dim flusso As Double
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            If Prog.Clima.Risc(i) > 0 Then
                ' Temperature is the reference minus Btr times (reference minus the outdoor Te).
                ' For example Btr 0.5 and Te 5 in a heating month give 20 - 0.5 × 15 = 12.5.
                flusso = (20 - zo.Btr * (20 - Prog.Clima.Mesi(i).Te)) ' con scelta metodo termo org.
            Else
                flusso = (26 - zo.Btr * (26 - Prog.Clima.Mesi(i).Te)) '  con scelta metodo termo org.
            End If
            Tag(f, "temperatura", flusso, "0.0000000000000000")
            Tag(f, "apportiSolari", zo.PhiSol(i) * ZenvozoUtil.giorniMese(i) * 0.024, "0.0000000000000000")
            Tag(f, "extraFlusso", (zo.struttEst.PhiExOp(i) + zo.struttEst.PhiExW(i)) * 0.024 * ZenvozoUtil.giorniMese(i), "0.0000000000000000")
            Tag(f, "apportiInterniSensibili", zo.PhiInt * ZenvozoUtil.giorniMese(i) * 0.024, "0.0000000000000000")
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")
    End Sub

    Private Sub TagGeneratore(ByRef f As System.IO.StreamWriter, ByRef gen As ClsGeneratore, fluido As Byte)
        f.WriteLine("<generatore>")

        TagDatiGeneratore(f, gen, fluido)
        ' Cooling service always writes a refrigerating-machine element, whatever CatGen is. Other
        ' services branch on category. Categories not listed, such as solar thermal, get only the
        ' datiGeneratore part.
        If gen.Bservizio = 3 Then
            TagMacchinaFrigorifera(f, CType(gen, ClsPompaC))
        Else
            Select Case gen.CatGen
                Case ClsGeneratore.EnumCatGen.caldaia, ClsGeneratore.EnumCatGen.biomasse
                    TagGeneratoreCombustione(f, CType(gen, ClsCaldaia))
                Case ClsGeneratore.EnumCatGen.PompaCalore
                    TagPompaDiCalore(f, CType(gen, ClsPompaH))
                Case ClsGeneratore.EnumCatGen.cogeneratore
                    TagCogeneratore(f, CType(gen, ClsCogeneratore))
                Case ClsGeneratore.EnumCatGen.Telerisc
                    TagTeleriscaldamento(f, CType(gen, ClsTelerisc))
                Case ClsGeneratore.EnumCatGen.EmissDir
                    TagResistenzaElettrica(f, gen.phiPn)
                Case ClsGeneratore.EnumCatGen.ScaldaAcqua
                    ' Water heaters with TipoGen below 3 are written as gas heaters; all others
                    ' are written as storage boilers.
                    If gen.TipoGen < 3 Then
                        TagScaldaAcquaGas(f, CType(gen, ClsScaldaAcqua))
                    Else
                        TagBollitoreAdAccumulo(f, CType(gen, ClsScaldaAcqua))
                    End If
            End Select
        End If
        f.WriteLine("</generatore>")
    End Sub
    Private Sub TagGeneratore(ByRef f As System.IO.StreamWriter, ByRef vent As ClsVentilatore)
        f.WriteLine("<generatore>")
        TagDatiGeneratore(f, vent)
        ' A ventilator is described as an electric resistance whose power is its nominal electric
        ' power WelN.
        TagResistenzaElettrica(f, vent.WelN)
        f.WriteLine("</generatore>")
    End Sub

    Private Sub TagResistenzaElettrica(ByRef f As System.IO.StreamWriter, ByVal PhiPn As Double)
        f.WriteLine("<resistenzaElettrica>")
        Tag(f, "potenzaElettrica", PhiPn, "0.0000000000000000")
        f.WriteLine("</resistenzaElettrica>")
    End Sub

    Private Sub TagBollitoreAdAccumulo(ByRef f As System.IO.StreamWriter, ByRef sa As ClsScaldaAcqua)
        f.WriteLine("<bollitoreAdAccumulo>")
        Tag(f, "potenzaElettrica", sa.phiPn, "0.0000000000000000")
        f.WriteLine("</bollitoreAdAccumulo>")
    End Sub

    Private Sub TagScaldaAcquaGas(ByRef f As System.IO.StreamWriter, ByRef sa As ClsScaldaAcqua)
        f.WriteLine("<scaldaAcquaGas>")
        Tag(f, "potenzaAusiliari", sa.Waux, "0.0000000000000000")
        f.WriteLine("</scaldaAcquaGas>")
    End Sub

    Private Sub TagTeleriscaldamento(ByRef f As System.IO.StreamWriter, ByRef tr As ClsTelerisc)
        f.WriteLine("<teleriscaldamento>")
        Tag(f, "fattoreDiPerdita", tr.Kss, "0.0000000000000000")
        f.WriteLine("</teleriscaldamento>")
    End Sub

    Private Sub TagCogeneratore(ByRef f As System.IO.StreamWriter, ByRef cog As ClsCogeneratore)
        f.WriteLine("<cogeneratore>")
        Tag(f, "numeroUnitaCogenerative", cog.NrUnit)
        Dim t As Integer = cog.TipoGen - 1
        If t < 0 Then t = 0
        Tag(f, "tipoMotore", t)
        Tag(f, "rendimentoElettricoNominale", cog.EtaEl, "0.0000000000000000")
        Tag(f, "rendimentoTermicoNominale", cog.EtaTer, "0.0000000000000000")
        Tag(f, "potenzaElettricaNominale", cog.PhiElNom, "0.0000000000000000")
        f.WriteLine("</cogeneratore>")
    End Sub

    Private Sub TagPompaDiCalore(ByRef f As System.IO.StreamWriter, ByRef pdc As ClsPompaH)
        f.WriteLine("<pompaDiCalore>")
        Tag(f, "copNominale", pdc.COPm, "0.0000")
        ' The energy source is IndElemIn shifted to zero-based, but BariaInt = 1 overrides it with
        ' 3.
        Dim fe As Byte = pdc.IndElemIn - 1
        If pdc.BariaInt = 1 Then fe = 3
        Tag(f, "fonteEnergetica", fe)
        Dim tip As Byte
        ' TipoGen 1 gives 1 (or 2 when Bmod = 1), TipoGen 2 gives 4 (or 5 when Bmod = 1), and
        ' TipoGen 3 gives 3. Any other TipoGen leaves tip at its default of 0.
        Select Case pdc.TipoGen
            Case 1 'aria - acqua
                If pdc.Bmod = 1 Then
                    tip = 2
                Else
                    tip = 1
                End If
            Case 2 'acqua - acqua
                If pdc.Bmod = 1 Then
                    tip = 5
                Else
                    tip = 4
                End If
            Case 3 ' diretta
                tip = 3
        End Select
        Tag(f, "tipologia", tip)
        Tag(f, "temperaturaCutOff", pdc.ThetaCutOff, "0.0000000000000000")
        ' One 1-based array is reused: it is filled first with the sink temperatures ThetaOut,
        ' then overwritten with the source temperatures ThetaIn.
        Dim temp(12) As Double
        For i As Integer = 1 To 12
            temp(i) = pdc.ThetaOut(i)
        Next
        f.WriteLine("<temperaturePozzo>")
        TagValoriMensili(f, temp)
        f.WriteLine("</temperaturePozzo>")

        For i As Integer = 1 To 12
            temp(i) = pdc.ThetaIn(i)
        Next
        f.WriteLine("<temperatureSorgente>")
        TagValoriMensili(f, temp)
        f.WriteLine("</temperatureSorgente>")

        f.WriteLine("</pompaDiCalore>")
    End Sub
    Private Sub TagMacchinaFrigorifera(ByRef f As System.IO.StreamWriter, ByRef pdc As ClsPompaC)
        f.WriteLine("<macchinaFrigorifera>")
        ' Only the first entry of EER is written.
        Tag(f, "eer", pdc.EER(1), "0.0000")
        Dim tip As Byte
        Select Case pdc.TipoGen
            Case 1 'aria - acqua
                If pdc.Bmod = 1 Then
                    tip = 2
                Else
                    tip = 1
                End If
            Case 2 'acqua - acqua
                If pdc.Bmod = 1 Then
                    tip = 5
                Else
                    tip = 4
                End If
            Case 3 ' diretta
                tip = 3
        End Select
        Tag(f, "tipologia", tip)
        TagFattoriCorrezione(f, pdc)
        f.WriteLine("</macchinaFrigorifera>")
    End Sub
    Private Sub TagFattoriCorrezione(ByRef f As System.IO.StreamWriter, ByRef pdc As ClsPompaC)
        f.WriteLine("<fattoriCorrezione>")
        f.WriteLine("<eta1>")
        Dim tmp(12) As Double
        For i As Integer = 1 To 12
            ' A monthly factor of zero or above 1 is written as 1; values in (0, 1] pass through.
            ' Negative values are kept.
            If pdc.Eta1(i) = 0 Or pdc.Eta1(i) > 1 Then
                tmp(i) = 1
            Else
                tmp(i) = pdc.Eta1(i)
            End If
        Next
        TagValoriMensili(f, tmp)
        f.WriteLine("</eta1>")
        Dim num As Double = 1
        ' Factors CorrEta(2) to CorrEta(7) are written as eta2 to eta7, and any value of 1 or more
        ' is written as 1. For example 1.2 gives 1 and 0.85 stays 0.85.
        If pdc.CorrEta(2) < 1 Then
            Tag(f, "eta2", pdc.CorrEta(2), "0.0000000000000000")
        Else
            Tag(f, "eta2", num, "0.0000000000000000")
        End If
        If pdc.CorrEta(3) < 1 Then
            Tag(f, "eta3", pdc.CorrEta(3), "0.0000000000000000")
        Else
            Tag(f, "eta3", num, "0.0000000000000000")
        End If
        If pdc.CorrEta(4) < 1 Then
            Tag(f, "eta4", pdc.CorrEta(4), "0.0000000000000000")
        Else
            Tag(f, "eta4", num, "0.0000000000000000")
        End If
        If pdc.CorrEta(5) < 1 Then
            Tag(f, "eta5", pdc.CorrEta(5), "0.0000000000000000")
        Else
            Tag(f, "eta5", num, "0.0000000000000000")
        End If
        If pdc.CorrEta(6) < 1 Then
            Tag(f, "eta6", pdc.CorrEta(6), "0.0000000000000000")
        Else
            Tag(f, "eta6", num, "0.0000000000000000")
        End If
        If pdc.CorrEta(7) < 1 Then
            Tag(f, "eta7", pdc.CorrEta(7), "0.0000000000000000")
        Else
            Tag(f, "eta7", num, "0.0000000000000000")
        End If
        f.WriteLine("</fattoriCorrezione>")

    End Sub
    Private Sub TagGeneratoreCombustione(ByRef f As System.IO.StreamWriter, ByRef cald As ClsCaldaia)
        f.WriteLine("<generatoreCombustione>")
        Dim tip As Byte
        ' Only TipoCalc = 1 gives source code 1; any other value gives 0.
        If cald.TipoCalc = 1 Then
            tip = 1
        Else
            tip = 0

        End If
        Tag(f, "fonteRendimento", tip)
        ' Nominal efficiency is written with only two decimals.
        Tag(f, "rendimentoTermicoNominale", cald.EtaPn, "0.00")
        Tag(f, "potenzaAusiliariCaricoNominale", cald.WauxPn, "0.0000000000000000")
        f.WriteLine("</generatoreCombustione>")
    End Sub

    Private Sub TagGenerazione(ByRef f As System.IO.StreamWriter, ByRef generazione As ClsGenerazione, fluido As Byte)
        ' Riscaldamento
        Dim n As Integer = 0
        ' First pass counts the generators that will be written, without writing anything. A
        ' CatGen of 0 is a link resolved through the 1-based indImpH and indGenH into a heating
        ' plant's generator list, and solar thermal generators are not counted. A link that fails
        ' to resolve in this pass is caught and not counted.
        For Each ge As ClsGeneratore In generazione.generatori
            If ge.CatGen = 0 Then ' collegamento diretto a impianto riscaldamento
                Try

                    If Prog.edif.impRisc(ge.indImpH - 1).generazione.generatori(ge.indGenH - 1).CatGen <> ClsGeneratore.EnumCatGen.SolTerm Then
                        n += 1
                    End If
                Catch ex As Exception

                End Try
            Else
                If ge.CatGen <> ClsGeneratore.EnumCatGen.SolTerm Then n += 1
            End If
        Next
        ' When nothing would be written, the generazione element is left out entirely.
        If n <> 0 Then
            f.WriteLine("<generazione>")
            ' With Prior = 0 all generators share one listaGeneratori; otherwise each one gets its
            ' own listaGeneratori, in list order.
            If generazione.Prior = 0 Then
                f.WriteLine("<listaGeneratori>")
                For Each ge As ClsGeneratore In generazione.generatori
                    If ge.CatGen = 0 Then ' collegamento diretto a impianto riscaldamento
                        Dim gest As ClsGeneratore = Prog.edif.impRisc(ge.indImpH - 1).generazione.generatori(ge.indGenH - 1)
                        If gest.CatGen <> ClsGeneratore.EnumCatGen.SolTerm Then TagGeneratore(f, gest, fluido)
                    Else
                        If ge.CatGen <> ClsGeneratore.EnumCatGen.SolTerm Then TagGeneratore(f, ge, fluido)
                    End If
                Next
                f.WriteLine("</listaGeneratori>")
            Else
                For Each ge As ClsGeneratore In generazione.generatori
                    If ge.CatGen = 0 Then ' collegamento diretto a impianto riscaldamento
                        Dim gest As ClsGeneratore = Prog.edif.impRisc(ge.indImpH - 1).generazione.generatori(ge.indGenH - 1)
                        If gest.CatGen <> ClsGeneratore.EnumCatGen.SolTerm Then
                            f.WriteLine("<listaGeneratori>")
                            TagGeneratore(f, gest, fluido)
                            f.WriteLine("</listaGeneratori>")
                        End If
                    Else
                        If ge.CatGen <> ClsGeneratore.EnumCatGen.SolTerm Then
                            f.WriteLine("<listaGeneratori>")
                            TagGeneratore(f, ge, fluido)
                            f.WriteLine("</listaGeneratori>")
                        End If
                    End If
                Next
            End If
            f.WriteLine("</generazione>")
        End If
    End Sub

    Private Sub TagGenerazione(ByRef f As System.IO.StreamWriter, ByRef generazione As List(Of ClsVentilatore))
        ' Unlike the generator overload, this always writes the elements, even for an empty
        ' ventilator list.
        f.WriteLine("<generazione>")
        f.WriteLine("<listaGeneratori>")
        For Each vent As ClsVentilatore In generazione
            TagGeneratore(f, vent)
        Next
        f.WriteLine("</listaGeneratori>")
        f.WriteLine("</generazione>")
    End Sub

End Module
