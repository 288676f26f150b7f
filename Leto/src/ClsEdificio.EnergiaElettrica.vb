' Works out how electricity is produced, demanded and shared among the building's systems, using
' arrays indexed 1 to 12. CalcQelTot, CalcQimpV, CalcQimpL and CalcQimpT first zero their targets
' and then add up per-item values, calling each item's own calculation before reading it.
' CalcQel(n) for n ≥ 1 collects the demand of systems whose IDimpFV equals n into Fotovolt(n-1),
' runs its Calcola and splits its Qused into each bound system's QelFV. CalcQel(0) subtracts those
' QelFV values while building ElettrRes, so its result depends on the per-index calls having run
' first. CalcQhr fills the emiss and regol entries of one impRisc, zone by zone.
Imports torvemex.base

Partial Public Class ClsEdificio

    ''' <summary>
    ''' Rebuilds FotoVoltTot as the sum of every entry in Fotovolt. Each total is zeroed before the
    ''' loop, so repeated calls don't add up, and an empty Fotovolt leaves every total at zero.
    ''' </summary>
    Private Sub CalcQelTot()
        With FotoVoltTot
            .S = 0
            .Wpv = 0
            For i As Integer = 1 To 12
                .EelPv(i) = 0
            Next
            For Each FV As ClsFotovolt In Fotovolt
                .S += FV.S
                .Wpv += FV.Wpv
                For i As Integer = 1 To 12
                    .EelPv(i) += FV.EelPv(i)
                Next
            Next
            ' EelPvTot is summed only after the loop, so it covers every entry's contribution. For
            ' example, EelPv values of 10 in every period give 120.
            .EelPvTot = 0
            For i As Integer = 1 To 12
                .EelPvTot += .EelPv(i)
            Next
        End With

        With FotoVoltTot.Elettr
            For i As Integer = 1 To 12
                .Qprod(i) = 0
                ' The default indexed value of FotoVoltTot.Elettr is reset together with its named
                ' arrays, so all seven sums start from zero.
                FotoVoltTot.Elettr(i) = 0
                .Qused(i) = 0
                .Qdel(i) = 0
                .Qexp(i) = 0
                .QpRen(i) = 0
                .QpNren(i) = 0
            Next
            For Each FV As ClsFotovolt In Fotovolt
                ' Each entry's Elettr is recalculated before it is read, so the totals follow
                ' current inputs. For example, Qprod(3) values of 100 and 50 give a total Qprod(3)
                ' of 150.
                FV.Elettr.Calcola()
                For i As Integer = 1 To 12
                    .Qprod(i) += FV.Elettr.Qprod(i)
                    FotoVoltTot.Elettr(i) += FV.Elettr(i)
                    .Qused(i) += FV.Elettr.Qused(i)
                    .Qdel(i) += FV.Elettr.Qdel(i)
                    .Qexp(i) += FV.Elettr.Qexp(i)
                    .QpRen(i) += FV.Elettr.QpRen(i)
                    .QpNren(i) += FV.Elettr.QpNren(i)
                Next
            Next
            ' CalcTot runs only after every per-period sum is complete.
            .CalcTot()
        End With
    End Sub

    ''' <summary>
    ''' Index is 1-based while maxImpRisc is 0-based, hence Index - 1. Only zones with vent.Brisc =
    ''' 1 count, and with none the result is 0. Example: shares 0.5 and 1 with Gwv 200 and 100 give
    ''' 0.5*200 + 1*100 = 200.
    ''' </summary>
    Public Function CalcGwv(ByVal Index As Integer) As Double
        Dim Gwv As Double
        For Each z As ClsZona In zoneH
            If z.vent.Brisc = 1 Then
                Gwv += z.maxImpRisc(Index - 1) * z.vent.Gwv
            End If
        Next
        Return Gwv
    End Function

    ''' <summary>
    ''' Qin is zeroed and then filled with the sum of every ventilatori entry's Qel. CalcQveN(j)
    ''' runs right before entry j is read so its Qel is current. CalcQp runs last, on the finished
    ''' sums.
    ''' </summary>
    Private Sub CalcQimpV()
        With impVent
            For i As Integer = 1 To 12
                .Qin(i) = 0
            Next
            For j As Integer = 0 To ventilatori.Count - 1
                CalcQveN(j)
                For i As Integer = 1 To 12
                    .Qin(i) += ventilatori(j).Qel(i)
                Next
            Next
            .CalcQp()
        End With
    End Sub

    Public Sub CalcQimpL()
        With impIll
            For i As Integer = 1 To 12
                .Qin(i) = 0
            Next
            ' j counts the position of zH in zoneH and is used as the index into each zoneU
            ' entry's pZonaH, so it must advance in step with the For Each order.
            Dim j As Integer = 0
            For Each zH As ClsZona In zoneH
                zH.illum.CalcQ()
                For Each zU As ClsZona In zoneU
                    ' Each zoneU entry's illum.CalcQ runs again for every zH before its share is
                    ' taken. Example: pZonaH(j) = 0.25 and Qel(i) = 400 add 100 to that zH's
                    ' Qel(i).
                    zU.illum.CalcQ()
                    For i As Integer = 1 To 12
                        zH.illum.Qel(i) += (zU.illum.pZonaH(j) * zU.illum.Qel(i))
                    Next
                Next
                ' CalcQtot runs after the zoneU shares have been added, so the zone totals include
                ' them.
                zH.illum.CalcQtot()

                For i As Integer = 1 To 12
                    .Qin(i) += zH.illum.Qel(i)
                Next
                j += 1
            Next
            .CalcQp()
        End With
    End Sub

    ''' <summary>
    ''' Qin is the sum of the default indexed values of all trasporti entries. With an empty list it
    ''' stays zero, and CalcQp then runs on that.
    ''' </summary>
    Public Sub CalcQimpT()
        With impTrasp
            For i As Integer = 1 To 12
                .Qin(i) = 0
            Next
            For Each U As ClsTrasporto In trasporti
                For i As Integer = 1 To 12
                    .Qin(i) += U(i)
                Next
            Next
            .CalcQp()
        End With
    End Sub

    ''' <summary>
    ''' Calls CalcQpCO2elRen on each system before its group total, so the QpRenTot and QpNrenTot
    ''' values read below are fresh.
    ''' </summary>
    Private Sub CalcQRgl()
        For Each imp As ClsImpianto In impRisc
            imp.CalcQpCO2elRen()
        Next
        impRiscTot.CalcQpCO2elRen()
        For Each imp As ClsImpianto In impAcs
            imp.CalcQpCO2elRen()
        Next
        impAcsTot.CalcQpCO2elRen()
        For Each imp As ClsImpianto In impRaffr
            imp.CalcQpCO2elRen()
        Next
        impRaffrTot.CalcQpCO2elRen()

        impVent.CalcQpCO2elRen()
        impIll.CalcQpCO2elRen()
        impTrasp.CalcQpCO2elRen()

        ' The zero test covers only the three group totals. When their QpRenTot sum is 0, mQR is 0
        ' even if impVent or impIll carry QpRenTot; impTrasp enters neither sum.
        If (impRiscTot.QpRenTot + impAcsTot.QpRenTot + impRaffrTot.QpRenTot) = 0 Then
            mQR = 0
        Else
            Dim QpRenTot As Double = impRiscTot.QpRenTot + impAcsTot.QpRenTot + impRaffrTot.QpRenTot +
                                         impVent.QpRenTot + impIll.QpRenTot
            Dim QpNrenTot As Double = impRiscTot.QpNrenTot + impAcsTot.QpNrenTot + impRaffrTot.QpNrenTot +
                                      impVent.QpNrenTot + impIll.QpNrenTot
            ' mQR is the QpRen share of the combined total. Example: QpRenTot 30 and QpNrenTot 70
            ' give 30 / 100 = 0.3.
            mQR = QpRenTot / (QpRenTot + QpNrenTot)
        End If
    End Sub

    ''' <summary>
    ''' Index 0 handles everything not assigned to a Fotovolt entry plus the cogeneratore output;
    ''' Index n ≥ 1 handles Fotovolt(n-1) and the systems whose IDimpFV equals n.
    ''' </summary>
    Public Sub CalcQel(ByVal Index As Integer)
        If Index = 0 Then
            For i As Integer = 1 To 12
                ' ElettrRes starts from the net demand of impVent, impIll and impTrasp, that is
                ' Qin minus the part already covered through QelFV.
                ElettrRes(i) = impVent.Qin(i) - impVent.QelFV(i)
                ElettrRes(i) += (impIll.Qin(i) - impIll.QelFV(i))
                ElettrRes(i) += (impTrasp.Qin(i) - impTrasp.QelFV(i))
            Next
            ' Elettr0 is assigned here, not added to, either from impVent.Qin or zero; this resets
            ' it before the += steps below.
            If impVent.IDimpFV = 0 Then
                For i As Integer = 1 To 12
                    Elettr0(i) = impVent.Qin(i)
                Next
            Else
                For i As Integer = 1 To 12
                    Elettr0(i) = 0
                Next
            End If

            If impIll.IDimpFV = 0 Then
                For i As Integer = 1 To 12
                    Elettr0(i) += impIll.Qin(i)
                Next
            End If

            If impTrasp.IDimpFV = 0 Then
                For i As Integer = 1 To 12
                    Elettr0(i) += impTrasp.Qin(i)
                Next
            End If

            ' Elettr0 takes only the Qel of systems with IDimpFV = 0. ElettrRes takes every
            ' system's Qel minus QelFV, so a bound system adds only what its Fotovolt entry did
            ' not cover.
            For Each R As ClsImpianto In impRisc
                If R.IDimpFV = 0 Then
                    For i As Integer = 1 To 12
                        Elettr0(i) += R.Qel(i)
                    Next
                End If
                For i As Integer = 1 To 12
                    ElettrRes(i) += (R.Qel(i) - R.QelFV(i))
                Next
            Next
            For Each A As ClsImpianto In impAcs
                If A.IDimpFV = 0 Then
                    For i As Integer = 1 To 12
                        Elettr0(i) += A.Qel(i)
                    Next
                End If
                For i As Integer = 1 To 12
                    ' impAcs entries also add QelJoule to ElettrRes, which Elettr0 does not
                    ' receive.
                    ElettrRes(i) += (A.Qel(i) - A.QelFV(i) + A.QelJoule(i))
                Next
            Next
            For Each A As ClsImpianto In impRaffr
                If A.IDimpFV = 0 Then
                    For i As Integer = 1 To 12
                        Elettr0(i) += A.Qel(i)
                    Next
                End If
                For i As Integer = 1 To 12
                    ElettrRes(i) += (A.Qel(i) - A.QelFV(i))
                Next
            Next
            ' Negative net demand is clamped to 0. Qprod is reset here because the cogeneratore
            ' loops below add to it.
            For i As Integer = 1 To 12
                If ElettrRes(i) < 0 Then
                    ElettrRes(i) = 0
                End If
                ElettrRes.Qprod(i) = 0
            Next
            Dim QprodRiscRen As Double = 0
            Dim QprodRiscNren As Double = 0
            Dim QelTotGenRen As Double = 0
            Dim QcgFpRen As Double = 0
            Dim QcgFpNren As Double = 0
            For Each R As ClsImpianto In impRisc
                ' Only generators whose CatGen is cogeneratore are read. The assignment converts G
                ' to ClsCogeneratore, which relies on CatGen matching the object's actual type.
                For Each G As ClsGeneratore In R.generazione.generatori
                    If G.CatGen = ClsGeneratore.EnumCatGen.cogeneratore Then
                        Dim gen As ClsCogeneratore = G
                        For i As Integer = 1 To 12
                            ElettrRes.Qprod(i) += gen.Qel(i)
                        Next
                        QprodRiscRen += gen.FpRenExp * gen.QelTot
                        QprodRiscNren += gen.FpNrenExp * gen.QelTot
                        QcgFpRen += gen.FpRen * gen.QcgElInTot
                        QcgFpNren += gen.FpNren * gen.QcgElInTot
                        QelTotGenRen += gen.QelTot
                    End If
                Next
            Next
            ' Same accumulation as for impRisc, so the generators of both impRisc and impAcs feed
            ' the single ElettrRes.
            For Each A As ClsImpianto In impAcs
                For Each G As ClsGeneratore In A.generazione.generatori
                    If G.CatGen = ClsGeneratore.EnumCatGen.cogeneratore Then
                        Dim gen As ClsCogeneratore = G
                        For i As Integer = 1 To 12
                            ElettrRes.Qprod(i) += gen.Qel(i)
                        Next
                        QprodRiscRen += gen.FpRenExp * gen.QelTot
                        QprodRiscNren += gen.FpNrenExp * gen.QelTot
                        QcgFpRen += gen.FpRen * gen.QcgElInTot
                        QcgFpNren += gen.FpNren * gen.QcgElInTot
                        QelTotGenRen += gen.QelTot
                    End If
                Next
            Next
            ' FpRen and FpNren become QcgElInTot-weighted factor sums divided by the total QelTot.
            ' Example: FpRen 0.2, QcgElInTot 500 and QelTot 100 give 1.0. With no cogeneratore
            ' output the earlier values stay.
            If QelTotGenRen > 0 Then
                ElettrRes.FpRen = QcgFpRen / QelTotGenRen
                ElettrRes.FpNren = QcgFpNren / QelTotGenRen
            End If

            ' Both Calcola calls run after demand, Qprod and factors are final, so Qused is
            ' available for the split below.
            ElettrRes.Calcola()
            Elettr0.Calcola()


            ' Each system gets a share of ElettrRes.Qused in proportion to its gross Qel. Example:
            ' ElettrRes(i) 1000, Qused 400 and Qel 250 give QelCG 100. A zero demand period gives
            ' 0 instead of dividing by zero.
            For Each R As ClsImpianto In impRisc
                For i As Integer = 1 To 12
                    If ElettrRes(i) = 0 Then
                        R.QelCG(i) = 0
                    Else
                        R.QelCG(i) = ElettrRes.Qused(i) * R.Qel(i) / ElettrRes(i)
                    End If
                Next
                R.fpRenCG = ElettrRes.FpRen
                R.fpNrenCG = ElettrRes.FpNren
                R.CalcCO2()
            Next
            For Each R As ClsImpianto In impAcs
                For i As Integer = 1 To 12
                    If ElettrRes(i) = 0 Then
                        R.QelCG(i) = 0
                    Else
                        R.QelCG(i) = ElettrRes.Qused(i) * R.Qel(i) / ElettrRes(i)
                    End If
                Next
                R.fpRenCG = ElettrRes.FpRen
                R.fpNrenCG = ElettrRes.FpNren
                R.CalcCO2()
            Next
            For Each R As ClsImpianto In impRaffr
                For i As Integer = 1 To 12
                    If ElettrRes(i) = 0 Then
                        R.QelCG(i) = 0
                    Else
                        R.QelCG(i) = ElettrRes.Qused(i) * R.Qel(i) / ElettrRes(i)
                    End If
                Next
                R.fpRenCG = ElettrRes.FpRen
                R.fpNrenCG = ElettrRes.FpNren
                R.CalcCO2()
            Next
            ' impVent, impIll and impTrasp are split the same way but use Qin as their demand.
            ' Each then gets the ElettrRes factors and recalculates CalcCO2.
            For i As Integer = 1 To 12
                If ElettrRes(i) = 0 Then
                    impVent.QelCG(i) = 0
                Else
                    impVent.QelCG(i) = ElettrRes.Qused(i) * impVent.Qin(i) / ElettrRes(i)
                End If
            Next
            impVent.fpRenCG = ElettrRes.FpRen
            impVent.fpNrenCG = ElettrRes.FpNren
            impVent.CalcCO2()

            For i As Integer = 1 To 12
                If ElettrRes(i) = 0 Then
                    impIll.QelCG(i) = 0
                Else
                    impIll.QelCG(i) = ElettrRes.Qused(i) * impIll.Qin(i) / ElettrRes(i)
                End If
            Next
            impIll.fpRenCG = ElettrRes.FpRen
            impIll.fpNrenCG = ElettrRes.FpNren
            impIll.CalcCO2()

            For i As Integer = 1 To 12
                If ElettrRes(i) = 0 Then
                    impTrasp.QelCG(i) = 0
                Else
                    impTrasp.QelCG(i) = ElettrRes.Qused(i) * impTrasp.Qin(i) / ElettrRes(i)
                End If
            Next
            impTrasp.fpRenCG = ElettrRes.FpRen
            impTrasp.fpNrenCG = ElettrRes.FpNren
            impTrasp.CalcCO2()

        Else
            ' Index is the 1-based position in Fotovolt; the With block refers to that entry's
            ' Elettr.
            With Fotovolt(Index - 1).Elettr
                For i As Integer = 1 To 12
                    ' Demand is reset per period and then built only from systems whose IDimpFV
                    ' equals Index. Systems bound to other entries or to 0 are skipped.
                    Fotovolt(Index - 1).Elettr(i) = 0
                    If impVent.IDimpFV = Index Then
                        Fotovolt(Index - 1).Elettr(i) += impVent.Qin(i)
                    End If
                    If impIll.IDimpFV = Index Then
                        Fotovolt(Index - 1).Elettr(i) += impIll.Qin(i)
                    End If
                    If impTrasp.IDimpFV = Index Then
                        Fotovolt(Index - 1).Elettr(i) += impTrasp.Qin(i)
                    End If
                Next

                For Each R As ClsImpianto In impRisc
                    If R.IDimpFV = Index Then
                        For i As Integer = 1 To 12
                            Fotovolt(Index - 1).Elettr(i) += R.Qel(i)
                        Next
                    End If
                Next
                For Each A As ClsImpianto In impAcs
                    If A.IDimpFV = Index Then
                        For i As Integer = 1 To 12
                            Fotovolt(Index - 1).Elettr(i) += A.Qel(i)
                        Next
                    End If
                Next
                For Each R As ClsImpianto In impRaffr
                    If R.IDimpFV = Index Then
                        For i As Integer = 1 To 12
                            Fotovolt(Index - 1).Elettr(i) += R.Qel(i)
                        Next
                    End If
                Next

                ' The Fotovolt entry's Calcola runs before its EelPv is copied into Qprod, and
                ' Elettr's Calcola runs after demand and production are both set.
                Fotovolt(Index - 1).Calcola()
                For i As Integer = 1 To 12
                    .Qprod(i) = Fotovolt(Index - 1).EelPv(i)
                Next
                .Calcola()

                ' Each bound system's QelFV is its share of .Qused in proportion to its own Qel.
                ' Example: demand 800, Qused 600 and Qel 200 give 150. Periods with zero demand
                ' give 0.
                For Each R As ClsImpianto In impRisc
                    If R.IDimpFV = Index Then
                        For i As Integer = 1 To 12
                            If Fotovolt(Index - 1).Elettr(i) = 0 Then
                                R.QelFV(i) = 0
                            Else
                                R.QelFV(i) = .Qused(i) * R.Qel(i) / Fotovolt(Index - 1).Elettr(i)
                            End If
                        Next
                        R.CalcCO2()
                    End If
                Next
                For Each A As ClsImpianto In impAcs
                    If A.IDimpFV = Index Then
                        For i As Integer = 1 To 12
                            If Fotovolt(Index - 1).Elettr(i) = 0 Then
                                A.QelFV(i) = 0
                            Else
                                A.QelFV(i) = .Qused(i) * A.Qel(i) / Fotovolt(Index - 1).Elettr(i)
                            End If
                        Next
                        A.CalcCO2()
                    End If
                Next
                For Each R As ClsImpianto In impRaffr
                    If R.IDimpFV = Index Then
                        For i As Integer = 1 To 12
                            If Fotovolt(Index - 1).Elettr(i) = 0 Then
                                R.QelFV(i) = 0
                            Else
                                R.QelFV(i) = .Qused(i) * R.Qel(i) / Fotovolt(Index - 1).Elettr(i)
                            End If
                        Next
                        R.CalcCO2()
                    End If
                Next
                ' The single systems take their share through Qin, and CalcCO2 runs only when the
                ' system is bound to this Index.
                If impVent.IDimpFV = Index Then
                    For i As Integer = 1 To 12
                        If Fotovolt(Index - 1).Elettr(i) = 0 Then
                            impVent.QelFV(i) = 0
                        Else
                            impVent.QelFV(i) = .Qused(i) * impVent.Qin(i) / Fotovolt(Index - 1).Elettr(i)
                        End If
                    Next
                    impVent.CalcCO2()
                End If
                If impIll.IDimpFV = Index Then
                    For i As Integer = 1 To 12
                        If Fotovolt(Index - 1).Elettr(i) = 0 Then
                            impIll.QelFV(i) = 0
                        Else
                            impIll.QelFV(i) = .Qused(i) * impIll.Qin(i) / Fotovolt(Index - 1).Elettr(i)
                        End If
                    Next
                    impIll.CalcCO2()
                End If
                If impTrasp.IDimpFV = Index Then
                    For i As Integer = 1 To 12
                        If Fotovolt(Index - 1).Elettr(i) = 0 Then
                            impTrasp.QelFV(i) = 0
                        Else
                            impTrasp.QelFV(i) = .Qused(i) * impTrasp.Qin(i) / Fotovolt(Index - 1).Elettr(i)
                        End If
                    Next
                    impTrasp.CalcCO2()
                End If
            End With
        End If
    End Sub

