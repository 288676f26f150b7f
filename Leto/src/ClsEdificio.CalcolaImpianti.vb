' Runs the building's energy calculation for its technical systems and gathers the results into
' building-level totals and indices. Calcola drives the sequence: zone needs first, then heating
' together with hot water, cooling plant by plant, service totals, lighting, ventilation,
' transport and electricity, a second round of totals, and finally indices, classification and
' certificates. Each plant holds per-zone emitters, regulators and circuits indexed by zone
' position, so zone loops pass 1-based indices and subtract one. A category 0 hot-water generator
' draws on a heating generator: its load is pushed into the heating plant before that plant's
' input is computed, and the heating generator's hot-water share is copied back afterwards.
Imports System.Data.SQLite
Partial Public Class ClsEdificio


#Region "Impianto di riscaldamento"
#End Region

#Region "Impianti di acqua calda"
#End Region

#Region "Impianti di raffrescamento"
#End Region

#Region "Impianti Ventilazione e Illuminazione"
#End Region

#Region "Impianti di trasporto"
#End Region

#Region "Unità FV, Eolico, altro"
#End Region

#Region "Indici prestazionali Edificio"

#End Region

#Region "Uso vettore combustibile"
    ''' <summary>
    ''' Rebuilds the per-carrier use array from scratch, so slots 0 to 14 are cleared first and
    ''' repeated calls do not accumulate. It reads QinTot, QelTot and similar plant totals that the
    ''' calculation fills, and has each heating and hot-water generator work out its own fuel use
    ''' first.
    ''' </summary>
    Public Sub CalcUsoCombust()
        For i As Integer = 0 To 14
            mUsoCombust(i) = 0
        Next
        For Each impR As ClsImpianto In impRisc
            For Each G As ClsGeneratore In impR.generazione.generatori
                G.CalcUsoCombust()
                ' SolTerm generators add their total input to slot 12 and Telerisc generators add
                ' theirs to slot 9. Any other generator adds its fuel use to its own IndCombust
                ' slot, and IndCombust 0 is skipped, so it never lands in slot 0.
                If G.CatGen = ClsGeneratore.EnumCatGen.SolTerm Then
                    mUsoCombust(12) += G.QinTot  'Teleriscaldamento
                ElseIf G.CatGen = ClsGeneratore.EnumCatGen.Telerisc Then
                    mUsoCombust(9) += G.QinTot   'Cogenerazione
                Else
                    If G.IndCombust <> 0 Then
                        mUsoCombust(G.IndCombust) += G.UsoCombust
                    End If
                End If
            Next
            ' Electricity is counted net of the shares covered by photovoltaics and cogeneration.
            mUsoCombust(0) += (impR.QelTot - (impR.QelFVtot + impR.QelCGtot))   'Energia elettrica assorbita dall'impianto
        Next

        For Each impR As ClsImpianto In impRaffr
            mUsoCombust(0) += (impR.QelTot - (impR.QelFVtot + impR.QelCGtot))
        Next

        For Each impA As ClsImpianto In impAcs
            For Each G As ClsGeneratore In impA.generazione.generatori
                G.CalcUsoCombust()
                If G.CatGen = ClsGeneratore.EnumCatGen.SolTerm Then
                    mUsoCombust(12) += G.QinTot  'Teleriscaldamento
                ElseIf G.IndCombust <> 0 And G.CatGen <> 0 Then
                    mUsoCombust(G.IndCombust) += G.UsoCombust
                End If
            Next
            ' Hot-water plants add their Joule electricity to QelTot before the photovoltaic and
            ' cogeneration shares are subtracted.
            mUsoCombust(0) += (impA.QelTot + impA.QelJouleTot - (impA.QelFVtot + impA.QelCGtot))
        Next

        ' Ventilation, lighting and transport count their whole input QinTot in slot 0, less the
        ' same two covered shares.
        mUsoCombust(0) += (impVent.QinTot - (impVent.QelFVtot + impVent.QelCGtot))

        mUsoCombust(0) += (impIll.QinTot - (impIll.QelFVtot + impIll.QelCGtot))

        mUsoCombust(0) += (impTrasp.QinTot - (impTrasp.QelFVtot + impTrasp.QelCGtot))

        ' Slot 11 collects the used electricity Qusedtot of ElettrRes and of each Fotovolt unit.
        mUsoCombust(11) += ElettrRes.Qusedtot

        For Each F As ClsFotovolt In Fotovolt
            mUsoCombust(11) += F.Elettr.Qusedtot
        Next
    End Sub

