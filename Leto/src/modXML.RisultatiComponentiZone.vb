' Writes XML elements through a StreamWriter for the project in Prog.edif: calculated results,
' building components (layer stacks and glazing), adjacent spaces and per-zone service data. Each
' Tag routine writes an opening line, then its children through Tag, TagIdentificativo or nested
' routines, then the closing line, so calls must keep the order shown for the output to nest
' correctly. An Index of 0 selects the annual or seasonal totals, while 1 to 12 selects a month
' from the 1-based monthly arrays. Zones are addressed by 1-based indices into zoneH and zoneU,
' and the lighting section numbers unheated zones after all heated ones. The Byte flag bER
' switches a few element names and optional elements.
Partial Module modXML

#Region "Risultati calcolo"

    ''' <summary>
    ''' Leaves no trace when the lighting total QinTot is zero or negative, so neither a month nor
    ''' the annual block gets an empty lighting element. Index 0 reads the Tot fields and 1 to 12
    ''' read the monthly arrays at that position. QP is the sum of the renewable and non-renewable
    ''' parts, e.g. QpRen 10 and QpNren 30 give 40.00.
    ''' </summary>
    Private Sub TagIlluminazione(ByRef f As System.IO.StreamWriter, Index As Integer)
        If Prog.edif.impIll.QinTot <= 0.0 Then Exit Sub
        f.WriteLine("<illuminazione>")

        With Prog.edif.impIll
            If Index = 0 Then
                'inverno - estate
                Tag(f, "Qel", .QelTot, "0.00")
                f.WriteLine("<energiaPrimaria>")
                Tag(f, "QPnr", .QpNrenTot, "0.00")
                Tag(f, "QPr", .QpRenTot, "0.00")
                Tag(f, "QP", .QpRenTot + .QpNrenTot, "0.00")
                f.WriteLine("</energiaPrimaria>")
            Else
                'mese
                Tag(f, "Qel", .Qel(Index), "0.00")
                f.WriteLine("<energiaPrimaria>")
                Tag(f, "QPnr", .QpNren(Index), "0.00")
                Tag(f, "QPr", .QpRen(Index), "0.00")
                Tag(f, "QP", .QpRen(Index) + .QpNren(Index), "0.00")
                f.WriteLine("</energiaPrimaria>")
            End If
        End With

        f.WriteLine("</illuminazione>")

    End Sub

    ''' <summary>
    ''' Mirrors TagIlluminazione for the transport system. It is skipped when impTrasp.QinTot is not
    ''' positive, uses totals for Index 0 and uses the monthly arrays otherwise.
    ''' </summary>
    Private Sub TagTrasporto(ByRef f As System.IO.StreamWriter, Index As Integer)
        If Prog.edif.impTrasp.QinTot <= 0.0 Then Exit Sub
        f.WriteLine("<trasporto>")

        With Prog.edif.impTrasp
            If Index = 0 Then
                'inverno - estate
                Tag(f, "Qel", .QelTot, "0.00")
                f.WriteLine("<energiaPrimaria>")
                Tag(f, "QPnr", .QpNrenTot, "0.00")
                Tag(f, "QPr", .QpRenTot, "0.00")
                Tag(f, "QP", .QpRenTot + .QpNrenTot, "0.00")
                f.WriteLine("</energiaPrimaria>")
            Else
                'mese
                Tag(f, "Qel", .Qel(Index), "0.00")
                f.WriteLine("<energiaPrimaria>")
                Tag(f, "QPnr", .QpNren(Index), "0.00")
                Tag(f, "QPr", .QpRen(Index), "0.00")
                Tag(f, "QP", .QpRen(Index) + .QpNren(Index), "0.00")
                f.WriteLine("</energiaPrimaria>")
            End If
        End With

        f.WriteLine("</trasporto>")

    End Sub

    ''' <summary>
    ''' Writes twelve month elements, each holding every service in a fixed order with the month
    ''' number as Index. Ventilation, lighting and transport need no certificate, and lighting and
    ''' transport may add nothing for a month when their totals are not positive.
    ''' </summary>
    Private Sub TagValoriMensiliFabb(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<valoriMensili>")

        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            TagRiscaldamento(f, i, cert)
            TagRaffrescamento(f, i, cert)
            TagAcs(f, i, cert)
            TagVentilazione(f, i)
            TagIlluminazione(f, i)
            TagTrasporto(f, i)
            f.WriteLine("</mese>")
        Next

        f.WriteLine("</valoriMensili>")
    End Sub

    ''' <summary>
    ''' Uses the same service sequence as the monthly block but passes Index 0, which the service
    ''' routines read as the annual totals.
    ''' </summary>
    Private Sub TagValoriAnnualiFabb(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<valoriAnnuali>")
        TagRiscaldamento(f, 0, cert)
        TagRaffrescamento(f, 0, cert)
        TagAcs(f, 0, cert)
        TagVentilazione(f, 0)
        TagIlluminazione(f, 0)
        TagTrasporto(f, 0)
        f.WriteLine("</valoriAnnuali>")
    End Sub

    Private Sub TagFabbisogni(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato)
        ' The monthly block must come before the annual one inside this element.
        f.WriteLine("<fabbisogni>") '00.10

        TagValoriMensiliFabb(f, cert) '00.20
        TagValoriAnnualiFabb(f, cert)

        f.WriteLine("</fabbisogni>") '00.10
    End Sub

    Private Sub TagEdificioReale(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato)
        ' Child order is fixed: general results, performance indices, CO2, renewable shares,
        ' electricity, then needs.
        f.WriteLine("<edificioReale>")

        TagRisultatiGenerali(f, cert) '00.10
        TagIndiciPrestazione(f, cert)
        TagEmissioniCO2(f, cert)
        TagPercentualiFontiRinnovabili(f, cert)
        TagEnergiaElettrica(f)
        TagFabbisogni(f, cert)

        f.WriteLine("</edificioReale>")
    End Sub

    Private Sub TagRisultatiCalcolo(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato)
        ' The period comes first, then the two reference-building variants, then the real
        ' building.
        f.WriteLine("<risultatiCalcolo>")

        TagPeriodo(f, cert)
        TagEdificioRiferimentoCL(f, cert)
        TagEdificioRiferimentoRM(f, cert)
        TagEdificioReale(f, cert)

        f.WriteLine("</risultatiCalcolo>")
    End Sub

#End Region

#Region "Componenti"

    ''' <summary>
    ''' Writes all layer stacks and then all glazing types from the project lists, passing bER down
    ''' so optional elements depend on it.
    ''' </summary>
    Private Sub TagComponenti(ByRef f As System.IO.StreamWriter, bER As Byte)
        f.WriteLine("<componenti>")

        TagListaStratigrafie(f, bER)
        TagListaVetrate(f, bER)

        f.WriteLine("</componenti>")
    End Sub

    Private Sub TagListaStratigrafie(ByRef f As System.IO.StreamWriter, bER As Byte)
        f.WriteLine("<listaStratigrafie>")
        ' The loop counts from 1 and TagStratigrafia subtracts 1, so every wall in ParProg is
        ' written once. An empty list leaves an empty container.
        For i As Integer = 1 To Prog.edif.ParProg.Count
            TagStratigrafia(f, i, bER)
        Next


        f.WriteLine("</listaStratigrafie>")
    End Sub

    Private Sub TagStratigrafia(ByRef f As System.IO.StreamWriter, Index As Integer, bER As Byte)
        f.WriteLine("<stratigrafia>")

        ' Index is 1-based, so Index 1 reads the first wall in ParProg.
        Dim par As torvemex.base.ClsPareteLeto = Prog.edif.ParProg(Index - 1)
        Dim descrTx As String = par.Descr
        ' The short identifier keeps descriptions up to 38 characters whole and cuts longer ones
        ' to their first 37, e.g. 45 characters become 37. The full text is still passed as the
        ' second argument.
        If descrTx.Length > 38 Then descrTx = descrTx.Substring(0, 37)
        TagIdentificativo(f, descrTx, par.Descr)
        Tag(f, "conduttanza", par.U, "0.0000000000000000")

        f.WriteLine("<listaStrati>")
        ' With no materials, one new ClsMateriale is written so listaStrati is never empty.
        ' TagStrato turns any zero conductivity, heat capacity, density or resistance of that
        ' material into 1.0.
        If par.materiali.Count = 0 Then
            Dim m As New torvemex.base.ClsMateriale
            TagStrato(f, m, bER)
        Else
            For Each m As torvemex.base.ClsMateriale In par.materiali
                TagStrato(f, m, bER)
            Next
        End If
        f.WriteLine("</listaStrati>")


        f.WriteLine("</stratigrafia>")
    End Sub

    ''' <summary>
    ''' Maps the material category code to tipoStrato: MUR and SOL give 1, INA gives 2, IMP gives 3,
    ''' and any other code keeps 0.
    ''' </summary>
    Private Sub TagStrato(ByRef f As System.IO.StreamWriter, ByRef mat As torvemex.base.ClsMateriale, bER As Byte)
        f.WriteLine("<strato>")
        Tag(f, "descrizione", mat.Descr)

        Dim tipo As Byte = 0
        Select Case mat.cat
            Case "MUR", "SOL"
                tipo = 1
            Case "INA"
                tipo = 2
            Case "IMP"
                tipo = 3
        End Select
        Tag(f, "tipoStrato", CInt(tipo))
        Tag(f, "spessore", mat.Spess, "0.0000")
        Dim lambda As Double = mat.Lambda
        ' Only an exact zero is replaced, so that 1.0 is written instead. The same rule is applied
        ' below to specific heat, density and resistance, and negative values pass unchanged.
        If lambda = 0.0 Then lambda = 1.0
        Tag(f, "conduttivitaTermica", lambda, "0.0000")
        ' Percentage increases appear only when bER is 1, and they are always written as 0.00.
        If bER = 1 Then Tag(f, "maggiorazioneConduttivitaTermicaPercentuale", 0.0, "0.00")
        Dim C As Double = mat.C
        If C = 0.0 Then C = 1.0
        ' Format "0" rounds to a whole number, e.g. 840.6 is written as 841.
        Tag(f, "caloreSpecifico", C, "0")
        Dim rho As Double = mat.Rho
        If rho = 0.0 Then rho = 1.0
        Tag(f, "densita", rho, "0.0000000000000000")
        Dim res As Double = mat.Res
        If res = 0.0 Then res = 1.0
        ' Up to eight decimals are written with trailing zeros dropped, e.g. 0.25 stays 0.25
        ' rather than being padded.
        Tag(f, "resistenzaTermica", res, "0.########")
        If bER = 1 Then Tag(f, "maggiorazioneResistenzaTermicaPercentuale", 0.0, "0.00")

        f.WriteLine("</strato>")
    End Sub

    ''' <summary>
    ''' Like the wall list, loops 1-based over FinProg so that TagVetrata can index with Index - 1.
    ''' </summary>
    Private Sub TagListaVetrate(ByRef f As System.IO.StreamWriter, bER As Byte)
        f.WriteLine("<listaVetrate>")

        For i As Integer = 1 To Prog.edif.FinProg.Count
            TagVetrata(f, i, bER)
        Next

        f.WriteLine("</listaVetrate>")
    End Sub

    ''' <summary>
    ''' Uses the same 38/37 character rule for the identifier as the walls, then writes the glass
    ''' before the frame.
    ''' </summary>
    Private Sub TagVetrata(ByRef f As System.IO.StreamWriter, Index As Integer, bER As Byte)
        Dim fi As torvemex.base.ClsFinestra = Prog.edif.FinProg(Index - 1)
        f.WriteLine("<vetrata>")

        Dim descrTx As String = fi.Descr
        If descrTx.Length > 38 Then descrTx = descrTx.Substring(0, 37)
        TagIdentificativo(f, descrTx, fi.Descr)

        TagVetro(f, fi, bER)

        TagTelaio(f, fi.Telaio)

        f.WriteLine("</vetrata>")
    End Sub

    Private Sub TagVetro(ByRef f As System.IO.StreamWriter, ByRef fi As torvemex.base.ClsFinestra, bER As Byte)
        f.WriteLine("<vetro>")
        Tag(f, "descrizione", fi.Trasp.Descr)

        ' tipoVetro follows the pane count and whether IndEps is zero. One pane gives 0, two panes
        ' give 1 or 2, and three panes give 3 or 4. Any other count stays 0, e.g. two panes with a
        ' nonzero IndEps give 2.
        Dim tipo As Byte = 0
        Select Case fi.Trasp.NrVetri
            Case 1
                tipo = 0
            Case 2
                If fi.Trasp.IndEps = 0 Then
                    tipo = 1
                Else
                    tipo = 2
                End If
            Case 3
                If fi.Trasp.IndEps = 0 Then
                    tipo = 3
                Else
                    tipo = 4
                End If
        End Select
        Tag(f, "tipoVetro", CInt(tipo))

        ' The spacer value is written only when Psi is positive. Otherwise, with bER 1 a fixed 1
        ' is written, and with any other bER the element is left out.
        If fi.GiuntoTrasp.Psi > 0.0 Then
            Tag(f, "trasmittanzaDistanziatore", fi.GiuntoTrasp.Psi, "0.0000000000000000")
        ElseIf bER = 1 Then
            Tag(f, "trasmittanzaDistanziatore", 1) 'gestione ER_VVFF
        End If

        Tag(f, "trasmittanzaVetro", fi.Trasp.U, "0.0000000000000000")
        f.WriteLine("</vetro>")
    End Sub

    Private Sub TagTelaio(ByRef f As System.IO.StreamWriter, ByRef tel As torvemex.base.ClsTelaio)
        f.WriteLine("<telaio>")
        Tag(f, "descrizione", tel.Descr)

        Dim tipo As Byte = 0
        ' Frame material codes 1 to 3 give 0, 4 and 5 give 1, 6 gives 2 and 7 gives 3; any other
        ' code stays 0. For example, TipoMat 5 writes tipoTelaio 1.
        Select Case tel.TipoMat
            Case 1 To 3
                tipo = 0
            Case 4, 5
                tipo = 1
            Case 6
                tipo = 2
            Case 7
                tipo = 3
        End Select
        Tag(f, "tipoTelaio", CInt(tipo))

        Tag(f, "trasmittanza", tel.U, "0.0000000000000000")
        f.WriteLine("</telaio>")
    End Sub
