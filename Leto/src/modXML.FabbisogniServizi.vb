' Writes the energy-need and services sections of an XML report (electricity, heating, cooling,
' hot water and ventilation), one private Sub per section, each appending nested elements to a
' shared StreamWriter through the Tag helper. All figures are read from the global Prog.edif
' building model; the only arithmetic done here is sums, output-weighted averages, unit scaling
' and one efficiency fallback. The heating, cooling and hot-water writers take a certificate whose
' indZone list holds 1-based zone numbers that select which zones are summed. They also take an
' Index: 0 selects the annual *Tot values, and any other value selects that period's array entry.
' Each Sub writes only its own element, so where it lands in the document depends on when the
' caller invokes it.
Imports torvemex.base.ZenvozoUtil

Partial Module modXML

    ''' <summary>
    ''' Takes no Index and reads only the *Tot fields, so it always writes totals. Qelrete is the
    ''' delivered total from ElettrRes, QelPL and Qelexp each add the photovoltaic and ElettrRes
    ''' contributions, and Qrdel is always the literal 0.00.
    ''' </summary>
    Private Sub TagEnergiaElettrica(ByRef f As System.IO.StreamWriter)

        f.WriteLine("<energiaElettrica>")
        Tag(f, "Qelrete", Prog.edif.ElettrRes.QdelTot, "0.00") 'ctrl utile in presenza di altri carichi nel Led che non siano autoconsumo ed entri nel mismatch

        ' For example, Qprodtot of 1200 from photovoltaics and 300 from ElettrRes gives QelPL
        ' 1500.00.
        Tag(f, "QelPL", Prog.edif.FotoVoltTot.Elettr.Qprodtot + Prog.edif.ElettrRes.Qprodtot, "0.00") 'autoconsumo specifico (produzione + accumulo)
        Tag(f, "Qrdel", "0.00")
        Tag(f, "Qelexp", Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot, "0.00") 'autoconsumo (produzione + accumulo)
        f.WriteLine("</energiaElettrica>")

    End Sub

    ''' <summary>
    ''' Builds the heating block in stages. Envelope figures are summed over the certificate's
    ''' zones, and emission and regulation over each heating impianto. Distribution, storage,
    ''' generation, auxiliaries and primary energy are read from the combined impRiscTot. Fuel
    ''' entries close the block.
    ''' </summary>
    Private Sub TagRiscaldamento(ByRef f As System.IO.StreamWriter, ByVal Index As Integer, ByRef cert As Leto.ClsCertificato)

        f.WriteLine("<riscaldamento>")

        ' Running sums for the envelope section; each starts at zero, so a certificate with an
        ' empty indZone writes 0.00 for all of them.
        Dim SomQHex As Double = 0.0#
        Dim SomQHtr As Double = 0.0#
        Dim SomQHve As Double = 0.0#
        Dim SomQHsol As Double = 0.0#
        Dim SomQHint As Double = 0.0#
        Dim SomQHhum As Double = 0.0#
        Dim SomQHfab As Double = 0.0#
        Dim SomQHnd As Double = 0.0#
        Dim SomQHimp As Double = 0.0#

        Dim Zona As ClsZona
        ' indZone holds 1-based zone numbers, hence the i - 1 when indexing zoneH.
        For Each i As Integer In cert.indZone
            Zona = Prog.edif.zoneH(i - 1)
            ' Index 0 reads the annual *Tot properties, while any other Index reads that entry of
            ' the per-period arrays, so the same sums serve annual and period reports.
            If (Index = 0) Then
                SomQHex += Zona.QHexTot
                SomQHtr += Zona.QHtrTot
                SomQHve += Zona.QHveEffTot
                ' Window (W) and opaque (Op) solar gains are merged into a single apportiSolari
                ' value.
                SomQHsol += (Zona.QHsolWtot + Zona.QHsolOpTot)
                SomQHint += Zona.QHintTot
                SomQHhum += Zona.vent.QHhumTot
                SomQHfab += Zona.QHndFabbTot
                ' Qlr is the part of QHndimp beyond QHnd1, and QHimp is QHnd1 itself, so the two
                ' add back to QHndimp; e.g. QHndimp 5000 with QHnd1 4600 gives Qlr 400 and QHimp
                ' 4600.
                SomQHnd += Zona.QHndimpTot - Zona.QHnd1tot
                SomQHimp += Zona.QHnd1tot
            Else
                SomQHex += Zona.QHex(Index)
                SomQHtr += Zona.QHtr(Index)
                SomQHve += Zona.QHveEff(Index)
                SomQHsol += (Zona.QHsolW(Index) + Zona.QHsolOp(Index))
                SomQHint += Zona.QHint(Index)
                SomQHhum += Zona.vent.QHhum(Index)
                SomQHfab += Zona.QHndFabb(Index)
                SomQHnd += Zona.QHndImp(Index) - Zona.QHnd1(Index)
                SomQHimp += Zona.QHnd1(Index)
            End If
        Next

        f.WriteLine("<involucro>")
        Tag(f, "extraFlusso", SomQHex, "0.00")
        Tag(f, "trasmissione", SomQHtr, "0.00")
        Tag(f, "ventilazione", SomQHve, "0.00")
        Tag(f, "apportiSolari", SomQHsol, "0.00")
        Tag(f, "apportiInterni", SomQHint, "0.00")
        Tag(f, "apportiLatenti", SomQHhum, "0.00")
        Tag(f, "QHnd", SomQHfab, "0.00")
        Tag(f, "Qlr", SomQHnd, "0.00")
        Tag(f, "QHimp", SomQHimp, "0.00")
        f.WriteLine("</involucro>")

        Dim SomQeOut As Double = 0.0#
        Dim SomQle As Double = 0.0#
        Dim SomEta As Double = 0.0#
        Dim SomQeOutReg As Double = 0.0#
        Dim SomQleReg As Double = 0.0#
        Dim SomEtaReg As Double = 0.0#
        ' Emission and regulation entries are matched to zones by position: entry ie - 1 of an
        ' impianto's emiss and regol lists counts only when zone number ie is in cert.indZone, so
        ' regol needs at least as many entries as emiss.
        For Each Imp As ClsImpianto In Prog.edif.impRisc
            Dim nEmiss As Integer = Imp.emiss.Count
            For ie As Integer = 1 To nEmiss
                If cert.indZone.Contains(ie) Then
                    Dim Emiss As ClsEmissione = Imp.emiss(ie - 1)
                    Dim Reg As ClsRegolazione = Imp.regol(ie - 1)
                    If Index = 0 Then
                        SomQeOut += Emiss.QoutTot
                        SomQle += Emiss.QlTot
                        ' Eta is multiplied by delivered output so that the average computed after
                        ' the loop is weighted towards the larger emitters.
                        SomEta += (Emiss.Eta * Emiss.QoutTot)
                        SomQeOutReg += Reg.QoutTot
                        SomQleReg += Reg.QlTot
                        SomEtaReg += (Reg.Eta * Reg.QoutTot)
                    Else
                        SomQeOut += Emiss.Qout(Index)
                        SomQle += Emiss.Ql(Index)
                        SomEta += (Emiss.Eta * Emiss.Qout(Index))
                        SomQeOutReg += Reg.Qout(Index)
                        SomQleReg += Reg.Ql(Index)
                        SomEtaReg += (Reg.Eta * Reg.Qout(Index))
                    End If
                End If
            Next
        Next
        ' Turns the weighted sums into output-weighted averages; e.g. Qout 100 at Eta 0.90 and
        ' Qout 300 at Eta 0.95 give (90 + 285) / 400 = 0.9375. The guard skips the division when
        ' no output was summed.
        If (SomQeOut > 0) Then SomEta /= SomQeOut
        If (SomQeOutReg > 0) Then SomEtaReg /= SomQeOutReg

        'riepilogo computo impianti
        f.WriteLine("<impianto>")

        f.WriteLine("<emissione>")
        Tag(f, "QeOut", SomQeOut, "0.00")
        Tag(f, "Qle", SomQle, "0.00")
        Tag(f, "ETAe", SomEta, "0.00")
        f.WriteLine("</emissione>")

        f.WriteLine("<regolazione>")
        Tag(f, "Qlr", SomQleReg, "0.00")
        Tag(f, "ETAr", SomEtaReg, "0.00")
        f.WriteLine("</regolazione>")

        ' From here on the figures come from impRiscTot, the combined heating system, not from the
        ' zone selection, so they do not depend on the certificate.
        Dim ImpTot As Leto.ClsImpianto = Prog.edif.impRiscTot

        f.WriteLine("<distribuzione>")
        If (Index = 0) Then
            Tag(f, "QdOut", ImpTot.distrUtenza.QoutTot, "0.00")
            ' Qld adds the losses of all four distribution stages (user, common, primary,
            ' generator), while QdOut is taken from the user stage alone.
            Tag(f, "Qld", ImpTot.distrUtenza.QlTot + ImpTot.distrComune.QlTot + ImpTot.distrPrim.QlTot + ImpTot.distrGener.QlTot, "0.00")
        Else
            Tag(f, "QdOut", ImpTot.distrUtenza.Qout(Index), "0.00")
            Tag(f, "Qld", ImpTot.distrUtenza.Ql(Index) + ImpTot.distrComune.Ql(Index) + ImpTot.distrPrim.Ql(Index) + ImpTot.distrGener.Ql(Index), "0.00")
        End If
        ' ETAd is the product of the four stage efficiencies, e.g. 0.95 × 0.98 × 1 × 1 = 0.931,
        ' and it is written from the Eta properties whatever Index is.
        Tag(f, "ETAd", ImpTot.distrUtenza.Eta * ImpTot.distrComune.Eta * ImpTot.distrPrim.Eta * ImpTot.distrGener.Eta, "0.00")
        f.WriteLine("</distribuzione>")

        f.WriteLine("<accumulo>")
        ' The storage loss comes from Ql(Index) in both the annual and the period case.
        Tag(f, "Qla", ImpTot.accumulo.Ql(Index), "0.00")
        f.WriteLine("</accumulo>")

        f.WriteLine("<generazione>")
        If (Index = 0) Then
            Tag(f, "QgOut", ImpTot.generazione.QoutTot, "0.00")
            Tag(f, "Qlg", ImpTot.generazione.QlTot, "0.00")
        Else
            Tag(f, "QgOut", ImpTot.generazione.Qout(Index), "0.00")
            Tag(f, "Qlg", ImpTot.generazione.Ql(Index), "0.00")
        End If
        ' A negative Eta triggers a fallback: total output over the generator's total primary
        ' energy, e.g. QoutTot 900 over 600 + 400 gives 0.9. If the result is still negative,
        ' including when there is no primary energy, 0 is written. The fallback always uses annual
        ' totals, even for a period Index.
        Dim etg As Double = ImpTot.generazione.Eta
        If (etg < 0.0#) Then
            If (ImpTot.generazione.QpNrenTot + ImpTot.generazione.QpRenTot > 0.0#) Then etg = ImpTot.generazione.QoutTot / (ImpTot.generazione.QpNrenTot + ImpTot.generazione.QpRenTot)
            If (etg < 0.0#) Then etg = 0.0#
        End If
        ' ETAg is printed with four decimals, while the other efficiencies in this block use two.
        Tag(f, "ETAg", etg, "0.0000")

        'per ora pompe di calore e geotermiche  
        Dim SommaElQint As Double = 0.0#
        ' Only generators whose CatGen is PompaCalore add their electrical input to Qintegrazione.
        ' They are cast to ClsPompaH, so a generator flagged that way but of another class throws
        ' InvalidCastException.
        For Each genImp As Leto.ClsGeneratore In ImpTot.generazione.generatori
            If (genImp.CatGen = ClsGeneratore.EnumCatGen.PompaCalore) Then
                If (Index = 0) Then
                    SommaElQint += CType(genImp, ClsPompaH).QelettrTot
                Else
                    SommaElQint += CType(genImp, ClsPompaH).Qelettr(Index)
                End If
            End If
        Next
        Tag(f, "Qintegrazione", SommaElQint, "0.00")
        f.WriteLine("</generazione>")

        f.WriteLine("<ausiliariElettrici>")
        Dim sommaAux As Double = 0.0#
        ' Emission auxiliaries are summed over every emitter of impRiscTot, with no zone filter,
        ' and read through Qaux(Index) in both cases.
        For Each emissImp As Leto.ClsEmissione In ImpTot.emiss
            sommaAux += (emissImp.Qaux(Index))
        Next
        Tag(f, "ausiliariEmissione", sommaAux, "0.00")

        If (Index = 0) Then
            Tag(f, "ausiliariDistribuzione", ImpTot.distrUtenza.QauxTot + ImpTot.distrComune.QauxTot + ImpTot.distrPrim.QauxTot + ImpTot.distrGener.QauxTot, "0.00")
            Tag(f, "ausiliariGenerazione", ImpTot.generazione.QauxTot, "0.00")
        Else
            Tag(f, "ausiliariDistribuzione", ImpTot.distrUtenza.Qaux(Index) + ImpTot.distrComune.Qaux(Index) + ImpTot.distrPrim.Qaux(Index) + ImpTot.distrGener.Qaux(Index), "0.00")
            Tag(f, "ausiliariGenerazione", ImpTot.generazione.Qaux(Index), "0.00")
        End If
        f.WriteLine("</ausiliariElettrici>")

        'energia primaria risc.
        f.WriteLine("<energiaPrimaria>")
        If (Index = 0) Then
            Tag(f, "QPnr", ImpTot.QpNrenTot, "0.00")
            Tag(f, "QPr", ImpTot.QpRenTot, "0.00")
            Tag(f, "QP", ImpTot.QpRenTot + ImpTot.QpNrenTot, "0.00")
        Else
            Tag(f, "QPnr", ImpTot.QpNren(Index), "0.00")
            Tag(f, "QPr", ImpTot.QpRen(Index), "0.00")
            Tag(f, "QP", ImpTot.QpRen(Index) + ImpTot.QpNren(Index), "0.00")
        End If
        f.WriteLine("</energiaPrimaria>")

        'combustibili
        Dim nImpCmb As Integer = 0
        ' For each heating impianto and each certificate zone, the impianto counts when that
        ' zone's maxImpRisc entry for it is positive. All of its generators are then written, so
        ' an impianto serving two of the selected zones has its generators listed once per zone.
        For idRisc As Integer = 1 To Prog.edif.impRisc.Count
            For Each iz As Integer In cert.indZone
                Dim maxImp As Double = Prog.edif.zoneH(iz - 1).maxImpRisc(idRisc - 1)
                If (maxImp > 0.0#) Then
                    Dim Imp As ClsImpianto = Prog.edif.impRisc(idRisc - 1)
                    nImpCmb += 1

                    For Each gen As Leto.ClsGeneratore In Imp.generazione.generatori
                        f.WriteLine("<combustibile>")
                        Tag(f, "tipoCombustibile", Leto.Scombust(gen.IndCombust))
                        ' With a positive calorific value, the energy input is divided by it to
                        ' give a fuel quantity, e.g. Qin 10000 over PotCal 9.5 gives 1052.632.
                        ' Otherwise Qin is written unchanged, which also avoids dividing by zero.
                        If (gen.PotCal > 0.0#) Then
                            If (Index = 0) Then
                                Tag(f, "cmb", (gen.QinTot / gen.PotCal), "0.000")
                            Else
                                Tag(f, "cmb", (gen.Qin(Index) / gen.PotCal), "0.000")
                            End If
                        Else
                            If (Index = 0) Then
                                Tag(f, "cmb", gen.QinTot, "0.000")
                            Else
                                Tag(f, "cmb", gen.Qin(Index), "0.000")
                            End If
                        End If

                        ' Only the exact unit string "m³" is rewritten to "mc"; every other unit
                        ' passes through as stored.
                        Dim u As String = gen.Um  'in SOFTCAL era mc
                        If (u = "m³") Then u = "mc"
                        Tag(f, "unMisura", u)

                        f.WriteLine("</combustibile>")
                    Next
                End If
            Next
        Next

        ' When no impianto matched any zone, a single empty combustibile element with cmb 0.000 is
        ' written, so the element still appears.
        If (nImpCmb = 0) Then
            f.WriteLine("<combustibile>")
            f.WriteLine("<tipoCombustibile></tipoCombustibile>")
            f.WriteLine("<cmb>0.000</cmb>")
            f.WriteLine("<unMisura></unMisura>")
            f.WriteLine("</combustibile>")
        End If

        f.WriteLine("</impianto>")
        ' Clearing ImpTot drops only the local reference; the impRiscTot object stays in
        ' Prog.edif.
        ImpTot = Nothing

        f.WriteLine("</riscaldamento>")
    End Sub
    ''' <summary>
    ''' Mirrors the heating writer for cooling, with these differences. The impianto block is
    ''' written only when cooling impianti exist and their emission plus regulation output is
    ''' positive. ETAg has no fallback and Qintegrazione is fixed at 0.00. No placeholder fuel entry
    ''' is written, so raffrescamento may hold only its involucro.
    ''' </summary>
    Private Sub TagRaffrescamento(ByRef f As System.IO.StreamWriter, ByVal Index As Integer, ByRef cert As Leto.ClsCertificato)

        f.WriteLine("<raffrescamento>")

        Dim SomQCex As Double = 0.0#
        Dim SomQCtr As Double = 0.0#
        Dim SomQCve As Double = 0.0#
        Dim SomQCsol As Double = 0.0#
        Dim SomQCint As Double = 0.0#
        Dim SomQChum As Double = 0.0#
        Dim SomQChai As Double = 0.0#
        Dim SomQClat As Double = 0.0#
        Dim SomQCimp As Double = 0.0#
        Dim Zona As ClsZona
        For Each i As Integer In cert.indZone
            Zona = Prog.edif.zoneH(i - 1)
            ' QCimp takes QCndImp as a whole with no split into a loss part, so the cooling
            ' envelope has no Qlr.
            If (Index = 0) Then
                SomQCex += Zona.QCexTot
                SomQCtr += Zona.QCtrTot
                SomQCve += Zona.QCveEffTot
                SomQCsol += (Zona.QCsolWtot + Zona.QCsolOpTot)
                SomQCint += Zona.QCintTot
                SomQChum += Zona.vent.QChumTot
                SomQChai += Zona.QCndFabbTot
                SomQCimp += Zona.QCndImpTot
            Else
                SomQCex += Zona.QCex(Index)
                SomQCtr += Zona.QCtr(Index)
                SomQCve += Zona.QCveEff(Index)
                SomQCsol += (Zona.QCsolW(Index) + Zona.QCsolOp(Index))
                SomQCint += Zona.QCint(Index)
                SomQChum += Zona.vent.QChum(Index)
                SomQChai += Zona.QCndFabb(Index)
                SomQCimp += Zona.QCndImp(Index)
            End If
        Next
        f.WriteLine("<involucro>")
        Tag(f, "extraFlusso", SomQCex, "0.00")
        Tag(f, "trasmissione", SomQCtr, "0.00")
        Tag(f, "ventilazione", SomQCve, "0.00")
        Tag(f, "apportiSolari", SomQCsol, "0.00")
        Tag(f, "apportiInterni", SomQCint, "0.00")
        Tag(f, "apportiLatenti", SomQChum, "0.00")
        Tag(f, "QCnd", SomQChai, "0.00")
        Tag(f, "QCimp", SomQCimp, "0.00")
        f.WriteLine("</involucro>")


        ' With no cooling impianti the block is skipped, so impRaffrTot is not read at all.
        If (Prog.edif.impRaffr.Count > 0) Then

            Dim SomQeOut As Double = 0.0#
            Dim SomQle As Double = 0.0#
            Dim SomEta As Double = 0.0#
            Dim SomQeOutReg As Double = 0.0#
            Dim SomQleReg As Double = 0.0#
            Dim SomEtaReg As Double = 0.0#

            For Each Imp As ClsImpianto In Prog.edif.impRaffr
                Dim nEmiss As Integer = Imp.emiss.Count
                For ie As Integer = 1 To nEmiss
                    If cert.indZone.Contains(ie) Then
                        Dim Emiss As ClsEmissione = Imp.emiss(ie - 1)
                        Dim Reg As ClsRegolazione = Imp.regol(ie - 1)
                        If Index = 0 Then
                            SomQeOut += Emiss.QoutTot
                            SomQle += Emiss.QlTot
                            SomEta += (Emiss.Eta * Emiss.QoutTot)
                            SomQeOutReg += Reg.QoutTot
                            SomQleReg += Reg.QlTot
                            SomEtaReg += (Reg.Eta * Reg.QoutTot)
                        Else
                            SomQeOut += Emiss.Qout(Index)
                            SomQle += Emiss.Ql(Index)
                            SomEta += (Emiss.Eta * Emiss.Qout(Index))
                            SomQeOutReg += Reg.Qout(Index)
                            SomQleReg += Reg.Ql(Index)
                            SomEtaReg += (Reg.Eta * Reg.Qout(Index))
                        End If
                    End If
                Next
            Next

            ' When both outputs are zero, nothing reached the selected zones, and the whole
            ' impianto element is omitted rather than written with zeros.
            If (SomQeOut + SomQeOutReg > 0.0#) Then

                If (SomQeOut > 0.0#) Then SomEta = (SomEta / SomQeOut)
                If (SomQeOutReg > 0.0#) Then SomEtaReg = (SomEtaReg / SomQeOutReg)

                'riepilogo computo impianti
                f.WriteLine("<impianto>")

                f.WriteLine("<emissione>")
                Tag(f, "QeOut", SomQeOut, "0.00")
                Tag(f, "Qle", SomQle, "0.00")
                Tag(f, "ETAe", SomEta, "0.00")
                f.WriteLine("</emissione>")

                f.WriteLine("<regolazione>")
                Tag(f, "Qlr", SomQleReg, "0.00")
                Tag(f, "ETAr", SomEtaReg, "0.00")
                f.WriteLine("</regolazione>")

                f.WriteLine("<distribuzione>")
                Dim ImpTot As Leto.ClsImpianto = Prog.edif.impRaffrTot
                If (Index = 0) Then
                    Tag(f, "QdOut", ImpTot.distrUtenza.QoutTot, "0.00")
                    Tag(f, "Qld", ImpTot.distrUtenza.QlTot + ImpTot.distrComune.QlTot + ImpTot.distrPrim.QlTot + ImpTot.distrGener.QlTot, "0.00")
                Else
                    Tag(f, "QdOut", ImpTot.distrUtenza.Qout(Index), "0.00")
                    Tag(f, "Qld", ImpTot.distrUtenza.Ql(Index) + ImpTot.distrComune.Ql(Index) + ImpTot.distrPrim.Ql(Index) + ImpTot.distrGener.Ql(Index), "0.00")
                End If
                Tag(f, "ETAd", ImpTot.distrUtenza.Eta * ImpTot.distrComune.Eta * ImpTot.distrPrim.Eta * ImpTot.distrGener.Eta, "0.00")
                f.WriteLine("</distribuzione>")

                f.WriteLine("<accumulo>")
                Tag(f, "Qla", ImpTot.accumulo.Ql(Index), "0.00")
                f.WriteLine("</accumulo>")

                f.WriteLine("<generazione>")
                If (Index = 0) Then
                    Tag(f, "QgOut", ImpTot.generazione.QoutTot, "0.00")
                    Tag(f, "Qlg", ImpTot.generazione.QlTot, "0.00")
                Else
                    Tag(f, "QgOut", ImpTot.generazione.Qout(Index), "0.00")
                    Tag(f, "Qlg", ImpTot.generazione.Ql(Index), "0.00")
                End If
                ' ETAg is Eta as stored, with no fallback, so it is written whatever its sign.
                Tag(f, "ETAg", ImpTot.generazione.Eta, "0.00")
                Tag(f, "Qintegrazione", "0.00")
                f.WriteLine("</generazione>")

                f.WriteLine("<ausiliariElettrici>")
                Dim sommaAux As Double = 0.0#
                For Each emissImp As Leto.ClsEmissione In ImpTot.emiss
                    sommaAux += (emissImp.Qaux(Index))
                Next
                Tag(f, "ausiliariEmissione", sommaAux, "0.00")

                If (Index = 0) Then
                    Tag(f, "ausiliariDistribuzione", ImpTot.distrUtenza.QauxTot + ImpTot.distrComune.QauxTot + ImpTot.distrPrim.QauxTot + ImpTot.distrGener.QauxTot, "0.00")
                    Tag(f, "ausiliariGenerazione", ImpTot.generazione.QauxTot, "0.00")
                Else
                    Tag(f, "ausiliariDistribuzione", ImpTot.distrUtenza.Qaux(Index) + ImpTot.distrComune.Qaux(Index) + ImpTot.distrPrim.Qaux(Index) + ImpTot.distrGener.Qaux(Index), "0.00")
                    Tag(f, "ausiliariGenerazione", ImpTot.generazione.Qaux(Index), "0.00")
                End If
                f.WriteLine("</ausiliariElettrici>")

                'energia primaria raffr.
                f.WriteLine("<energiaPrimaria>")
                If (Index = 0) Then
                    Tag(f, "QPnr", ImpTot.QpNrenTot, "0.00")
                    Tag(f, "QPr", ImpTot.QpRenTot, "0.00")
                    Tag(f, "QP", ImpTot.QpRenTot + ImpTot.QpNrenTot, "0.00")
                Else
                    Tag(f, "QPnr", ImpTot.QpNren(Index), "0.00")
                    Tag(f, "QPr", ImpTot.QpRen(Index), "0.00")
                    Tag(f, "QP", ImpTot.QpRen(Index) + ImpTot.QpNren(Index), "0.00")
                End If
                f.WriteLine("</energiaPrimaria>")
                'combustibile 

                For idRaffr As Integer = 1 To Prog.edif.impRaffr.Count
                    For Each izR As Integer In cert.indZone
                        If (Prog.edif.zoneH(izR - 1).IDimpRaffr = idRaffr) Then
                            Dim impRaffr As Leto.ClsImpianto = Prog.edif.impRaffr(idRaffr - 1)
                            For Each gen As Leto.ClsGeneratore In impRaffr.generazione.generatori
                                f.WriteLine("<combustibile>")
                                Tag(f, "tipoCombustibile", Leto.Scombust(gen.IndCombust))
                                If (gen.PotCal > 0.0#) Then
                                    If (Index = 0) Then
                                        Tag(f, "cmb", (gen.QinTot / gen.PotCal), "0.000")
                                    Else
                                        Tag(f, "cmb", (gen.Qin(Index) / gen.PotCal), "0.000")
                                    End If
                                Else
                                    If (Index = 0) Then
                                        Tag(f, "cmb", gen.QinTot, "0.000")
                                    Else
                                        Tag(f, "cmb", gen.Qin(Index), "0.000")
                                    End If
                                End If
                                Dim u As String = gen.Um  'in SOFTCAL era mc
                                If (u = "m³") Then u = "mc"
                                Tag(f, "unMisura", u)     'unità di misura
                                f.WriteLine("</combustibile>")
                            Next
                        End If
                    Next
                Next

                f.WriteLine("</impianto>")
                ImpTot = Nothing
            End If

        End If
        f.WriteLine("</raffrescamento>")

    End Sub

    ''' <summary>
    ''' Writes the hot-water block. Consumption comes first and is always present. If hot-water
    ''' impianti exist, it is followed by a combined emission-plus-regulation line, the system-wide
    ''' figures from impAcsTot and the fuel entries.
    ''' </summary>
    Private Sub TagAcs(ByRef f As System.IO.StreamWriter, ByVal Index As Integer, ByRef cert As Leto.ClsCertificato)

        f.WriteLine("<acs>")

        ' VolAcs and Qwzp start as daily sums over the selected zones and are then scaled by a day
        ' count.
        Dim VolAcs As Double = 0.0    '1) totale volume erogato /anno in m3
        Dim Qwzp As Double = 0.0
        Dim Zona As Leto.ClsZona
        For Each i As Integer In cert.indZone
            Zona = Prog.edif.zoneH(i - 1)
            VolAcs += Zona.fabbAcs.Vw
            Qwzp += Zona.fabbAcs.QwDay
        Next

        ' Index 0 scales by 365 days and any other Index by GiorniMese(Index); the volume is also
        ' divided by 1000, e.g. zone Vw 120 and 80 give 200 × 365 / 1000 = 73.00.
        If (Index = 0) Then
            VolAcs = VolAcs * 365.0# / 1000.0#
            Qwzp *= 365.0#
        Else
            VolAcs = VolAcs * GiorniMese(Index) / 1000.0#
            Qwzp *= GiorniMese(Index)
        End If

        f.WriteLine("<consumi>")
        Tag(f, "VolAcs", VolAcs, "0.00")
        Tag(f, "Qw", Qwzp, "0.00")
        f.WriteLine("</consumi>")


        If (Prog.edif.impAcs.Count > 0) Then

            Dim ImpTot As Leto.ClsImpianto
            Dim Imp As Leto.ClsImpianto
            Dim SomQeOut As Double = 0.0#
            Dim SomQle As Double = 0.0#

            For Each Imp In Prog.edif.impAcs
                Dim nEmiss As Integer = Imp.emiss.Count
                For ie As Integer = 1 To nEmiss
                    If cert.indZone.Contains(ie) Then
                        Dim Emiss As ClsEmissione = Imp.emiss(ie - 1)
                        Dim Reg As ClsRegolazione = Imp.regol(ie - 1)
                        ' Regulation losses are added into the same SomQle as emission losses, so
                        ' Qler is their combined loss and no efficiency is computed for hot water.
                        If Index = 0 Then
                            SomQeOut += Emiss.QoutTot
                            SomQle += Emiss.QlTot
                            SomQle += Reg.QlTot
                        Else
                            SomQeOut += Emiss.Qout(Index)
                            SomQle += Emiss.Ql(Index)
                            SomQle += Reg.Ql(Index)
                        End If
                    End If
                Next
            Next

            'riepilogo computo impianti
            f.WriteLine("<impianto>")
            Tag(f, "QerOut", SomQeOut, "0.00")
            Tag(f, "Qler", SomQle, "0.00")

            ' Everything after QerOut and Qler is read from impAcsTot, independent of the
            ' certificate's zones.
            ImpTot = Prog.edif.impAcsTot

            f.WriteLine("<distribuzione>")
            If (Index = 0) Then
                Tag(f, "QdOut", ImpTot.distrUtenza.QoutTot, "0.00")
                Tag(f, "Qld", ImpTot.distrUtenza.QlTot + ImpTot.distrComune.QlTot + ImpTot.distrPrim.QlTot + ImpTot.distrGener.QlTot, "0.00")
            Else
                Tag(f, "QdOut", ImpTot.distrUtenza.Qout(Index), "0.00")
                Tag(f, "Qld", ImpTot.distrUtenza.Ql(Index) + ImpTot.distrComune.Ql(Index) + ImpTot.distrPrim.Ql(Index) + ImpTot.distrGener.Ql(Index), "0.00")
            End If
            Tag(f, "ETAd", ImpTot.distrUtenza.Eta * ImpTot.distrComune.Eta * ImpTot.distrPrim.Eta * ImpTot.distrGener.Eta, "0.00")
            f.WriteLine("</distribuzione>")

            f.WriteLine("<accumulo>")
            Tag(f, "Qla", ImpTot.accumulo.Ql(Index), "0.00")
            f.WriteLine("</accumulo>")

            f.WriteLine("<generazione>")
            If (Index = 0) Then
                Tag(f, "QgOut", ImpTot.generazione.QoutTot, "0.00")
                Tag(f, "Qlg", ImpTot.generazione.QlTot, "0.00")
            Else
                Tag(f, "QgOut", ImpTot.generazione.Qout(Index), "0.00")
                Tag(f, "Qlg", ImpTot.generazione.Ql(Index), "0.00")
            End If

            ' Same negative-Eta fallback as in heating, but printed with two decimals.
            Dim etg As Double = ImpTot.generazione.Eta
            If (etg < 0.0#) Then
                If (ImpTot.generazione.QpNrenTot + ImpTot.generazione.QpRenTot > 0.0#) Then etg = ImpTot.generazione.QoutTot / (ImpTot.generazione.QpNrenTot + ImpTot.generazione.QpRenTot)
                If (etg < 0.0#) Then etg = 0.0#
            End If
            Tag(f, "ETAg", etg, "0.00")

            'per ora pompe di calore e geotermiche  
            Dim SommaElQint As Double = 0.0#
            For Each genImp As Leto.ClsGeneratore In ImpTot.generazione.generatori
                If (genImp.CatGen = ClsGeneratore.EnumCatGen.PompaCalore) Then
                    If (Index = 0) Then
                        SommaElQint += CType(genImp, ClsPompaH).QelettrTot
                    Else
                        SommaElQint += CType(genImp, ClsPompaH).Qelettr(Index)
                    End If
                End If
            Next
            Tag(f, "Qintegrazione", SommaElQint, "0.00")
            f.WriteLine("</generazione>")

            f.WriteLine("<ausiliariElettrici>")
            If (Index = 0) Then
                Tag(f, "ausiliariDistribuzione", ImpTot.distrUtenza.QauxTot + ImpTot.distrComune.QauxTot + ImpTot.distrPrim.QauxTot + ImpTot.distrGener.QauxTot, "0.00")
                Tag(f, "ausiliariGenerazione", ImpTot.generazione.QauxTot, "0.00")
            Else
                Tag(f, "ausiliariDistribuzione", ImpTot.distrUtenza.Qaux(Index) + ImpTot.distrComune.Qaux(Index) + ImpTot.distrPrim.Qaux(Index) + ImpTot.distrGener.Qaux(Index), "0.00")
                Tag(f, "ausiliariGenerazione", ImpTot.generazione.Qaux(Index), "0.00")
            End If
            f.WriteLine("</ausiliariElettrici>")

            'energia primaria acs
            f.WriteLine("<energiaPrimaria>")
            If (Index = 0) Then
                Tag(f, "QPnr", ImpTot.QpNrenTot, "0.00")
                Tag(f, "QPr", ImpTot.QpRenTot, "0.00")
                Tag(f, "QP", ImpTot.QpRenTot + ImpTot.QpNrenTot, "0.00")
            Else
                Tag(f, "QPnr", ImpTot.QpNren(Index), "0.00")
                Tag(f, "QPr", ImpTot.QpRen(Index), "0.00")
                Tag(f, "QP", ImpTot.QpRen(Index) + ImpTot.QpNren(Index), "0.00")
            End If
            f.WriteLine("</energiaPrimaria>")


            'combustibile 
            Dim nImpAcsZone As Integer = 0
            For idacs As Integer = 1 To Prog.edif.impAcs.Count
                For Each i As Integer In cert.indZone
                    If (Prog.edif.zoneH(i - 1).IDimpAcs = idacs) Then
                        Dim impacs As Leto.ClsImpianto = Prog.edif.impAcs(idacs - 1)
                        nImpAcsZone += 1
                        For Each gen As Leto.ClsGeneratore In impacs.generazione.generatori
                            f.WriteLine("<combustibile>")
                            Tag(f, "tipoCombustibile", Leto.Scombust(gen.IndCombust))
                            If (gen.PotCal > 0.0#) Then
                                If (Index = 0) Then
                                    Tag(f, "cmb", (gen.QinTot / gen.PotCal), "0.000")
                                Else
                                    Tag(f, "cmb", (gen.Qin(Index) / gen.PotCal), "0.000")
                                End If
                            Else
                                If (Index = 0) Then
                                    Tag(f, "cmb", gen.QinTot, "0.000")
                                Else
                                    Tag(f, "cmb", gen.Qin(Index), "0.000")
                                End If
                            End If
                            Dim u As String = gen.Um  'in SOFTCAL era mc
                            If (u = "m³") Then u = "mc"
                            Tag(f, "unMisura", u)     'unità di misura
                            f.WriteLine("</combustibile>")
                        Next
                    End If
                Next
            Next

            ' When no zone matched, the same empty placeholder as in heating is written.
            If (nImpAcsZone = 0) Then
                f.WriteLine("<combustibile>")
                f.WriteLine("<tipoCombustibile></tipoCombustibile>")
                f.WriteLine("<cmb>0.000</cmb>")
                f.WriteLine("<unMisura></unMisura>")
                f.WriteLine("</combustibile>")
            End If

            f.WriteLine("</impianto>")
            ImpTot = Nothing

        End If

        f.WriteLine("</acs>")


    End Sub

    ''' <summary>
    ''' Takes no certificate, so it always reports the building-wide impVent figures, and the
    ''' element is left out entirely when there are no ventilatori.
    ''' </summary>
    Private Sub TagVentilazione(ByRef f As System.IO.StreamWriter, ByVal Index As Integer)

        If (Prog.edif.ventilatori.Count > 0) Then
            f.WriteLine("<ventilazione>")
            Dim ImpTot As Leto.ClsImpianto = Prog.edif.impVent
            If (Index = 0) Then
                ' The ventilation auxiliaries are the impianto's input energy Qin, and QP is
                ' renewable plus non-renewable primary energy.
                Tag(f, "ausiliariElettrici", ImpTot.QinTot, "0.00")
                'energia primaria vent.
                f.WriteLine("<energiaPrimaria>")
                Tag(f, "QPnr", ImpTot.QpNrenTot, "0.00")
                Tag(f, "QPr", ImpTot.QpRenTot, "0.00")
                Tag(f, "QP", ImpTot.QpRenTot + ImpTot.QpNrenTot, "0.00")
                f.WriteLine("</energiaPrimaria>")
            Else
                Tag(f, "ausiliariElettrici", ImpTot.Qin(Index), "0.00")
                'energia primaria vent.
                f.WriteLine("<energiaPrimaria>")
                Tag(f, "QPnr", ImpTot.QpNren(Index), "0.00")
                Tag(f, "QPr", ImpTot.QpRen(Index), "0.00")
                Tag(f, "QP", ImpTot.QpRen(Index) + ImpTot.QpNren(Index), "0.00")
                f.WriteLine("</energiaPrimaria>")
            End If
            ImpTot = Nothing
            f.WriteLine("</ventilazione>")
        End If

    End Sub

End Module