#End Region
    ''' <summary>
    ''' Returns one slot of the array filled by CalcUsoCombust. Index is 0-based and must lie within
    ''' the array bounds, or the array access raises an exception.
    ''' </summary>
    Default Public ReadOnly Property UsoCombust(ByVal Index As Integer) As Double
        Get
            Return mUsoCombust(Index)
        End Get
    End Property


    ''' <summary>
    ''' Fills the monthly supply-air temperature ThetaSup (months 1 to 12) of the ventilation of
    ''' zone Index, which is 1-based. The source depends on BpreRisc, and any value other than 0, 1
    ''' or 2 leaves ThetaSup as it was.
    ''' </summary>
    Public Sub CalcThetaSupVent(Index As Integer)
        Dim v As ClsVent = zoneH(Index - 1).vent
        With v
            Select Case .BpreRisc
                Case 0      'Temperatura aria pari alla temperatura esterna
                    For i As Integer = 1 To 12
                        .ThetaSup(i) = Prog.Clima.Mesi(i).Te
                    Next
                Case 1      'Impianto di riscaldamento dell'aria
                    For i As Integer = 1 To 12
                        ' Uses the ventilation object's own default indexed value for the month.
                        .ThetaSup(i) = v(i)
                    Next
                Case 2      'Temperatura aria pari a temperatura uscita da UTA o dalla macchina di trattamento aria
                    ' An unset (0) or out-of-range heating plant reference is first replaced by
                    ' the zone's main heating plant, as chosen by SetVentImpRisc.
                    If v.IDimpRisc = 0 Or v.IDimpRisc > impRisc.Count Then
                        SetVentImpRisc(Index)
                    End If
                    Dim ut() As Double = impRisc(v.IDimpRisc - 1).CalcThetaUta(1)
                    For i As Integer = 1 To 12
                        ' A zero from CalcThetaUta counts as no value for that month. The
                        ' air-handling unit's ThetaExt then falls back to Tint when the month has
                        ' heating (Risc above 0), and to TintE otherwise.
                        If ut(i) = 0 Then
                            If Prog.Clima.Risc(i) > 0 Then
                                impRisc(v.IDimpRisc - 1).uta.ThetaExt(i) = Prog.Clima.Tint
                            Else
                                impRisc(v.IDimpRisc - 1).uta.ThetaExt(i) = Prog.Clima.TintE
                            End If
                        Else
                            impRisc(v.IDimpRisc - 1).uta.ThetaExt(i) = ut(i)
                        End If
                    Next
                    ' CalcQnd has to run after ThetaExt is filled for all twelve months, because
                    ' ThetaOutRe is read from it next.
                    impRisc(v.IDimpRisc - 1).uta.CalcQnd()
                    ' The outlet temperature worked out by the air-handling unit becomes the
                    ' supply temperature.
                    For i As Integer = 1 To 12
                        .ThetaSup(i) = impRisc(v.IDimpRisc - 1).uta.ThetaOutRe(i)
                    Next
            End Select
        End With
    End Sub

    ''' <summary>
    ''' For zone Index (1-based), picks the heating plant with the largest maxImpRisc value, and a
    ''' strict comparison keeps the first plant on a tie. For example, values 0, 5, 5, 8 give plant
    ''' 2 at i = 2, keep it at i = 3 and switch to plant 4 at i = 4. Index 0 does nothing.
    ''' </summary>
    Public Sub SetVentImpRisc(Index As Integer)
        If Index <> 0 Then
            With zoneH(Index - 1).vent
                .IDimpRisc = 0
                For i As Integer = 1 To impRisc.Count
                    If zoneH(Index - 1).maxImpRisc(i - 1) > 0 Then
                        If .IDimpRisc = 0 Then
                            .IDimpRisc = i
                        ElseIf zoneH(Index - 1).maxImpRisc(i - 1) > zoneH(Index - 1).maxImpRisc(.IDimpRisc - 1) Then
                            .IDimpRisc = i
                        End If
                    End If
                Next
                ' When no plant has a positive value, the zone falls back to plant 1, so IDimpRisc
                ' is not left at 0.
                If .IDimpRisc = 0 Then .IDimpRisc = 1
            End With
        End If
    End Sub

