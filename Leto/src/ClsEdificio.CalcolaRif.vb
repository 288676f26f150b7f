' Computes the building's monthly energy quantities and the reference-case results. CalcQcr passes
' each zone's monthly values through the emission object and then the regulation object of an
' impRaffr plant, and adds them into that plant's erogazione. CalcQw fills every zone's monthly
' hot-water quantity before CalcQinAcs sums it per impAcs plant. CalcolaRif runs the reference
' chain in a fixed order: zones, hot water, plants, electricity per Fotovolt panel and then the
' residual, totals, and finally indices. The AggZone methods renumber 1-based plant and circuit
' references after an entry is removed from a list.
Imports torvemex.base

Partial Public Class ClsEdificio

    ''' <summary>
    ''' indImp is 1-based and is matched against zona.IDimpRaffr. The entries of imp.emiss and
    ''' imp.regol are paired with zoneH by position (i - 1), so each list needs at least zoneH.Count
    ''' entries. The monthly arrays are used at indices 1 to 12.
    ''' </summary>
    Public Sub CalcQcr(indImp As Integer)
        Dim i As Integer
        Dim imp As ClsImpianto
        imp = impRaffr(indImp - 1)
        ' The delivery totals are zeroed first because the zone loop only adds to them with +=;
        ' without this, a second call would count every month twice.
        For i = 1 To 12
            imp.erogazione.Qout(i) = 0.0
            imp.erogazione.Qin(i) = 0.0
        Next
        For i = 1 To zoneH.Count 'scorro tutte le zone
            Dim zona As ClsZona = zoneH(i - 1)
            If zona.IDimpRaffr = indImp Then  'la zona appartiene all'impianto
                Dim Emiss As ClsEmissione = imp.emiss(i - 1)
                'dati impianto
                Emiss.Alt = zona.Alt

                Emiss.ThetaA = zona.TintE

                For j As Integer = 1 To 12
                    Emiss.GiorniAtt(j) = zona.RaffrImp(j)
                    ' The emission output is set to the zone's monthly value, and CalcQin derives
                    ' the emission input from it; that input becomes the regulation output below.
                    Emiss.Qout(j) = zona.QcndImp(j)
                Next
                Emiss.CalcQin()
                ' Only the local reference is dropped; the object stays in imp.emiss and keeps the
                ' values just computed.
                Emiss = Nothing

                Dim rg As ClsRegolazione = imp.regol(i - 1)
                ' A regulation with Eta = 0 skips the rest of this zone, including the additions
                ' to erogazione, so that zone's emission results are not counted in the plant
                ' totals.
                If rg.Eta = 0.0 Then Continue For

                'dati impianto
                For j As Integer = 1 To 12
                    rg.GiorniAtt(j) = imp.emiss(i - 1).GiorniAtt(j)
                    ' The chain links regulation output to emission input, so the regulation must
                    ' be computed after Emiss.CalcQin.
                    rg.Qout(j) = imp.emiss(i - 1).Qin(j)
                Next
                rg.CalcQin()
                rg = Nothing

                ' Delivery Qout accumulates the emission outputs, and delivery Qin accumulates the
                ' regulation inputs, zone by zone.
                For j As Integer = 1 To 12
                    imp.erogazione.Qout(j) += imp.emiss(i - 1).Qout(j)
                    imp.erogazione.Qin(j) += imp.regol(i - 1).Qin(j)
                Next

            Else
                ' For zones not served by this plant, the emission and regulation slots are zeroed
                ' so that values from an earlier assignment do not remain.
                For j As Integer = 1 To 12
                    imp.emiss(i - 1).Qout(j) = 0.0
                    imp.emiss(i - 1).Qin(j) = 0.0
                    imp.regol(i - 1).Qout(j) = 0.0
                    imp.regol(i - 1).Qin(j) = 0.0
                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' Every zone is filled before any plant is processed, because CalcQinAcs reads QhwTot of all
    ''' zones, including those of other plants.
    ''' </summary>
    Public Sub CalcQw() 'Qh totale di ACS prodotto
        For Each imp In impAcs
            For i As Integer = 1 To 12
                imp.Qout(i) = 0.0
            Next
        Next
        For Each zona In zoneH
            ' QhwTot is reset so that the month loop below rebuilds the yearly sum instead of
            ' adding to an old value.
            zona.QhwTot = 0.0
            For i As Integer = 1 To 12
                ' Monthly value = QwDay × days in month / 1000. For example, QwDay 200 in a 31-day
                ' month gives 200 × 31 / 1000 = 6.2.
                zona.Qhw(i) = zona.fabbAcs.QwDay * ZenvozoUtil.GiorniMese(i) / 1000.0
                zona.QhwTot += zona.Qhw(i)
            Next
        Next

        For i As Integer = 1 To impAcs.Count
            CalcQinAcs(i)
        Next
    End Sub

    ''' <summary>
    ''' Index is 1-based into impAcs. QwTot collects QhwTot over all zones, and QwIndex collects it
    ''' only over zones with IDimpAcs = Index; both start at 0 as default locals.
    ''' </summary>
    Public Sub CalcQinAcs(Index As Integer)  'calcola Qw prodotto dal generatore
        Dim Impianto As ClsImpianto
        Impianto = impAcs(Index - 1)
        Dim QwTot As Double
        Dim QwIndex As Double
        For i As Integer = 1 To 12
            Impianto.Qout(i) = 0.0
        Next
        For i As Integer = 1 To zoneH.Count
            Dim zona As ClsZona = zoneH(i - 1)
            QwTot += zona.QhwTot
            If zona.IDimpAcs = Index Then    'la zona appartiene all'impianto
                QwIndex += zona.QhwTot
                For j As Integer = 1 To 12
                    Impianto.Qout(j) += zona.Qhw(j)
                Next
                ' When BcalcSempl is 0, Frh on all three distribution levels is reset to 0.95 for
                ' each zone served by this plant. It drops to 0.8 if that zone uses any impRisc
                ' plant (maxImpRisc > 0) whose regulation for this zone has IDreg ≤ 1. Since the
                ' reset repeats per zone, the last served zone decides the final value.
                If Impianto.distrUtenza.BcalcSempl = 0 Then
                    Impianto.distrUtenza.Frh = 0.95         'modifica del 20/2
                    Impianto.distrPrim.Frh = 0.95
                    Impianto.distrGener.Frh = 0.95
                    Dim n As Integer = impRisc.Count
                    For ir = 1 To n
                        ' zona.maxImpRisc must have impRisc.Count entries, and each impRisc
                        ' plant's regol list is indexed by this zone's position i - 1.
                        If zona.maxImpRisc(ir - 1) > 0.0 AndAlso impRisc(ir - 1).regol(i - 1).IDreg <= 1 Then
                            Impianto.distrUtenza.Frh = 0.8         'modifica del 20/2
                            Impianto.distrPrim.Frh = 0.8
                            Impianto.distrGener.Frh = 0.8
                        End If
                    Next
                End If
            End If
        Next
        ' CalcQgnOut runs before the subtraction below because that subtraction edits
        ' generazione.Qout in place.
        Impianto.CalcQgnOut()           'totale quota generata da circuiti
        ' The guard on QwTot avoids a division by zero when no zone has any hot-water quantity.
        If QwTot > 0.0 Then
            For i As Integer = 1 To zoneH.Count
                Dim zona As ClsZona = zoneH(i - 1)
                If zona.IDimpAcs = Index Then    'la zona appartiene all'impianto
                    For j As Integer = 1 To impRisc.Count
                        If zona.maxImpRisc(j - 1) > 0 Then
                            For k As Integer = 1 To 12
                                ' For each heating plant used by a served zone, this plant's share
                                ' of Qsuppl (QwIndex / QwTot) is removed. For example, Qsuppl 400,
                                ' QwIndex 3000 and QwTot 12000 remove 100. The step repeats for
                                ' every served zone, and the result is clamped at 0.
                                Impianto.generazione.Qout(k) -= impRisc(j - 1).generazione.Qsuppl(k) * QwIndex / QwTot
                                If Impianto.generazione.Qout(k) < 0 Then    'aggiunto il 20/2
                                    Impianto.generazione.Qout(k) = 0
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If

        ' CalcQin runs last so that it works from the generation output after the reduction.
        Impianto.CalcQin()

    End Sub

    ''' <summary>
    ''' After impRaffr entry Index (1-based) is removed, zones that pointed at it get 0 and higher
    ''' IDs shift down by one. For example, removing 2 of 4 turns 2 into 0 and 3 into 2, while 1
    ''' stays. The last check clears any ID still above the current impRaffr.Count.
    ''' </summary>
    Public Sub AggZoneRaffr(Index As Integer)
        For Each zona In zoneH
            If zona.IDimpRaffr = Index Then zona.IDimpRaffr = 0
            If zona.IDimpRaffr > Index Then zona.IDimpRaffr -= 1
            If zona.IDimpRaffr > impRaffr.Count Then zona.IDimpRaffr = 0
        Next

    End Sub

    ''' <summary>
    ''' Same renumbering as AggZoneRaffr, applied to IDimpAcs against the current impAcs.Count.
    ''' </summary>
    Public Sub AggZoneAcs(Index As Integer)
        For Each zona In zoneH
            If zona.IDimpAcs = Index Then zona.IDimpAcs = 0
            If zona.IDimpAcs > Index Then zona.IDimpAcs -= 1
            If zona.IDimpAcs > impAcs.Count Then zona.IDimpAcs = 0
        Next

    End Sub
    ''' <summary>
    ''' Renumbers circuit IDcom references after common circuit Index is removed. bAria = 1 selects
    ''' the air circuits and any other value the water circuits. bServizio equal to iRaffrescamento
    ''' selects impRaffr and anything else impRisc. IDimp 0 means there is no plant, so nothing is
    ''' changed.
    ''' </summary>
    Public Sub AggZoneCirc(Index As Integer, bAria As Byte, IDimp As Integer, bServizio As Byte)
        Dim imp As ClsImpianto
        If IDimp = 0 Then Exit Sub
        If bServizio = TipoImpianto.iRaffrescamento Then
            imp = impRaffr(IDimp - 1)
        Else
            imp = impRisc(IDimp - 1)
        End If
        If bAria = 1 Then
            For Each circ In imp.distrUtenza.circAria
                If circ.IDcom = Index Then circ.IDcom = 0
                If circ.IDcom > Index Then circ.IDcom -= 1
                If circ.IDcom > imp.distrComune.circAria.Count Then circ.IDcom = 0

            Next
        Else
            For Each circ In imp.distrUtenza.circAcqua
                If circ.IDcom = Index Then circ.IDcom = 0
                If circ.IDcom > Index Then circ.IDcom -= 1
                If circ.IDcom > imp.distrComune.circAcqua.Count Then circ.IDcom = 0
            Next
        End If

    End Sub

    ''' <summary>
    ''' This and the following read-only properties only return backing fields that are filled by
    ''' other calculation code.
    ''' </summary>
    Public ReadOnly Property QR As Double
        Get
            QR = Me.mQR
        End Get
    End Property
    Public ReadOnly Property EPren As Double
        Get
            EPren = Me.mEPren
        End Get
    End Property
    Public ReadOnly Property EPnren As Double
        Get
            EPnren = Me.mEPnren
        End Get
    End Property
    Public ReadOnly Property EPtot As Double
        Get
            EPtot = Me.mEPtot
        End Get
    End Property

    Public ReadOnly Property EPHnd As Double
        Get
            EPHnd = Me.mEPHnd
        End Get
    End Property
    Public ReadOnly Property EPCnd As Double
        Get
            EPCnd = Me.mEPCnd
        End Get
    End Property

    ''' <summary>
    ''' Computed on every read as the sum of the non-renewable and renewable totals of impRiscTot,
    ''' impRaffrTot, impAcsTot, impVent and impIll.
    ''' </summary>
    Public ReadOnly Property QPtot As Double
        Get
            QPtot = impRiscTot.QpNrenTot + impRiscTot.QpRenTot + impRaffrTot.QpNrenTot + impRaffrTot.QpRenTot + impAcsTot.QpNrenTot + impAcsTot.QpRenTot + impVent.QpNrenTot + impVent.QpRenTot + impIll.QpNrenTot + impIll.QpRenTot
        End Get
    End Property
    ''' <summary>
    ''' The plant totals are computed twice. The CalcQelRif passes in between write QelFVrif and
    ''' QelCGrif into the plants, so the second round includes those values.
    ''' </summary>
    Sub CalcolaRif()
        Dim iz As Integer = zoneH.Count
        For i As Integer = 0 To iz - 1
            CalcQzonaRif(i, Me.bAnnoRif)
        Next
        CalcQwRif(Me.bAnnoRif)      'collocare dopo calcolo zone
        CalcQimpHacsRif()
        Dim np As Integer = impRaffr.Count
        For i As Integer = 1 To np
            ' Cooling plants are passed 1-based, as CalcQimpCrif expects.
            CalcQimpCrif(i)
        Next
        CalcQimpLrif()
        CalcQimpVrif()
        CalcQimpTrif()
        CalcQimpTotRif(TipoImpianto.iRiscaldamento)
        CalcQimpTotRif(TipoImpianto.iAcquaCalda)
        CalcQimpTotRif(TipoImpianto.iRaffrescamento)
        Dim nf As Integer = Fotovolt.Count
        For i As Integer = 1 To nf
            CalcQelRif(i)
        Next

        ' The residual pass (0) runs after every panel pass, because it subtracts the QelFVrif
        ' values that the panel passes have written.
        CalcQelRif(0)

        CalcQimpTotRif(TipoImpianto.iRiscaldamento)
        CalcQimpTotRif(TipoImpianto.iAcquaCalda)
        CalcQimpTotRif(TipoImpianto.iRaffrescamento)
        CalcQRglRif()
        CalcIndiciRif()
    End Sub
    ''' <summary>
    ''' Zone needs are summed and divided by mAreaN, with a zero area giving 0 instead of a division
    ''' error. Each aggregate then computes its own indices, and the renewable and non-renewable
    ''' totals add up all six aggregates.
    ''' </summary>
    Private Sub CalcIndiciRif()
        Dim nz As Integer = zoneH.Count
        Me.EPHndRif = 0
        Me.EPCndRif = 0
        For i As Integer = 0 To nz - 1
            Me.EPHndRif += zoneH(i).QHndFabbTotRif(Me.bAnnoRif)
            Me.EPCndRif += zoneH(i).QCndFabbTotRif(Me.bAnnoRif)
        Next

        If Me.mAreaN = 0 Then
            Me.EPHndRif = 0.0
            Me.EPCndRif = 0.0
        Else
            Me.EPHndRif /= Me.mAreaN
            Me.EPCndRif /= Me.mAreaN
        End If

        Me.impRiscTot.CalcIndiciRif(Me.mAreaN)
        Me.impRaffrTot.CalcIndiciRif(Me.mAreaN)
        Me.impAcsTot.CalcIndiciRif(Me.mAreaN)
        Me.impVent.CalcIndiciRif(Me.mAreaN)
        Me.impIll.CalcIndiciRif(Me.mAreaN)
        Me.impTrasp.CalcIndiciRif(Me.mAreaN)


        Me.EPrenRif = Me.impRiscTot.EPrenRif + Me.impRaffrTot.EPrenRif + Me.impAcsTot.EPrenRif + Me.impVent.EPrenRif + Me.impIll.EPrenRif + Me.impTrasp.EPrenRif
        Me.EPnrenRif = Me.impRiscTot.EPnrenRif + Me.impRaffrTot.EPnrenRif + Me.impAcsTot.EPnrenRif + Me.impVent.EPnrenRif + Me.impIll.EPnrenRif + Me.impTrasp.EPnrenRif
        Me.EPtotRif = Me.EPrenRif + Me.EPnrenRif
    End Sub
    ''' <summary>
    ''' Repeats the per-area zone sums of CalcIndiciRif, writing the same EPHndRif and EPCndRif
    ''' fields, then collects the Class indices of the six aggregates.
    ''' </summary>
    Private Sub CalcIndiciClass()
        Dim nz As Integer = zoneH.Count
        Me.EPHndRif = 0
        Me.EPCndRif = 0
        For i As Integer = 0 To nz - 1
            Me.EPHndRif += zoneH(i).QHndFabbTotRif(Me.bAnnoRif)
            Me.EPCndRif += zoneH(i).QCndFabbTotRif(Me.bAnnoRif)
        Next

        If Me.mAreaN = 0 Then
            Me.EPHndRif = 0.0
            Me.EPCndRif = 0.0
        Else
            Me.EPHndRif /= Me.mAreaN
            Me.EPCndRif /= Me.mAreaN
        End If

        Me.impRiscTot.CalcIndiciClass(Me.mAreaN)
        Me.impRaffrTot.CalcIndiciClass(Me.mAreaN)
        Me.impAcsTot.CalcIndiciClass(Me.mAreaN)
        Me.impVent.CalcIndiciClass(Me.mAreaN)
        Me.impIll.CalcIndiciClass(Me.mAreaN)
        Me.impTrasp.CalcIndiciClass(Me.mAreaN)


        Me.EPrenClass = Me.impRiscTot.EPrenClass + Me.impRaffrTot.EPrenClass + Me.impAcsTot.EPrenClass + Me.impVent.EPrenClass + Me.impIll.EPrenClass + Me.impTrasp.EPrenClass
        Me.EPnrenClass = Me.impRiscTot.EPnrenClass + Me.impRaffrTot.EPnrenClass + Me.impAcsTot.EPnrenClass + Me.impVent.EPnrenClass + Me.impIll.EPnrenClass + Me.impTrasp.EPnrenClass
        Me.EPtotClass = Me.EPrenClass + Me.EPnrenClass
        ' QRclass is the renewable share of the total, for example 20 / 80 = 0.25, and is set to 0
        ' when the total is zero.
        If Me.EPtotClass = 0 Then
            Me.QRclass = 0.0
        Else
            Me.QRclass = Me.EPrenClass / Me.EPtotClass
        End If
    End Sub

    ''' <summary>
    ''' Index 0 works on ElettrRes and Index n on Fotovolt(n - 1).Elettr. First the need (QndElRif)
    ''' and the production (QprodRif) are built. Then elettr.CalcolaRif yields QusedRif, which is
    ''' shared among consumers in proportion to their own consumption. Residual shares go to
    ''' QelCGrif and panel shares to QelFVrif.
    ''' </summary>
    Public Sub CalcQelRif(Index As Integer)  'Se Index<>0 è un pannello aggiuntivo di fotovoltaico (aggiuntivo)
        Dim elettr As ClsElettr
        Dim imp As ClsImpianto
        If Index = 0 Then       'se 0 il pannello è unico 
            elettr = Me.ElettrRes
            For i As Integer = 1 To 12
                ' For the residual, each consumer's need is taken net of what panels already
                ' supplied (QelFVrif); impAcs also adds QelJouleRif.
                elettr.QndElRif(i) = Me.impVent.QinRif(i) - Me.impVent.QelFVrif(i)
                elettr.QndElRif(i) += Me.impIll.QinRif(i) - Me.impIll.QelFVrif(i)
                elettr.QndElRif(i) += Me.impTrasp.QinRif(i) - Me.impTrasp.QelFVrif(i)
            Next
            For Each imp In Me.impRisc
                For i As Integer = 1 To 12
                    elettr.QndElRif(i) += imp.QelRif(i) - imp.QelFVrif(i)
                Next
            Next
            For Each imp In Me.impAcs
                For i As Integer = 1 To 12
                    elettr.QndElRif(i) += imp.QelRif(i) - imp.QelFVrif(i) + imp.QelJouleRif(i)
                Next
            Next
            For Each imp In Me.impRaffr
                For i As Integer = 1 To 12
                    elettr.QndElRif(i) += imp.QelRif(i) - imp.QelFVrif(i)
                Next
            Next
            For i As Integer = 1 To 12
                ' Residual production starts at 0 and then collects cogenerator output, only from
                ' generators of category serCO in impRisc and impAcs.
                elettr.QprodRif(i) = 0.0
            Next
            For Each imp In Me.impRisc
                For Each gen As ClsGeneratore In imp.generazione.generatori
                    If gen.CatGen = CatEnergia.serCO Then
                        ' The cast requires every serCO generator to be a ClsCogeneratore;
                        ' otherwise CType throws InvalidCastException.
                        Dim cog As ClsCogeneratore = CType(gen, ClsCogeneratore)
                        For i As Integer = 1 To 12
                            elettr.QprodRif(i) += cog.QelRif(i)
                        Next
                    End If
                Next
            Next
            For Each imp In Me.impAcs
                For Each gen As ClsGeneratore In imp.generazione.generatori
                    If gen.CatGen = CatEnergia.serCO Then
                        Dim cog As ClsCogeneratore = CType(gen, ClsCogeneratore)
                        For i As Integer = 1 To 12
                            elettr.QprodRif(i) += cog.QelRif(i)
                        Next
                    End If
                Next
            Next

        Else
            elettr = Me.Fotovolt(Index - 1).Elettr
            For i As Integer = 1 To 12
                ' The panel's need is rebuilt from 0 each month, counting only consumers whose
                ' IDimpFV equals Index.
                elettr.QndElRif(i) = 0.0
                If Me.impVent.IDimpFV = Index Then elettr.QndElRif(i) += Me.impVent.QinRif(i)
                If Me.impIll.IDimpFV = Index Then elettr.QndElRif(i) += Me.impIll.QinRif(i)
                If Me.impTrasp.IDimpFV = Index Then elettr.QndElRif(i) += Me.impTrasp.QinRif(i)
            Next
            For Each imp In Me.impRisc
                If imp.IDimpFV = Index Then
                    For i As Integer = 1 To 12
                        elettr.QndElRif(i) += imp.QelRif(i)
                    Next
                End If
            Next
            For Each imp In Me.impAcs
                If imp.IDimpFV = Index Then
                    For i As Integer = 1 To 12
                        elettr.QndElRif(i) += imp.QelRif(i)
                    Next
                End If
            Next
            For Each imp In Me.impRaffr
                If imp.IDimpFV = Index Then
                    For i As Integer = 1 To 12
                        elettr.QndElRif(i) += imp.QelRif(i)
                    Next
                End If
            Next
            ' The panel's own CalcolaRif must run before its EelPvRif is copied as production.
            Me.Fotovolt(Index - 1).CalcolaRif()
            For i As Integer = 1 To 12
                elettr.QprodRif(i) = Me.Fotovolt(Index - 1).EelPvRif(i)
            Next

        End If
        ' QusedRif is only valid after both QndElRif and QprodRif are filled for all twelve
        ' months.
        elettr.CalcolaRif()

        If Index = 0 Then
            For Each imp In impRisc
                For i As Integer = 1 To 12
                    If elettr.QndElRif(i) = 0 Then
                        imp.QelCGrif(i) = 0.0
                    Else
                        ' Share = QusedRif × own consumption / total need. For example, QusedRif
                        ' 50, QelRif 80 and QndElRif 200 give 20. A zero total need gives 0 so
                        ' that the division never runs.
                        imp.QelCGrif(i) = elettr.QusedRif(i) * imp.QelRif(i) / elettr.QndElRif(i)
                    End If
                Next
            Next
            For Each imp In impAcs
                For i As Integer = 1 To 12
                    If elettr.QndElRif(i) = 0 Then
                        imp.QelCGrif(i) = 0.0
                    Else
                        imp.QelCGrif(i) = elettr.QusedRif(i) * imp.QelRif(i) / elettr.QndElRif(i)
                    End If
                Next
            Next
            For Each imp In impRaffr
                For i As Integer = 1 To 12
                    If elettr.QndElRif(i) = 0 Then
                        imp.QelCGrif(i) = 0.0
                    Else
                        imp.QelCGrif(i) = elettr.QusedRif(i) * imp.QelRif(i) / elettr.QndElRif(i)
                    End If
                Next
            Next
            For i As Integer = 1 To 12
                If elettr.QndElRif(i) = 0 Then
                    Me.impVent.QelCGrif(i) = 0.0
                Else
                    Me.impVent.QelCGrif(i) = elettr.QusedRif(i) * Me.impVent.QinRif(i) / elettr.QndElRif(i)
                End If
            Next
            For i As Integer = 1 To 12
                If elettr.QndElRif(i) = 0 Then
                    Me.impIll.QelCGrif(i) = 0.0
                Else
                    Me.impIll.QelCGrif(i) = elettr.QusedRif(i) * Me.impIll.QinRif(i) / elettr.QndElRif(i)
                End If
            Next
            For i As Integer = 1 To 12
                If elettr.QndElRif(i) = 0 Then
                    Me.impTrasp.QelCGrif(i) = 0.0
                Else
                    Me.impTrasp.QelCGrif(i) = elettr.QusedRif(i) * Me.impTrasp.QinRif(i) / elettr.QndElRif(i)
                End If
            Next
        Else
            For Each imp In impRisc
                For i As Integer = 1 To 12
                    If elettr.QndElRif(i) = 0 Then
                        imp.QelFVrif(i) = 0.0
                    Else
                        imp.QelFVrif(i) = elettr.QusedRif(i) * imp.QelRif(i) / elettr.QndElRif(i)
                    End If
                Next
            Next
            For Each imp In impAcs
                For i As Integer = 1 To 12
                    If elettr.QndElRif(i) = 0 Then
                        imp.QelFVrif(i) = 0.0
                    Else
                        imp.QelFVrif(i) = elettr.QusedRif(i) * imp.QelRif(i) / elettr.QndElRif(i)
                    End If
                Next
            Next
            For Each imp In impRaffr
                For i As Integer = 1 To 12
                    If elettr.QndElRif(i) = 0 Then
                        imp.QelFVrif(i) = 0.0
                    Else
                        imp.QelFVrif(i) = elettr.QusedRif(i) * imp.QelRif(i) / elettr.QndElRif(i)
                    End If
                Next
            Next
            For i As Integer = 1 To 12
                If elettr.QndElRif(i) = 0 Then
                    Me.impVent.QelFVrif(i) = 0.0
                Else
                    Me.impVent.QelFVrif(i) = elettr.QusedRif(i) * Me.impVent.QinRif(i) / elettr.QndElRif(i)
                End If
            Next
            For i As Integer = 1 To 12
                If elettr.QndElRif(i) = 0 Then
                    Me.impIll.QelFVrif(i) = 0.0
                Else
                    Me.impIll.QelFVrif(i) = elettr.QusedRif(i) * Me.impIll.QinRif(i) / elettr.QndElRif(i)
                End If
            Next
            For i As Integer = 1 To 12
                If elettr.QndElRif(i) = 0 Then
                    Me.impTrasp.QelFVrif(i) = 0.0
                Else
                    Me.impTrasp.QelFVrif(i) = elettr.QusedRif(i) * Me.impTrasp.QinRif(i) / elettr.QndElRif(i)
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Index is 0-based into zoneH, and a negative value returns without changes. HTrif is computed
    ''' first, then CalcQHndRif and CalcQCndRif, each called with 0 and then 1.
    ''' </summary>
    Public Sub CalcQzonaRif(Index As Integer, bAnno As Byte)

        If Index < 0 Then Exit Sub
        Dim zona As ClsZona = Me.zoneH(Index)
        CalcHTrif(Index, bAnno)
        CalcQHndRif(Index, 0, bAnno)
        CalcQHndRif(Index, 1, bAnno)
        CalcQCndRif(Index, 0, bAnno)
        CalcQCndRif(Index, 1, bAnno)
    End Sub

    ''' <summary>
    ''' HTrif starts from the external structure, then adds each internal structure weighted by Btr
    ''' / BtrSempl of zoneU at the same position, so zoneU needs at least struttInt.Count entries.
    ''' For example, HtRif 10, Btr 0.6 and BtrSempl 1.2 add 5.
    ''' </summary>
    Public Sub CalcHTrif(Index As Integer, bAnno As Byte)

        Dim zona As ClsZona = zoneH(Index)

        Dim strutt As ClsStrutt = zona.struttEst
        strutt.CalcHTrif(bAnno)
        zona.HTrif = strutt.HtRif

        For i As Integer = 0 To zona.struttInt.Count - 1
            Dim zonaH As ClsZona = zoneU(i)
            strutt = zona.struttInt(i)
            strutt.CalcHTrif(bAnno)

            ' CalcBtr is called only for structures with positive HtRif, but the Btr ratio below
            ' is read either way.
            If strutt.HtRif > 0.0 Then
                CalcBtr(i)

            End If
            ' A BtrSempl of 0 skips the term and avoids dividing by zero.
            If zonaH.BtrSempl > 0 Then
                zona.HTrif += strutt.HtRif * zonaH.Btr / zonaH.BtrSempl
            End If

        Next
        ' With BsemplTerr 0, each ground element contributes HgRif after CalcLsRif. Otherwise,
        ' struttTerr and struttVesp contribute their HtRif.
        If zona.BsemplTerr = 0 Then
            For Each ter In zona.controterra
                ter.CalcLsRif()
                zona.HTrif += ter.HgRif

            Next
        Else
            zona.struttTerr.CalcHTrif(bAnno)
            zona.struttVesp.CalcHTrif(bAnno)
            zona.HTrif += (zona.struttTerr.HtRif + zona.struttVesp.HtRif)

        End If

    End Sub

End Class