''' <summary>
''' indImp is 1-based. emiss and regol of impRisc(indImp-1) are indexed like zoneH, so entry i-1
''' belongs to zone i-1. The erogazione sums are zeroed first because every zone adds to them.
''' </summary>
Public Sub CalcQhr(ByVal indImp As Integer)
        With impRisc(indImp - 1)
            For i As Integer = 1 To 12
                .erogazione.Qout(i) = 0
                .erogazione.Qin(i) = 0
            Next
            For i As Integer = 1 To zoneH.Count
                With zoneH(i - 1)
                    ' Only zones with a positive maxImpRisc share for this system are computed;
                    ' the others have their emiss and regol values zeroed in the Else branch.
                    If .maxImpRisc(indImp - 1) > 0 Then
                        With impRisc(indImp - 1).emiss(i - 1)
                            .Alt = zoneH(i - 1).Alt
                            .ThetaA = zoneH(i - 1).TintI
                            .PhiVolH = zoneH(i - 1).PhiVolH
                            ' QHnd1 starts as a copy of QHndImp, and emiss Qout is that value
                            ' times the zone's share.
                            For m As Integer = 1 To 12
                                .GiorniAtt(m) = zoneH(i - 1).RiscImp(m)
                                zoneH(i - 1).QHnd1(m) = zoneH(i - 1).QHndImp(m)
                                .Qout(m) = zoneH(i - 1).maxImpRisc(indImp - 1) * zoneH(i - 1).QHnd1(m)
                            Next
                            ' The link applies only when IDimpAcs is a valid 1-based position in
                            ' impAcs. The check on active periods and positive Qout also keeps the
                            ' division by .Qout(k) away from zero.
                            If zoneH(i - 1).IDimpAcs > 0 And zoneH(i - 1).IDimpAcs <= impAcs.Count Then
                                With impAcs(zoneH(i - 1).IDimpAcs - 1)
                                    For k As Integer = 1 To 12
                                        If (impRisc(indImp - 1).emiss(i - 1).GiorniAtt(k) > 0) And (.Qout(k) > 0) Then
                                            ' QHnd1 drops by the four QlRh terms of the linked
                                            ' impAcs, scaled by GiorniAtt and Qhw and divided by
                                            ' Qout times GiorniMese. It is clamped at 0, and emiss
                                            ' Qout is then recomputed from the new value.
                                            zoneH(i - 1).QHnd1(k) = zoneH(i - 1).QHndImp(k) - impRisc(indImp - 1).emiss(i - 1).GiorniAtt(k) * zoneH(i - 1).Qhw(k) * (.distrUtenza.QlRh(k) + .distrPrim.QlRh(k) + .distrGener.QlRh(k) + .accumulo.QlRh(k)) / (.Qout(k) * ZenvozoUtil.GiorniMese(k))
                                            If zoneH(i - 1).QHnd1(k) < 0 Then
                                                zoneH(i - 1).QHnd1(k) = 0
                                            End If
                                            impRisc(indImp - 1).emiss(i - 1).Qout(k) = zoneH(i - 1).maxImpRisc(indImp - 1) * zoneH(i - 1).QHnd1(k)
                                        End If
                                    Next
                                End With
                            End If
                            ' QHnd1tot is summed after any reduction, so it matches the final
                            ' QHnd1 values.
                            zoneH(i - 1).QHnd1tot = 0
                            For k As Integer = 1 To 12
                                zoneH(i - 1).QHnd1tot += zoneH(i - 1).QHnd1(k)
                            Next
                        End With
                        ' CalcPhiE and CalcQin must run before regol copies emiss.Qin into its own
                        ' Qout.
                        impRisc(indImp - 1).emiss(i - 1).CalcPhiE()
                        impRisc(indImp - 1).emiss(i - 1).CalcQin()
                        With impRisc(indImp - 1).regol(i - 1)
                            For k As Integer = 1 To 12
                                .GiorniAtt(k) = impRisc(indImp - 1).emiss(i - 1).GiorniAtt(k)
                                .Qout(k) = impRisc(indImp - 1).emiss(i - 1).Qin(k)
                            Next
                            For k As Integer = 1 To 12
                                ' For periods with RiscFabb > 0 and IDreg ≤ 1, the value is Eta
                                ' minus 0.6 times EtaHimp times GammaHimp, and 0.05 more is taken
                                ' off for IDreg 0. Example: 0.99 - 0.6*0.9*0.5 = 0.72, then 0.67.
                                ' Other IDreg values keep their existing value.
                                If (zoneH(i - 1).RiscFabb(k) > 0) Then
                                    If .IDreg <= 1 Then
                                        impRisc(indImp - 1).regol(i - 1)(k) = impRisc(indImp - 1).regol(i - 1).Eta - 0.6 * zoneH(i - 1).EtaHimp(k) * zoneH(i - 1).GammaHimp(k)
                                        If .IDreg = 0 Then
                                            impRisc(indImp - 1).regol(i - 1)(k) -= 0.05
                                        End If
                                    End If
                                End If
                            Next
                            .CalcQin()
                        End With
                        ' erogazione Qout adds up each zone's emiss output, and erogazione Qin
                        ' adds up each zone's regol input for the system.
                        For k As Integer = 1 To 12
                            impRisc(indImp - 1).erogazione.Qout(k) += impRisc(indImp - 1).emiss(i - 1).Qout(k)
                            impRisc(indImp - 1).erogazione.Qin(k) += impRisc(indImp - 1).regol(i - 1).Qin(k)
                        Next
                    Else
                        For k As Integer = 1 To 12
                            impRisc(indImp - 1).emiss(i - 1).Qout(k) = 0
                            impRisc(indImp - 1).emiss(i - 1).Qin(k) = 0
                            impRisc(indImp - 1).regol(i - 1).Qout(k) = 0
                            impRisc(indImp - 1).regol(i - 1).Qin(k) = 0
                        Next
                    End If
                End With
            Next
        End With
    End Sub

End Class