#Region "Calcolo degli indici"
    ''' <summary>
    ''' EPHnd and EPCnd are the zones' summed heating and cooling needs divided by the net area; for
    ''' example, heating needs of 6000 and 4000 over an area of 100 give 100. Each service total
    ''' then computes its own indices, and their renewable and non-renewable parts are summed into
    ''' mEPren, mEPnren and mEPtot. These read the totals built by CalcQimpTot.
    ''' </summary>
    Private Sub CalcIndici()

        mEPHnd = 0
        mEPCnd = 0

        For i As Integer = 0 To zoneH.Count - 1
            mEPHnd += zoneH(i).QHndFabbTot
            mEPCnd += zoneH(i).QCndFabbTot
        Next

        ' A zero net area gives zero indices instead of dividing by zero.
        If mAreaN = 0 Then
            mEPHnd = 0
            mEPCnd = 0
        Else
            mEPHnd = mEPHnd / mAreaN
            mEPCnd = mEPCnd / mAreaN
        End If

        impRiscTot.CalcIndici(mAreaN)
        impRaffrTot.CalcIndici(mAreaN)
        impAcsTot.CalcIndici(mAreaN)
        impVent.CalcIndici(mAreaN)
        impIll.CalcIndici(mAreaN)
        impTrasp.CalcIndici(mAreaN)

        mEPren = impRiscTot.EPren + impRaffrTot.EPren + impAcsTot.EPren + impVent.EPren + impIll.EPren + impTrasp.EPren
        mEPnren = impRiscTot.EPnren + impRaffrTot.EPnren + impAcsTot.EPnren + impVent.EPnren + impIll.EPnren + impTrasp.EPnren
        mEPtot = mEPren + mEPnren

    End Sub
#End Region