#End Region

#Region "Altri ambienti confinanti"

    Private Sub TagAltriAmbientiConfinanti(ByRef f As System.IO.StreamWriter)
        f.WriteLine("<altriAmbientiConfinanti>")

        f.WriteLine("<ambientiNonClimatizzati>")
        ' With no unheated zones, Index 0 writes one entry built from a new ClsZona with
        ' identifier zonaU0, so this list always has at least one ambiente.
        If Prog.edif.zoneU.Count = 0 Then
            TagAmbiente(f, 0)
        Else
            For i As Integer = 1 To Prog.edif.zoneU.Count
                TagAmbiente(f, i)
            Next
        End If
        f.WriteLine("</ambientiNonClimatizzati>")

        f.WriteLine("<ambientiClimatizzati>")
        ' The climatized section always holds exactly one entry, taken from the parameterless
        ' overload with fixed literal values.
        TagAmbiente(f)
        f.WriteLine("</ambientiClimatizzati>")

        f.WriteLine("</altriAmbientiConfinanti>")
    End Sub

    ''' <summary>
    ''' Every value here is a literal, so the output does not depend on project data.
    ''' </summary>
    Private Sub TagAmbiente(ByRef f As System.IO.StreamWriter)
        f.WriteLine("<ambiente>")

        TagIdentificativo(f, "zonaA", "Ambiente riscaldato")
        f.WriteLine("<classificazioneDPR412>0</classificazioneDPR412>")
        f.WriteLine("<temperature>")
        f.WriteLine("<estiva>26.0</estiva>")
        f.WriteLine("<invernale>00.0</invernale>")
        f.WriteLine("</temperature>")

        f.WriteLine("</ambiente>")
    End Sub

    Private Sub TagAmbiente(ByRef f As System.IO.StreamWriter, Index As Integer)
        ' Index 0 keeps the freshly built ClsZona. Any positive Index reads zoneU at Index - 1, so
        ' 1 is the first unheated zone.
        Dim zu As New ClsZona
        If Index > 0 Then zu = Prog.edif.zoneU(Index - 1)
        f.WriteLine("<ambiente>")

        TagIdentificativo(f, "zonaU" & Index, zu.Descr)

        ' Only Tipo 2 marks the space as a serra; every other Tipo writes false.
        If zu.Tipo = 2 Then
            f.WriteLine("<serra>true</serra>")
        Else
            f.WriteLine("<serra>false</serra>")
        End If

        Tag(f, "btr", zu.Btr, "0.0000000000000000")
        ' Writes 1 minus BsemplHU by string concatenation without the numeric format used
        ' elsewhere, e.g. a BsemplHU of 0 writes 1.
        f.WriteLine("<fonteBtr>" & 1 - zu.BsemplHU & "</fonteBtr>")

        TagValoriMensili(f, zu)
        TagValoreAnnuale(f, zu)

        f.WriteLine("</ambiente>")
    End Sub

#End Region

#Region "Zone"

    Private Sub TagZone(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato, bER As Byte)
        ' Zone groups are written as heating, cooling, water, ventilation, then lighting. Only the
        ' last two depend on bER.
        f.WriteLine("<zone>")

        TagZoneHeating(f, cert)
        TagZoneCooling(f, cert)
        TagZoneWater(f, cert)
        TagZoneVentilation(f, cert, bER)
        TagZoneLighting(f, cert, bER)

        f.WriteLine("</zone>")
    End Sub

    Private Sub TagZoneLighting(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato, bER As Byte)
        'riscaldate
        If bER = 1 Then
            f.WriteLine("<zoneLithing>")
        Else
            f.WriteLine("<zoneLighting>")
        End If

        ' Heated zones come from cert.indZone, and a zone whose lighting QillPtot is not positive
        ' is skipped. Each lighting room of a kept zone gets one zonaL.
        For Each indZona As Integer In cert.indZone
            If Prog.edif.zoneH(indZona - 1).illum.QillPtot <= 0.0 Then Continue For
            For i As Integer = 1 To Prog.edif.zoneH(indZona - 1).illum.locali.Count
                TagZonaL(f, indZona, i)
            Next
        Next

        'non riscaldate
        For indZona As Integer = 1 To Prog.edif.zoneU.Count
            If Prog.edif.zoneU(indZona - 1).illum.QillPtot <= 0.0 Then Continue For
            For i As Integer = 1 To Prog.edif.zoneU(indZona - 1).illum.locali.Count
                TagZonaL(f, Prog.edif.zoneH.Count + indZona, i)
            Next
        Next

        If bER = 1 Then
            f.WriteLine("</zoneLithing>")
        Else
            f.WriteLine("</zoneLighting>")
        End If
    End Sub

    Private Sub TagZonaL(ByRef f As System.IO.StreamWriter, indZo As Integer, indLo As Integer)
        f.WriteLine("<zonaL>")

        Dim z As ClsZona
        ' Decodes the combined index from TagZoneLighting. Values above zoneH.Count address zoneU,
        ' e.g. 6 with 4 heated zones reads zoneU(1); values up to the count read zoneH at indZo -
        ' 1.
        If indZo > Prog.edif.zoneH.Count Then
            'NR
            z = Prog.edif.zoneU(indZo - Prog.edif.zoneH.Count - 1)
        Else
            'riscaldata
            z = Prog.edif.zoneH(indZo - 1)
        End If
        Dim loc As ClsLocIllum = z.illum.locali(indLo - 1)

        TagIdentificativo(f, "zonaL" & indZo & "-" & indLo, loc.descr)
        Tag(f, "tipoLampada", "")
        ' Illuminance is 100 + 200 × IndLux, e.g. an IndLux of 2 gives 500.
        Tag(f, "lux", (100 + 200 * loc.IndLux).ToString)
        ' The yearly need is Pn × FC × (TdAnno × Fo × FdAnno + TnAnno × Fo). For example, Pn 1, FC
        ' 1, Fo 1, FdAnno 0.5, TdAnno 2000 and TnAnno 500 give 1000 + 500 = 1500.
        Dim kWh As Double = loc.Pn * loc.FC * (z.illum.TdAnno * loc.Fo * loc.FdAnno + z.illum.TnAnno * loc.Fo)
        ' The value goes through kWh.ToString and VirgPunto rather than the fixed-decimal format
        ' used by the other numbers.
        Tag(f, "fabbisogno", torvemex.base.ZenvozoUtil.VirgPunto(kWh.ToString))

        f.WriteLine("</zonaL>")
    End Sub

    Private Sub TagZoneVentilation(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato, bER As Byte)
        f.WriteLine("<zoneVentilation>")

        ' One zonaV is written for each zone index in the certificate, with no filter on the
        ' ventilation type.
        For Each indZona As Integer In cert.indZone
            TagZonaV(f, indZona, bER)
        Next

        f.WriteLine("</zoneVentilation>")
    End Sub

    Private Sub TagZonaV(ByRef f As System.IO.StreamWriter, Index As Integer, bER As Byte)
        f.WriteLine("<zonaV>")

        ' Index is a 1-based position in zoneH, as in the other per-zone writers.
        Dim z As ClsZona = Prog.edif.zoneH(Index - 1)

        TagIdentificativo(f, "zonaV" & Index, z.Descr)
        ' Only TipoVent 0 counts as non-mechanical; any other value writes true.
        If z.vent.TipoVent = 0 Then
            Tag(f, "meccanica", "false")
        Else
            Tag(f, "meccanica", "true")
        End If
        Tag(f, "portataAriaImmissione", z.vent.QveSup, "0.0000000000000000")

        ' When bER is 1, the twelve monthly supply temperatures are averaged into one value, e.g.
        ' a sum of 240 gives 20. Otherwise the twelve months are written as a monthly list.
        If bER = 1 Then
            Dim ThetaSup As Double
            For i As Integer = 1 To 12
                ThetaSup += z.vent.ThetaSup(i)
            Next
            ThetaSup /= 12
            Tag(f, "temperaturaImmissione", ThetaSup, "0.0000000000000000")
        Else
            f.WriteLine("<temperaturaImmissione>")
            ' The array has 13 slots and slot 0 is left unused, so months 1 to 12 sit at the same
            ' index as in ThetaSup.
            Dim tupleBis(12) As Double
            For i As Integer = 1 To 12
                tupleBis(i) = z.vent.ThetaSup(i)
            Next
            TagValoriMensili(f, tupleBis)
            f.WriteLine("</temperaturaImmissione>")
        End If

        Tag(f, "portataAriaEstrazione", z.vent.QveExt, "0.0000000000000000")
        ' CInt rounds Besp to the nearest integer, and halves go to the even neighbour.
        Tag(f, "facciateEsposte", CInt(z.vent.Besp))
        ' Perm is shifted down by one, so a Perm of 1 is written as 0.
        Tag(f, "permeabilitaInvolucro", z.vent.Perm - 1)
        Tag(f, "n50", z.vent.N50, "0.0000000000000000")

        f.WriteLine("<fabbisogno>")
        Dim tuple(12) As Double
        For i As Integer = 1 To 12
            ' The monthly need adds the heating and cooling ventilation values, and the annual
            ' value below adds their totals in the same way.
            tuple(i) = z.QHveEff(i) + z.QCveEff(i)
        Next
        TagValoriMensili(f, tuple)

        Tag(f, "valoreAnnuale", z.QHveEffTot + z.QCveEffTot, "0.0000000000000000")
        f.WriteLine("</fabbisogno>")

        f.WriteLine("</zonaV>")
    End Sub

    Private Sub TagZoneWater(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<zoneWater>")

        ' One zonaW is written for each zone index in the certificate.
        For Each indZona As Integer In cert.indZone
            TagZonaW(f, indZona)
        Next
        f.WriteLine("</zoneWater>")
    End Sub

    Private Sub TagZonaW(ByRef f As System.IO.StreamWriter, Index As Integer)
        f.WriteLine("<zonaW>")

        Dim z As ClsZona = Prog.edif.zoneH(Index - 1)

        TagIdentificativo(f, "zonaW" & Index, z.Descr)
        Tag(f, "fabbisognoGiornaliero", z.fabbAcs.Vw, "0.0000000000000000")
        Tag(f, "temperaturaErogazione", z.fabbAcs.ThetaEr, "0.0000000000000000")
        ' The mains temperature comes from the project climate Tme, so every zone gets the same
        ' value.
        Tag(f, "temperaturaRete", Prog.Clima.Tme, "0.0000000000000000")

        f.WriteLine("<fabbisogno>")
        ' Like the ventilation arrays, slot 0 stays unused and months 1 to 12 are copied from Qhw.
        Dim tuple(12) As Double
        For i As Integer = 1 To 12
            tuple(i) = z.Qhw(i)
        Next
        TagValoriMensili(f, tuple)
        Tag(f, "valoreAnnuale", z.QhwTot, "0.0000000000000000")
        f.WriteLine("</fabbisogno>")

        f.WriteLine("</zonaW>")
    End Sub

    Private Sub TagZoneCooling(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato)
        f.WriteLine("<zoneCooling>")

        For Each indZona As Integer In cert.indZone
            ' Only zones with an IDimpRaffr above 0 are written. That value is a 1-based position
            ' in impRaffr.
            If Prog.edif.zoneH(indZona - 1).IDimpRaffr > 0 Then TagZonaC(f, indZona)
        Next

        f.WriteLine("</zoneCooling>")
    End Sub

    Private Sub TagZonaC(ByRef f As System.IO.StreamWriter, Index As Integer)
        f.WriteLine("<zonaC>")

        Dim z As ClsZona = Prog.edif.zoneH(Index - 1)

        TagIdentificativo(f, "zonaC" & Index, z.Descr)
        Tag(f, "superficieNetta", z.AreaN, "0.0000000000000000")
        Tag(f, "volumeNetto", z.VolN, "0.0000000000000000")
        Tag(f, "altezzaNettaMedia", z.Alt, "0.0000000000000000")

        ' The cooling system is impRaffr at IDimpRaffr - 1, and its emiss and regol lists are read
        ' at the zone position Index - 1.
        TagEmissione(f, Prog.edif.impRaffr(z.IDimpRaffr - 1).emiss(Index - 1))
        TagRegolazione(f, Prog.edif.impRaffr(z.IDimpRaffr - 1).regol(Index - 1))
        ' bServ 3 sends TagRisultati down its cooling branch.
        TagRisultati(f, 3, Index)

        f.WriteLine("</zonaC>")
    End Sub

    ''' <summary>
    ''' bServ 3 takes emission and regulation from the zone's cooling system; any other value takes
    ''' them from a heating system.
    ''' </summary>
    Private Sub TagRisultati(ByRef f As System.IO.StreamWriter, bServ As Byte, Index As Integer)
        f.WriteLine("<risultati>")

        Dim z As ClsZona = Prog.edif.zoneH(Index - 1)

        TagInvolucro(f, bServ, Index)

        f.WriteLine("<emissione>")
        If bServ = 3 Then
            'raffrescamento
            TagValoriMensili(f, Prog.edif.impRaffr(z.IDimpRaffr - 1).emiss(Index - 1))
            TagValoriAnnuali(f, Prog.edif.impRaffr(z.IDimpRaffr - 1).emiss(Index - 1))
        Else
            ' Picks the highest-numbered heating system with a positive maxImpRisc for this zone,
            ' e.g. shares {0.4, 0, 0.6} give indImp 3. A zone with none gets a new ClsEmissione(0)
            ' so the element is still complete.
            Dim indImp As Integer = 0
            Dim cont_i As Integer = Prog.edif.impRisc.Count
            For i As Integer = 1 To cont_i
                If z.maxImpRisc(i - 1) > 0.0 Then indImp = i
            Next
            If indImp = 0 Then
                Dim emissV As New ClsEmissione(0)
                TagValoriMensili(f, emissV)
                TagValoriAnnuali(f, emissV)
            Else
                TagValoriMensili(f, Prog.edif.impRisc(indImp - 1).emiss(Index - 1))
                TagValoriAnnuali(f, Prog.edif.impRisc(indImp - 1).emiss(Index - 1))
            End If
        End If
        f.WriteLine("</emissione>")

        f.WriteLine("<regolazione>")
        If bServ = 3 Then
            'raffrescamento
            TagValoriMensili(f, Prog.edif.impRaffr(z.IDimpRaffr - 1).regol(Index - 1))
            TagValoriAnnuali(f, Prog.edif.impRaffr(z.IDimpRaffr - 1).regol(Index - 1))
        Else
            ' Repeats the same search as the emission block, so regulation comes from the same
            ' heating system. A new ClsRegolazione(0) is used when none applies.
            Dim indImp As Integer = 0
            Dim cont_i As Integer = Prog.edif.impRisc.Count
            For i As Integer = 1 To cont_i
                If z.maxImpRisc(i - 1) > 0.0 Then indImp = i
            Next
            If indImp = 0 Then
                Dim regV As New ClsRegolazione(0)
                TagValoriMensili(f, regV)
                TagValoriAnnuali(f, regV)
            Else
                TagValoriMensili(f, Prog.edif.impRisc(indImp - 1).regol(Index - 1))
                TagValoriAnnuali(f, Prog.edif.impRisc(indImp - 1).regol(Index - 1))
            End If
        End If
        f.WriteLine("</regolazione>")

        f.WriteLine("</risultati>")

    End Sub

    ''' <summary>
    ''' The annual electrical energy adds auxiliary and humidification electricity, QauxTot +
    ''' QhumElTot.
    ''' </summary>
    Private Sub TagValoriAnnuali(ByRef f As System.IO.StreamWriter, ByRef uta As ClsUta)
        f.WriteLine("<valoriAnnuali>")
        Tag(f, "fabbisogno", uta.QndTot, "0.0000000000000000")
        Tag(f, "energiaElettrica", uta.QauxTot + uta.QhumElTot, "0.0000000000000000")
        f.WriteLine("</valoriAnnuali>")
    End Sub

    ''' <summary>
    ''' Writes months 1 to 12, and each month adds Qaux and QhumEl at that index.
    ''' </summary>
    Private Sub TagValoriMensili(ByRef f As System.IO.StreamWriter, ByRef uta As ClsUta)
        f.WriteLine("<valoriMensili>")
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            Tag(f, "fabbisogno", uta.Qnd(i), "0.0000000000000000")
            Tag(f, "energiaElettrica", uta.Qaux(i) + uta.QhumEl(i), "0.0000000000000000")
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")
    End Sub

    ''' <summary>
    ''' Writes distribution totals: output, input, losses and auxiliary electricity, plus efficiency
    ''' Eta with four decimals.
    ''' </summary>
    Private Sub TagValoriAnnuali(ByRef f As System.IO.StreamWriter, ByRef di As ClsDistribuzione)
        f.WriteLine("<valoriAnnuali>")
        Tag(f, "fabbisogno", di.QoutTot, "0.0000000000000000")
        Tag(f, "energiaInIngresso", di.QinTot, "0.0000000000000000")
        Tag(f, "perdite", di.QlTot, "0.0000000000000000")
        Tag(f, "energiaElettrica", di.QauxTot, "0.0000000000000000")
        Tag(f, "efficienza", di.Eta, "0.0000")
        f.WriteLine("</valoriAnnuali>")
    End Sub

    ''' <summary>
    ''' The monthly arrays are read at 1 to 12, while efficienza writes the same single Eta value in
    ''' every month.
    ''' </summary>
    Private Sub TagValoriMensili(ByRef f As System.IO.StreamWriter, ByRef di As ClsDistribuzione)
        f.WriteLine("<valoriMensili>")
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            Tag(f, "fabbisogno", di.Qout(i), "0.0000000000000000")
            Tag(f, "energiaInIngresso", di.Qin(i), "0.0000000000000000")
            Tag(f, "perdite", di.Ql(i), "0.0000000000000000")
            Tag(f, "energiaElettrica", di.Qaux(i), "0.0000000000000000")
            Tag(f, "efficienza", di.Eta, "0.0000")
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")
    End Sub

    ''' <summary>
    ''' Writes literal zeros for all five fields without reading ci.
    ''' </summary>
    Private Sub TagValoriAnnuali(ByRef f As System.IO.StreamWriter, ByRef ci As ClsCircuito)
        f.WriteLine("<valoriAnnuali>")
        Tag(f, "fabbisogno", 0)
        Tag(f, "energiaInIngresso", 0)
        Tag(f, "perdite", 0)
        Tag(f, "energiaElettrica", 0)
        Tag(f, "efficienza", 0)
        f.WriteLine("</valoriAnnuali>")
    End Sub

    ''' <summary>
    ''' Like the annual overload, each of the twelve months gets literal zeros and ci is not read.
    ''' </summary>
    Private Sub TagValoriMensili(ByRef f As System.IO.StreamWriter, ByRef ci As ClsCircuito)
        f.WriteLine("<valoriMensili>")
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            Tag(f, "fabbisogno", 0)
            Tag(f, "energiaInIngresso", 0)
            Tag(f, "perdite", 0)
            Tag(f, "energiaElettrica", 0)
            Tag(f, "efficienza", 0)
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")
    End Sub

    ''' <summary>
    ''' Writes the regulation totals in the same field order as the distribution overload, ending
    ''' with Eta to four decimals.
    ''' </summary>
    Private Sub TagValoriAnnuali(ByRef f As System.IO.StreamWriter, ByRef reg As ClsRegolazione)
        f.WriteLine("<valoriAnnuali>")
        Tag(f, "fabbisogno", reg.QoutTot, "0.0000000000000000")
        Tag(f, "energiaInIngresso", reg.QinTot, "0.0000000000000000")
        Tag(f, "perdite", reg.QlTot, "0.0000000000000000")
        Tag(f, "energiaElettrica", reg.QauxTot, "0.0000000000000000")
        Tag(f, "efficienza", reg.Eta, "0.0000")
        f.WriteLine("</valoriAnnuali>")
    End Sub

#End Region

End Module