#Region "Impianti di raffrescamento"

    ''' <summary>
    ''' Computes cooling plant Index (1-based). It clears the plant's monthly sums and circuit
    ''' temperatures, then adds up the emitters, regulators and auxiliaries of every zone whose
    ''' IDimpRaffr points to it. Finally it works out generation output and input. The plant's
    ''' zone-indexed members (emiss, regol, circuits) are addressed by the zone's position.
    ''' </summary>
    Public Sub CalcQimpC(ByVal Index As Integer)
        Dim imp As ClsImpianto = impRaffr(Index - 1)
        Dim z As ClsZona
        Dim i As Integer
        For i = 1 To 12
            imp.Qout(i) = 0
            imp.distrUtenza.Qout(i) = 0
            imp.erogazione.Qaux(i) = 0
            For Each circ As ClsCircuito In imp.distrUtenza.circAcqua
                circ.ThetaAvg(i) = 0
            Next
            For Each circ As ClsCircuito In imp.distrComune.circAcqua
                circ.ThetaAvg(i) = 0
            Next
            imp.distrPrim.circAcqua(0).ThetaAvg(i) = 0
            imp.distrGener.circAcqua(0).ThetaAvg(i) = 0
        Next
        ' Nominal emitter power is rebuilt as a sum over the served zones.
        imp.erogazione.PhiPn = 0
        For i = 1 To 12
            imp.distrUtenza.GiorniAtt(i) = 0
        Next
        For zc As Integer = 0 To zoneH.Count - 1
            z = zoneH(zc)
            If z.IDimpRaffr = Index Then
                ' CalcQcr runs once for each served zone, before that zone's emitter and regulator
                ' values are read.
                CalcQcr(Index)
                'Ventilazione
                imp.distrUtenza.circAria(zc).Fve = z.vent.Beta * z.vent.FCve

                For i = 1 To 12
                    imp.Qout(i) += imp.emiss(zc).Qout(i)
                    imp.distrUtenza.Qout(i) += imp.regol(zc).Qin(i)
                    imp.erogazione.Qaux(i) += imp.emiss(zc).Qaux(i)
                    ' The active days of the user distribution take the largest value among the
                    ' served zones, not their sum.
                    If imp.distrUtenza.GiorniAtt(i) < z.RaffrImp(i) Then
                        imp.distrUtenza.GiorniAtt(i) = z.RaffrImp(i)
                    End If
                Next
                ' Frh is overwritten for each zone, so the last served zone decides it: 0.95 when
                ' its IDreg is above 1, otherwise 0.8.
                If imp.regol(zc).IDreg > 1 Then
                    imp.distrUtenza.Frh = 0.95
                Else
                    imp.distrUtenza.Frh = 0.8
                End If
                imp.erogazione.PhiPn += imp.emiss(zc).PhiPn
                CalcThetaDistrUteC(zc + 1)
            End If
        Next
        ' Generation output must be known before CalcQin works out the plant input from it.
        imp.CalcQgnOut()
        imp.CalcQin()
    End Sub

    ''' <summary>
    ''' Water user circuit of zone Index (1-based) in its cooling plant: mean power, flow and
    ''' temperatures of the zone's emitters.
    ''' </summary>
    Public Sub CalcThetaDistrUteC(ByVal Index As Integer)
        ' A zone with no valid cooling plant (IDimpRaffr 0 or beyond the list) is left untouched.
        Dim n As Integer = zoneH(Index - 1).IDimpRaffr
        If n < 1 OrElse n > impRaffr.Count Then Return
        For i As Integer = 1 To 12
            ' Each month, the emitters' Qih becomes the mean power of the zone's water circuit
            ' before the shared temperature step runs.
            impRaffr(n - 1).distrUtenza.circAcqua(Index - 1).PhiAvg(i) = impRaffr(n - 1).emiss(Index - 1).Qih(i)
        Next
        CalcThetaDistrUte(impRaffr(n - 1), Index)
    End Sub

    ''' <summary>
    ''' Water user circuit of zone c in heating plant n (both 1-based), whose PhiAvg is already set.
    ''' </summary>
    Public Sub CalcThetaDistrUteH(ByVal n As Integer, ByVal c As Integer)
        CalcThetaDistrUte(impRisc(n - 1), c)
    End Sub

    ''' <summary>
    ''' Shared by heating and cooling. For each month it pushes the circuit's mean power into the
    ''' emitters of zone c (1-based), then copies back ThetaWf, ThetaWr and ThetaWavg, plus Vavg
    ''' through the circuit's default property.
    ''' </summary>
    Private Sub CalcThetaDistrUte(ByVal imp As ClsImpianto, ByVal c As Integer)
        Dim em As ClsEmissione = imp.emiss(c - 1)
        Dim circ As ClsCircuito = imp.distrUtenza.circAcqua(c - 1)
        For i As Integer = 1 To 12
            ' Setting the emitters' mean power works out their water temperatures and flow.
            em(i) = circ.PhiAvg(i)
            circ.ThetaWf(i) = em.ThetaWf(i)
            circ.ThetaWr(i) = em.ThetaWr(i)
            circ.ThetaAvg(i) = em.ThetaWavg(i)
            circ(i) = em.Vavg(i)
        Next
    End Sub

    ''' <summary>
    ''' Computes every heating plant and, inside that loop, every hot-water plant, then finishes the
    ''' hot-water plants. For each heating plant it adds up the zones it serves (maxImpRisc above
    ''' 0), pushes linked hot-water loads into its generators and works out its input. Afterwards,
    ''' each hot-water plant's category 0 generators copy back the hot-water share of the heating
    ''' generator they draw on.
    ''' </summary>
    Public Sub CalcQimpHacs()
        Dim z As ClsZona
        For Each imp As ClsImpianto In impRisc
            For i As Integer = 1 To 12
                imp.Qout(i) = 0
                imp.distrUtenza.Qout(i) = 0
                imp.erogazione.Qaux(i) = 0
                For Each circ As ClsCircuito In imp.distrUtenza.circAcqua
                    circ.ThetaAvg(i) = 0
                Next
                For Each circ As ClsCircuito In imp.distrComune.circAcqua
                    circ.ThetaAvg(i) = 0
                Next
                imp.distrPrim.circAcqua(0).ThetaAvg(i) = 0
                imp.distrGener.circAcqua(0).ThetaAvg(i) = 0
            Next
            imp.erogazione.PhiPn = 0
        Next

        ' mQNHtot adds a zone's yearly need once for every heating plant that serves it.
        mQNHtot = 0
        For n As Integer = 1 To impRisc.Count
            For i As Integer = 1 To 12
                impRisc(n - 1).distrUtenza.GiorniAtt(i) = 0
            Next
        Next

        For n As Integer = 1 To impRisc.Count
            For c As Integer = 1 To zoneH.Count
                z = zoneH(c - 1)
                ' CalcQhr(n) runs for every zone position, including zones that plant n does not
                ' serve.
                CalcQhr(n)
                If z.maxImpRisc(n - 1) > 0 Then
                    impRisc(n - 1).distrUtenza.circAria(c - 1).Fve = z.vent.Beta * z.vent.FCve
                    For i As Integer = 1 To 12
                        impRisc(n - 1).Qout(i) += impRisc(n - 1).emiss(c - 1).Qout(i)
                        impRisc(n - 1).distrUtenza.Qout(i) += impRisc(n - 1).regol(c - 1).Qin(i)
                        impRisc(n - 1).erogazione.Qaux(i) += impRisc(n - 1).emiss(c - 1).Qaux(i)
                        If impRisc(n - 1).distrUtenza.GiorniAtt(i) < z.RiscImp(i) Then
                            impRisc(n - 1).distrUtenza.GiorniAtt(i) = z.RiscImp(i)
                        End If
                        ' The water circuit's mean power is set here, so CalcThetaDistrUteH can
                        ' use it right after.
                        impRisc(n - 1).distrUtenza.circAcqua(c - 1).PhiAvg(i) = impRisc(n - 1).emiss(c - 1).Qih(i)
                    Next
                    ' As with cooling, the last served zone decides Frh.
                    If impRisc(n - 1).regol(c - 1).IDreg > 1 Then
                        impRisc(n - 1).distrUtenza.Frh = 0.95
                    Else
                        impRisc(n - 1).distrUtenza.Frh = 0.8
                    End If
                    impRisc(n - 1).erogazione.PhiPn += impRisc(n - 1).emiss(c - 1).PhiPn
                    mQNHtot += z.QHndFabbTot
                    CalcThetaDistrUteH(n, c)
                End If
            Next
            ' CalcQw runs again before each heating plant's generation output is computed.
            CalcQw()
            impRisc(n - 1).CalcQgnOut()
            ' Generators' hot-water outputs (QWout) are cleared after CalcQgnOut, and the hot-water
            ' loads of linked generators are added to them below.
            For Each G As ClsGeneratore In impRisc(n - 1).generazione.generatori
                For j As Integer = 1 To 12
                    G.QWout(j) = 0
                Next
            Next
            ' Hot-water systems are worked out inside the loop over each heating system. Their
            ' CatGen 0 generators then add their output (as QWout, which ImpostaCombi adds to the
            ' heating load) and volume to heating generator IndGenH of system n, before
            ' impRisc(n - 1).CalcQin runs on that load.
            For Each ia As ClsImpianto In impAcs
                ' Each hot-water plant is recomputed on every pass of the heating loop.
                ia.CalcQgnOut()
                ia.CalcQin()
                For Each auxw As ClsAuxDistr In ia.distrGener.auxW
                    ' A type 1 auxiliary pointing at a valid generator takes that generator's
                    ' monthly output. The plant is recomputed after each such update so that its
                    ' output accounts for the change.
                    If auxw.bTipo = 1 And auxw.IndGen > 0 And auxw.IndGen <= ia.generazione.generatori.Count Then
                        For i As Integer = 1 To 12
                            auxw.Qout(i) = ia.generazione.generatori(auxw.IndGen - 1).Qout(i)
                        Next
                        ia.CalcQgnOut()
                        ia.CalcQin()
                    End If
                Next
                For Each G As ClsGeneratore In ia.generazione.generatori
                    If G.CatGen = 0 Then
                        ' A category 0 generator with no heating plant set (IndImpH 0) is tied to
                        ' plant 1. IndGenH is its 1-based heating generator, and out-of-range
                        ' values are ignored.
                        If G.IndGenH > 0 And (G.IndImpH = n Or (G.IndImpH = 0 And n = 1)) Then
                            If G.IndGenH <= impRisc(n - 1).generazione.generatori.Count Then
                                With impRisc(n - 1).generazione.generatori(G.IndGenH - 1)
                                    For i As Integer = 1 To 12
                                        .QWout(i) += G.Qout(i)
                                        .Vavg(i) += G.Vavg(i)
                                        ' In a month where the heating generator has no mean water
                                        ' temperature, all three water temperatures take ThetaAcs.
                                        If .ThetaWavg(i) = 0 Then
                                            .ThetaWr(i) = .ThetaAcs
                                            .ThetaWf(i) = .ThetaAcs
                                            .ThetaWavg(i) = .ThetaAcs
                                        End If
                                    Next
                                End With
                            End If
                        End If
                    End If
                Next
            Next
            ' Gwv and the input are worked out only after the hot-water loads have been added to
            ' the generators.
            impRisc(n - 1).uta.Gwv = CalcGwv(n)
            impRisc(n - 1).CalcQin()
        Next

        ' This second pass over the hot-water plants runs after CalcQinAcs. Each category 0
        ' generator takes its input, primary energy, auxiliaries and fuel slot from the hot-water
        ' share of its heating generator, then adds them to the plant's generation sums.
        For i As Integer = 0 To impAcs.Count - 1
            CalcQinAcs(i + 1)
            With impAcs(i)
                For Each G As ClsGeneratore In .generazione.generatori.Where(Function(x) x.CatGen = 0)
                    If impRisc.Count >= G.IndImpH Then
                        ' IndImpH 0 is rewritten as 1 on the generator itself, so later passes see
                        ' plant 1.
                        If G.IndImpH = 0 Then G.IndImpH = 1
                        If G.IndGenH > 0 And G.IndGenH <= impRisc(G.IndImpH - 1).generazione.generatori.Count Then
                            With impRisc(G.IndImpH - 1).generazione.generatori(G.IndGenH - 1)
                                G.IndCombust = .IndCombust
                                For j As Integer = 1 To 12
                                    G.Qin(j) = .QWin(j)
                                    ' Losses are input minus the generator's own output; for
                                    ' example, QWin 500 with Qout 450 gives 50.
                                    G.Ql(j) = G.Qin(j) - G.Qout(j)
                                    G.QpNren(j) = .QWpNren(j)
                                    G.QpRen(j) = .QWpRen(j)
                                    G.Qaux(j) = .QWaux(j)
                                    ' With Qin 500, Kco2 200, Qaux 10 and kCO2el 460, this gives
                                    ' (100000 + 4600) / 1000 = 104.6.
                                    G.CO2(j) = (G.Qin(j) * .Kco2 + G.Qaux(j) * kCO2el) / 1000
                                    impAcs(i).generazione.Qin(j) += G.Qin(j)
                                    impAcs(i).generazione.Ql(j) += G.Ql(j)
                                    impAcs(i).generazione.Qaux(j) += G.Qaux(j)
                                    impAcs(i).generazione.QpNren(j) += G.QpNren(j)
                                    impAcs(i).generazione.QpRen(j) += G.QpRen(j)
                                    ' Plant input is kept equal to the running generation sum, so
                                    ' it includes every linked generator added so far.
                                    impAcs(i).Qin(j) = impAcs(i).generazione.Qin(j)
                                    impAcs(i).CO2(j) += G.CO2(j)
                                Next
                                ' Primary energy and totals are recomputed after each linked
                                ' generator.
                                impAcs(i).CalcQp()
                                impAcs(i).generazione.CalcQtot()
                                impAcs(i).CalcQtot()
                            End With
                        End If
                    End If
                Next
            End With
        Next
    End Sub

    ''' <summary>
    ''' Builds the service total for heating (0), hot water (1) or cooling (3), and any other value
    ''' does nothing. It clears the monthly sums, adds every plant of the service and finishes with
    ''' CalcQR; for heating and hot water, it also adds the needs of zones lacking the service
    ''' through an absent-system plant. Because it starts from zero each time, Calcola can call it
    ''' again later to rebuild the totals.
    ''' </summary>
    Public Sub CalcQimpTot(ByVal bServizio As Byte)
        Dim impT As ClsImpianto
        Dim listImp As List(Of ClsImpianto)
        Dim impA As ClsImpianto
        Select Case bServizio
            Case 0
                impT = impRiscTot
                listImp = impRisc
                impA = impRiscAssente
            Case 1
                impT = impAcsTot
                listImp = impAcs
                impA = impAcsAssente
            Case 3
                impT = impRaffrTot
                listImp = impRaffr
                impA = Nothing
            Case Else
                impT = Nothing
                listImp = Nothing
                impA = Nothing
        End Select
        If impT IsNot Nothing Then
            With impT
                'INIZIALIZZA LE VARIABILI
                For i As Integer = 1 To 12
                    .Qout(i) = 0
                    .distrUtenza.Qout(i) = 0
                    .distrPrim.Qin(i) = 0
                    .distrGener.Qin(i) = 0
                    .Qv(i) = 0
                    .generazione.Qout(i) = 0
                    .generazione.Qin(i) = 0
                    .generazione.QpNren(i) = 0
                    .generazione.QpRen(i) = 0
                    .Qaux(i) = 0
                    .Qel(i) = 0
                    .QelJoule(i) = 0
                    .QelFV(i) = 0
                    .QelCG(i) = 0
                    .QpRen(i) = 0
                    .QpNren(i) = 0
                    .CO2(i) = 0
                Next
                For Each im As ClsImpianto In listImp
                    For i As Integer = 1 To 12
                        .Qout(i) += im.Qout(i)
                        .distrUtenza.Qout(i) += im.distrUtenza.Qout(i)
                        .distrPrim.Qin(i) += im.distrPrim.Qin(i)
                        .distrGener.Qin(i) += im.distrGener.Qin(i)
                        ' Qv is summed only when the total plant's Bservizio is 3.
                        If .Bservizio = 3 Then
                            .Qv(i) += im.Qv(i)
                        End If

                        .generazione.Qout(i) += im.generazione.Qout(i)
                        .generazione.Qin(i) += im.generazione.Qin(i)
                        .generazione.QpNren(i) += im.generazione.QpNren(i)
                        .generazione.QpRen(i) += im.generazione.QpRen(i)
                        .Qaux(i) += im.Qaux(i)
                        .Qel(i) += im.Qel(i)
                        .QelJoule(i) += im.QelJoule(i)
                        .QelFV(i) += im.QelFV(i)
                        .QelCG(i) += im.QelCG(i)
                        .QpRen(i) += im.QpRen(i)
                        .QpNren(i) += im.QpNren(i)
                        .CO2(i) += im.CO2(i)
                    Next
                    ' fpNrenCG and fpRenCG are copied from ElettrRes inside the plant loop, so
                    ' with an empty list they keep their previous values.
                    .fpNrenCG = ElettrRes.FpNren
                    .fpRenCG = ElettrRes.FpRen
                Next
                If bServizio = 0 Or bServizio = 1 Then
                    For i As Integer = 1 To 12
                        impA.Qout(i) = 0
                        ' Zones flagged as lacking the service (BacsAssente or BriscAssente equal
                        ' to 1) add Qhw for hot water, or QHndFabb for heating, to the absent
                        ' plant.
                        For Each z As ClsZona In zoneH
                            If bServizio = 1 Then
                                If z.BacsAssente = 1 Then
                                    impA.Qout(i) += z.Qhw(i)
                                End If
                            Else
                                If z.BriscAssente = 1 Then
                                    impA.Qout(i) += z.QHndFabb(i)
                                End If
                            End If
                        Next
                    Next
                    ' CalcBassente runs on the summed load before the absent plant's generation,
                    ' QpNren and CO2 values are added to the total.
                    impA.CalcBassente()
                    For i As Integer = 1 To 12
                        .Qout(i) += impA.Qout(i)
                        .generazione.Qout(i) += impA.generazione.Qout(i)
                        .generazione.Qin(i) += impA.generazione.Qin(i)
                        .QpNren(i) += impA.QpNren(i)
                        .CO2(i) += impA.CO2(i)
                    Next
                End If
                .CalcQR()
            End With
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Runs the full calculation in a fixed order, with each step reading the results of earlier
    ''' ones.
    ''' </summary>
    Public Sub Calcola()

        '###################################################################
        '##### CALCOLO del fabbisogno di ENERGIA DELLE SINGOLE ZONE
        '###################################################################
        For iZ As Integer = 0 To zoneH.Count - 1
            CalcQzona(iZ)
        Next
        CalcAreaTot()
        ' CalcQw runs before CalcQimpHacs, which calls it again for each heating plant.
        CalcQw()
        CalcQimpHacs()


        '###################################################################
        '##### CALCOLO delle PRESTAZIONI ENERGETICHE degli IMPIANTI TECNICI
        '###################################################################

        'Calcolo dell'impianto di raffrescamento
        For i As Integer = 1 To impRaffr.Count
            CalcQimpC(i)
        Next

        CalcQimpTot(0)
        CalcQimpTot(1)
        CalcQimpTot(3)

        CalcQimpL()

        CalcQimpV()

        CalcQimpT()

        ' CalcQel runs for each Fotovolt unit by 1-based index, then with 0, before CalcQelTot.
        For i As Integer = 1 To Fotovolt.Count
            CalcQel(i)
        Next

        CalcQel(0)

        CalcQelTot()

        ' The totals are rebuilt after the electricity step, so they reflect the plant values as
        ' they stand after it.
        CalcQimpTot(0)
        CalcQimpTot(1)
        CalcQimpTot(3)
        CalcQRgl()

        CalcIndici()

        '----------------------------------------------------------------------------
        '########################################-------------------------------
        '##### CALCOLO DEGLI INDICI DI PRESTAZIONE ENERGETICA
        '########################################-------------------------------
        '----------------------------------------------------------------------------

        CalcolaRif()
        CalcolaClass()

        With certEdif
            .indZone.Clear()
            ' The building certificate covers every zone, numbered 1 to zoneH.Count.
            For n As Integer = 1 To zoneH.Count
                .indZone.Add(n)
            Next
            .Calcola()
        End With

        For Each cc As ClsCertificato In UnitImm
            cc.Calcola()
            ' After certEdif.Calcola has run, a zero in Qualita(1) or Qualita(2) of any unit
            ' certificate sets the same value of the building certificate to zero.
            If cc.Qualita(1) = 0 Then
                certEdif.Qualita(1) = 0
            End If
            If cc.Qualita(2) = 0 Then
                certEdif.Qualita(2) = 0
            End If
        Next

    End Sub

End Class
