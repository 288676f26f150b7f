' Computes the monthly ideal cooling needs of one heated zone in zoneH and the transfer
' coefficients they rest on, and adds building-level helpers for systems, ventilators, lighting
' and transport shares. CalcQCnd refreshes surfaces, capacity and HT, then makes a whole-month
' pass so the zone can find its cooling season, then a second pass over the season days. Each
' month is built from CalcQex, CalcQsolW, CalcQsolOp and CalcQint and handed to the zone. These
' helpers pair position i of zoneU with each heated zone's struttInt.Item(i), and they read a
' zoneU Btr and Hiu that CalcBtr must refresh first. Monthly energies are mean fluxes times 0.024
' times the day count.
Imports torvemex.base

Partial Public Class ClsEdificio

#Region "Funzioni per il calcolo del fabbisogno ideale invernale"
    ''' <summary>
    ''' bImp selects the result set: 0 fills the zone's need values (QCmese and the Fabb season
    ''' fields), 1 fills the system values (the Imp fields, and a linked cooling system's active
    ''' days). Index is the 0-based position in zoneH, while CalcC takes it 1-based.
    ''' </summary>
    Public Sub CalcQCnd(Index As Integer, bImp As Byte)
        Dim zona As ClsZona
        Dim QT, Qve, Qex, Qint, QsolW, QsolOp As Double
        Dim nGiorni As Integer

        'Introdotto per il calcolo come da UNI EN ISO 52016:2018 25/06/2021
        Dim Tint, Tmese As Double

        zona = zoneH.Item(Index)

        ' Surfaces, capacity and HT are refreshed before InitRaffr, so the monthly terms below use
        ' current values.
        Call zona.CalcSup()
        Call CalcC(Index + 1)
        Call CalcHT(Index)
        Call zona.InitRaffr(bImp)
        ' First pass: whole months at the climate's mean Te. Its CalcGamma results are what
        ' CalcGiorniRaffr and CalcClimaMesi work from after the loop.
        For mese As Integer = 1 To 12
            QT = zona.CalcQT(zona.TintE, Prog.Clima.Mesi(mese).Te, GiorniMese(mese))
            Qex = CalcQex(Index, mese, GiorniMese(mese))
            ' In system mode, ventilation counts only when zona.vent.Braffr is 0, and is then
            ' passed with last argument 0; otherwise Qve is 0. Need mode always passes 1.
            If bImp = 1 Then
                If zona.vent.Braffr = 0 Then
                    Qve = zona.CalcQve(mese, zona.TintE, Prog.Clima.Mesi(mese).Te, GiorniMese(mese), 0)
                Else
                    Qve = 0
                End If
            Else
                Qve = zona.CalcQve(mese, zona.TintE, Prog.Clima.Mesi(mese).Te, GiorniMese(mese), 1)
            End If
            'mese è l'indice corretto in quanto la matrice Irr è organizzata da 0 a 8
            Dim meseIrr As Integer = mese
            ' Snapshot of the month's 9 daily orientation irradiances (as IrrH gives the heating need), indices 0 to 8.
            Dim irrMese As Double() = Enumerable.Range(0, 9).Select(Function(indR) IrrH(indR, meseIrr)).ToArray()
            QsolW = CalcQsolW(Index, mese, irrMese, GiorniMese(mese))
            QsolOp = CalcQsolOp(Index, mese, irrMese, GiorniMese(mese))
            Qint = CalcQint(Index, GiorniMese(mese))
            ' Months whose QT + Qve is zero never reach CalcGamma. The opaque solar gain is
            ' subtracted from the losses, while window gain is passed separately.
            If QT + Qve <> 0 Then Call zona.CalcGamma(QT + Qex - QsolOp, Qve, QsolW, Qint, mese, 1, bImp)
            ' Only need mode stores the whole-month balance here.
            If bImp = 0 Then Call zona.QCmese(QT, Qve, Qex, QsolW, QsolOp, Qint, mese)
        Next
        ' These calls must follow all twelve CalcGamma calls, because the season months and the
        ' start and end temperatures and irradiances are read from the zone only after them.
        Call zona.CalcGiorniRaffr(bImp)
        Call zona.CalcClimaMesi(1, bImp)

        Dim meseFinale As Integer
        Dim meseIniziale As Integer
        ' Nine entries, one per orientation index 0 to 8, matching irrMese and the loops in
        ' CalcQsolW and CalcQsolOp.
        Dim IrrRifI(8), IrrRifF(8) As Double 'Archivia l'irraggiamento medio nei mesi di riferimento
        ' Tint and Tmese are reused here as the start-month and end-month temperatures of the
        ' chosen set, not as indoor values.
        If bImp = 1 Then
            Tint = zona.TmeseRaffrIniImp
            Tmese = zona.TmeseRaffrFinImp
            For mese As Integer = 0 To 8
                IrrRifI(mese) = zona.IrrMeseRaffrIniImp(mese)
                IrrRifF(mese) = zona.IrrMeseRaffrFinImp(mese)
            Next
            meseIniziale = zona.RaffrMeseIniImp
            meseFinale = zona.RaffrMeseFinImp
        Else
            Tint = zona.TmeseRaffrIniFabb
            Tmese = zona.TmeseRaffrFinFabb
            For mese As Integer = 0 To 8
                IrrRifI(mese) = zona.IrrMeseRaffrIniFabb(mese)
                IrrRifF(mese) = zona.IrrMeseRaffrFinFabb(mese)
            Next
            meseIniziale = zona.RaffrMeseIniFabb
            meseFinale = zona.RaffrMeseFinFabb
        End If

        'Ricostruisco il fabbisogno utile: potrei avere ancora il caso di "coda" di fine stagione

        'Metodo speditivo come da UNI EN ISO 52016:2018 25/06/2021
        'Fabbisogni estivi (calcolati in regime non stazionario e quindi diversi dai terminali invernali)
        'Introduco anche il parametro Tmese indicante/connotante la stagionalità dell'impianto
        For mese As Integer = 1 To 12
            ' nGiorni is the month's cooling days. It is zona.RaffrFabb(mese) in need mode or when
            ' IDimpRaffr is 0. Otherwise it is GiorniAtt of that system's emission entry at this
            ' zone's Index, falling back to RaffrFabb on any exception.
            If bImp = 1 Then
                If zona.IDimpRaffr = 0 Then
                    'Il primo impianto si assume come riferimento (e non si cerca quello verso cui "punta" la zona)
                    nGiorni = zona.RaffrFabb(mese)
                Else
                    ' If IDimpRaffr exceeds impRaffr.Count, nGiorni is not reassigned and keeps
                    ' the previous month's value, which is 0 for January.
                    If impRaffr.Count >= zona.IDimpRaffr Then
                        Try
                            nGiorni = impRaffr.Item(zona.IDimpRaffr - 1).emiss.Item(Index).GiorniAtt(mese)
                        Catch ex As Exception
                            nGiorni = zona.RaffrFabb(mese)
                        End Try
                    End If
                End If
            Else
                nGiorni = zona.RaffrFabb(mese)
            End If
            ' The end month is tested first, so when the season starts and ends in the same month,
            ' that month takes Tmese and IrrRifF.
            If mese = meseFinale Then
                'Il mese finale contiene l'inizio del periodo
                QT = zona.CalcQT(zona.TintE, Tmese, nGiorni)
                Qve = zona.CalcQve(mese, zona.TintE, Tmese, nGiorni, 1)
                If bImp = 1 Then
                    If zona.vent.Braffr = 0 Then
                        Qve = zona.CalcQve(mese, zona.TintE, Tmese, nGiorni, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = zona.CalcQve(mese, zona.TintE, Tmese, nGiorni, 1)
                End If
                ' Both solar terms use IrrRifF, the end-month reference irradiance, instead of the
                ' climate table.
                QsolW = CalcQsolW(Index, mese, IrrRifF, nGiorni)
                QsolOp = CalcQsolOp(Index, mese, IrrRifF, nGiorni)
            ElseIf mese = meseIniziale Then
                'Propongo anche per l'asimmetria di inizio stagione
                QT = zona.CalcQT(zona.TintE, Tint, nGiorni)
                If bImp = 1 Then
                    If zona.vent.Braffr = 0 Then
                        Qve = zona.CalcQve(mese, zona.TintE, Tint, nGiorni, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = zona.CalcQve(mese, zona.TintE, Tint, nGiorni, 1)
                End If
                ' The start month mirrors the end month, using Tint and IrrRifI.
                QsolW = CalcQsolW(Index, mese, IrrRifI, nGiorni)
                QsolOp = CalcQsolOp(Index, mese, IrrRifI, nGiorni)
            Else
                'Nei mesi centrali si suppone che i terminali siano già spenti
                QT = zona.CalcQT(zona.TintE, Prog.Clima.Mesi(mese).Te, nGiorni)
                If bImp = 1 Then
                    If zona.vent.Braffr = 0 Then
                        Qve = zona.CalcQve(mese, zona.TintE, Prog.Clima.Mesi(mese).Te, nGiorni, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = zona.CalcQve(mese, zona.TintE, Prog.Clima.Mesi(mese).Te, nGiorni, 1)
                End If
                ' The other months use the climate Te and the IrrH snapshot, as in the first pass,
                ' but over nGiorni days.
                Dim meseIrr As Integer = mese
                Dim irrMese As Double() = Enumerable.Range(0, 9).Select(Function(indR) IrrH(indR, meseIrr)).ToArray()
                QsolW = CalcQsolW(Index, mese, irrMese, nGiorni)
                QsolOp = CalcQsolOp(Index, mese, irrMese, nGiorni)
            End If
            ' Exchange and internal gains are recomputed for nGiorni, so a month with 0 season
            ' days gives Qex = 0 and Qint = 0.
            Qex = CalcQex(Index, mese, nGiorni)
            Qint = CalcQint(Index, nGiorni)

            If QT + Qve <> 0 Then Call zona.CalcGamma(QT + Qex - QsolOp, Qve, QsolW, Qint, mese, 1, bImp)

            ' The zone stores the month's balance for the bImp set, and CalcQCndTot totals these
            ' after month 12.
            Call zona.CalcQCnd(mese, QT, Qex, Qve, Qint, QsolW, QsolOp, bImp)
        Next

        Call zona.CalcQCndTot()
    End Sub


    ''' <summary>
    ''' Returns the month's extra exchange energy of heated zone Index. This is its own envelope
    ''' PhiExOp + PhiExW, plus the envelope flux of each zoneU entry with BsemplHU 0 and a partition
    ''' Ht above 0, weighted by BtrU. A negative Index returns 0. As a side effect,
    ''' zona.phiExU(indMese) holds the weighted neighbour flux without the 0.024 factor.
    ''' </summary>
    Private Function CalcQex(Index As Integer, indMese As Integer, nGiorni As Integer) As Double
        Dim zona As ClsZona
        Dim Qex As Double
        Dim Phiex As Double
        Dim Hi As Double
        Dim Strutt As ClsStrutt

        'Calcolo dello scambio ambiente esterno
        If Index < 0 Then
            CalcQex = 0
        Else
            zona = zoneH.Item(Index)
            Strutt = zona.struttEst
            Call Strutt.CalcPhiEx()
            Phiex = Strutt.PhiExOp(indMese) + Strutt.PhiExW(indMese)
            Qex = Phiex * 0.024 * nGiorni
            ' The monthly accumulator is reset first, so calling again for the same month replaces
            ' the value rather than adding to it.
            zona.phiExU(indMese) = 0 'Azzera termine accumulatore mensile
            For i = 0 To zoneU.Count - 1
                Select Case zoneU.Item(i).BsemplHU
                    Case Is = 0
                        Call zona.struttInt.Item(i).CalcHT()
                        Hi = zona.struttInt.Item(i).Ht
                        If Hi > 0 Then
                            Dim zonaU As ClsZona = zoneU.Item(i)

                            ' Refreshes Hiu and Btr of zoneU entry i before they are read below.
                            Call CalcBtr(i)
                            Dim StruttU As ClsStrutt = zonaU.struttEst
                            Call StruttU.CalcPhiEx()
                            Dim PhiexU, BtrU As Double
                            PhiexU = StruttU.PhiExOp(indMese) + StruttU.PhiExW(indMese)
                            ' BtrU is this zone's share of the neighbour's (1 - Btr), by its part
                            ' of Hiu. For example, Ht = 2, Hiu = 4 and Btr = 0.5 give 2 / 4 × 0.5
                            ' = 0.25. With Hiu = 0, the whole 1 - Btr is used.
                            If zonaU.Hiu = 0 Then
                                BtrU = 1 - zonaU.Btr
                            Else
                                BtrU = zona.struttInt.Item(i).Ht / zonaU.Hiu * (1 - zonaU.Btr)
                            End If
                            'Accumula i termini
                            zona.phiExU(indMese) += BtrU * PhiexU
                            Qex += BtrU * PhiexU * 0.024 * nGiorni
                        End If
                End Select
            Next
            CalcQex = Qex
        End If
    End Function

    ''' <summary>
    ''' Same computation as CalcQex, but the zone's own envelope uses CalcPhiExRif(bAnno) with
    ''' PhiExOpRif and PhiExWrif. The neighbours' envelopes still use PhiExOp and PhiExW, and phiExU
    ''' is overwritten the same way.
    ''' </summary>
    Private Function CalcQexRif(Index As Integer, indMese As Integer, nGiorni As Integer, bAnno As Byte) As Double
        Dim zona As ClsZona
        Dim Qex As Double
        Dim Phiex As Double
        Dim Hi As Double
        Dim Strutt As ClsStrutt

        'Calcolo dello scambio ambiente esterno
        If Index < 0 Then
            CalcQexRif = 0
        Else
            zona = zoneH.Item(Index)
            Strutt = zona.struttEst
            Call Strutt.CalcPhiExRif(bAnno)
            Phiex = Strutt.PhiExOpRif(indMese) + Strutt.PhiExWrif(indMese)
            Qex = Phiex * 0.024 * nGiorni
            zona.phiExU(indMese) = 0 'Azzera termine accumulatore mensile
            For i = 0 To zoneU.Count - 1
                Select Case zoneU.Item(i).BsemplHU
                    Case Is = 0
                        Call zona.struttInt.Item(i).CalcHT()
                        Hi = zona.struttInt.Item(i).Ht
                        If Hi > 0 Then
                            Dim zonaU As ClsZona = zoneU.Item(i)

                            Call CalcBtr(i)
                            Dim StruttU As ClsStrutt = zonaU.struttEst
                            Call StruttU.CalcPhiEx()
                            Dim PhiexU, BtrU As Double
                            PhiexU = StruttU.PhiExOp(indMese) + StruttU.PhiExW(indMese)
                            If zonaU.Hiu = 0 Then
                                BtrU = 1 - zonaU.Btr
                            Else
                                BtrU = zona.struttInt.Item(i).Ht / zonaU.Hiu * (1 - zonaU.Btr)
                            End If
                            'Accumula i termini
                            zona.phiExU(indMese) += BtrU * PhiexU
                            Qex += BtrU * PhiexU * 0.024 * nGiorni
                        End If
                End Select
            Next
            CalcQexRif = Qex
        End If
    End Function

    ''' <summary>
    ''' Internal gain energy over nGiorni days: the zone's PhiInt plus BtrU times the PhiInt of each
    ''' zoneU entry whose partition Ht is above 0. Unlike CalcQex there is no BsemplHU filter, and
    ''' there is no negative-Index guard.
    ''' </summary>
    Function CalcQint(Index As Integer, nGiorni As Integer) As Double
        Dim zona As ClsZona

        zona = zoneH.Item(Index)
        ' Reset so that calls for different months do not accumulate.
        zona.phiIntU = 0
        'Cerca l'eventuale topologia comune
        For i = 0 To zoneU.Count - 1
            If zona.struttInt.Item(i).Ht > 0 Then
                Dim zonaU As ClsZona = zoneU.Item(i)
                Dim BtrU As Double
                Call CalcBtr(i)
                If zonaU.Hiu = 0 Then
                    BtrU = 1 - zonaU.Btr
                Else
                    BtrU = zona.struttInt.Item(i).Ht / zonaU.Hiu * (1 - zonaU.Btr)
                End If
                zona.phiIntU += BtrU * zonaU.PhiInt
            End If
        Next
        ' Example: PhiInt 100 and phiIntU 20 over 30 days give 120 × 0.024 × 30 = 86.4.
        CalcQint = (zona.PhiInt + zona.phiIntU) * 0.024 * nGiorni
    End Function
#End Region
    ''' <summary>
    ''' Window solar energy: for each external window and each of the nine orientations, irr × Fsh ×
    ''' Asol for the month × nGiorni. The caller supplies irr as the month's nine-entry irradiance
    ''' array. A negative Index returns 0.
    ''' </summary>
    Public Function CalcQsolW(Index As Integer, indMese As Integer, irr As Double(), nGiorni As Integer) As Double
        Dim zona As ClsZona
        Dim Qsol, Hi, StabRad, IrrSolTra, Atra, AtraTot As Double
        Dim nf As Integer
        Dim Strutt As ClsStrutt
        If Index < 0 Then
            CalcQsolW = 0
        Else
            zona = zoneH.Item(Index)
            nf = 0
            For Each wind As ClsFinestra In zona.struttEst.finestre
                nf += 1
                For i = 0 To 8
                    StabRad = irr(i) * wind.Ombre.Fsh(i, indMese) * wind.Asol(i, indMese) / 0.024
                    Qsol += irr(i) * wind.Ombre.Fsh(i, indMese) * wind.Asol(i, indMese) * nGiorni
                Next
            Next
            'Aggiunto termine mancante
            For i = 0 To zoneU.Count - 1
                ' Only zoneU entries of Tipo ALTRA whose partition Ht is above 0 add a share of
                ' the solar entering through the partition windows.
                If zoneU.Item(i).Tipo = TIPO_ZONA.ALTRA Then 'Quel termine esiste solo per le zone termicamente condizionate
                    Strutt = zona.struttInt.Item(i)
                    Hi = Strutt.Ht

                    If Hi > 0 Then
                        IrrSolTra = 0
                        Atra = 0
                        AtraTot = 0
                        'Calcola l'irraggiamento convenzionale attraverso la partizione interna
                        'Lo calcola sommando gli irraggiamenti complessivi solari
                        'Quindi solo radiativi
                        For Each Wind As ClsFinestra In Strutt.finestre
                            For indice = 0 To 8
                                IrrSolTra += irr(indice) * Wind.Ombre.Fsh(indice, indMese) * Wind.Asol(indice, indMese) * nGiorni
                            Next
                        Next
                        'Calcolo il fattore di utilizzo della superficie trasparente
                        'Atra=Sum(Atra,Sommatoria della superficie trasparente effetiva moltiplicata per Fsh mensile
                        For Each Wind As ClsFinestra In zoneU.Item(i).struttEst.finestre
                            ' Atra sums the shaded effective solar area of the neighbour's
                            ' external windows over all nine orientations, and AtraTot sums their
                            ' Area × Nr. IrrSolTra is scaled by Atra / AtraTot, so 3 over 12 keeps
                            ' a quarter.
                            For indF = 0 To 8
                                Atra += Wind.Ombre.Fsh(indF, indMese) * Wind.Asol(indF, indMese)
                                AtraTot += Wind.Area * Wind.Nr(indF)
                            Next
                        Next
                        ' The term is skipped when the neighbour has no window area, which avoids
                        ' a zero division.
                        If AtraTot > 0 Then Qsol += IrrSolTra * Atra / AtraTot
                    End If
                End If
            Next

            CalcQsolW = Qsol
        End If
    End Function

    ''' <summary>
    ''' Opaque solar energy for zone Index over nGiorni days. It starts from its external walls' irr
    ''' × Fsh × Asol. For each zoneU entry with BsemplHU 0 and partition Ht above 0, it adds the
    ''' neighbour's window and wall solar with a BtrU-style weight. ALTRA neighbours with window
    ''' area add a further radiative exchange term. A negative Index returns 0.
    ''' </summary>
    Function CalcQsolOp(Index As Integer, indMese As Integer, irr As Double(), nGiorni As Integer) As Double

        Dim zona As ClsZona
        Dim Qsol, IrrSolOp, StabRad As Double
        Dim indR As Integer
        Dim StruttU As ClsStrutt
        Dim Ht As Double
        Dim SottrComp1, SottrComp2, Atra, AtraTot As Double
        Dim scambioRad, scambioRadZona As Double

        'Calcolo solare opaco


        If Index < 0 Then
            CalcQsolOp = 0
        Else
            zona = zoneH.Item(Index)
            Call zona.struttEst.CalcPhiSol()
            For Each Ost As ClsPareteLeto In zona.struttEst.pareti
                ' phiSol and phiSolU are reset and written only on calls covering the whole month,
                ' such as 31 of 31 days. A call with 12 season days leaves the stored fluxes
                ' untouched.
                If nGiorni = GiorniMese(indMese) Then Ost.phiSol(indMese) = 0
                For indR = 0 To 8
                    IrrSolOp = irr(indR) * Ost.Ombre.Fsh(indR, indMese) * Ost.Asol(indR)
                    Qsol += IrrSolOp * nGiorni
                Next
            Next
            'Aggiunta del solare dovuto agli opachi delle zone condizionate adiacenti
            'Aggiunta del solare trasparente su partizione con bit =2
            If nGiorni = GiorniMese(indMese) Then zona.phiSolU(indMese) = 0
            ' Btr is refreshed for every zoneU entry, including those skipped below.
            For i = 0 To zoneU.Count - 1
                'Calcolo di Btr per ogni chiamata
                Call CalcBtr(i)
                If zoneU.Item(i).BsemplHU = 0 Then
                    Ht = zona.struttInt.Item(i).Ht
                    If Ht > 0 Then
                        StruttU = zoneU.Item(i).struttEst
                        'Calcolo somma trasparente
                        SottrComp1 = 0
                        SottrComp2 = 0
                        Atra = 0
                        AtraTot = 0
                        scambioRad = 0
                        scambioRadZona = 0
                        ' For ALTRA neighbours only, AtraTot takes each window's AreaTot once (at
                        ' indR 0), while Atra sums its shaded Asol over all nine orientations.
                        For Each Wind As ClsFinestra In StruttU.finestre
                            For indR = 0 To 8
                                SottrComp1 += irr(indR) * Wind.Ombre.Fsh(indR, indMese) * Wind.Asol(indR, indMese) * nGiorni
                                If zoneU.Item(i).Tipo = TIPO_ZONA.ALTRA Then
                                    'Se zona in corrispondenza di edificio attiguo
                                    If indR = 0 Then AtraTot += Wind.AreaTot
                                    Atra += Wind.Ombre.Fsh(indR, indMese) * Wind.Asol(indR, indMese)
                                End If
                            Next
                        Next

                        'Calcola il secondo componente
                        'Nota:Il termine sottratto viene inserito in senso algebrico, nella sommatoria primaria
                        For Each OstU As ClsPareteLeto In StruttU.pareti
                            For indR = 0 To 8
                                SottrComp2 += irr(indR) * OstU.Ombre.Fsh(indR, indMese) * OstU.Asol(indR) * nGiorni
                            Next
                        Next
                        ' Neighbour window solar (SottrComp1) and wall solar (SottrComp2) are
                        ' weighted by Ht / Hiu × (1 - Btr), the same share as BtrU in CalcQex.
                        StabRad = zona.struttInt.Item(i).Ht / zoneU.Item(i).Hiu * (1 - zoneU.Item(i).Btr) * (SottrComp1 + SottrComp2)
                        Qsol += StabRad
                        ' phiSolU keeps the mean flux, which is the energy divided back by 0.024 ×
                        ' nGiorni.
                        If nGiorni = GiorniMese(indMese) Then zona.phiSolU(indMese) += StabRad / (0.024 * nGiorni)
                        '9/11/2020 Correzione effettuata confrontando lo scambio effettivo con lo scambio computazionale
                        'Trasparente tra due zone Heatable
                        If zoneU.Item(i).Tipo = TIPO_ZONA.ALTRA AndAlso AtraTot > 0 Then
                            'Calcolo componente radiativo solare partizione opaca esterna edif U
                            For indZ = 0 To zoneH.Count - 1
                                ' scambioRad collects absorbed solar (irr × Fsh × Alpha ×
                                ' AreeOrient) on the partitions that every heated zone has toward
                                ' neighbour i. scambioRadZona adds the Asol-based term, but only
                                ' for this zone's partitions.
                                If zoneH.Item(indZ).struttInt.Item(i).Ht > 0 Then
                                    For Each Ost As ClsPareteLeto In zoneH.Item(indZ).struttInt.Item(i).pareti
                                        For indR = 0 To 8
                                            scambioRad += irr(indR) * Ost.Ombre.Fsh(indR, indMese) * Ost.SupEst.Alpha * Ost.AreeOrient(indR) * nGiorni
                                        Next
                                        'Calcolo linee 8 e 9 della norma (SSg -> SsolW)
                                        If indZ = Index Then
                                            For indR = 0 To 8
                                                scambioRadZona += irr(indR) * Ost.Ombre.Fsh(indR, indMese) * Ost.Asol(indR) * nGiorni
                                            Next
                                        End If
                                    Next
                                End If
                            Next
                            'Calcolo componente radiativo solare partizione zona HetU
                            For Each Opaco As ClsPareteLeto In zoneU.Item(i).divInt.Item(0).pareti
                                ' The walls of the neighbour's first divInt structure add their
                                ' absorbed solar too.
                                For indR = 0 To 8
                                    scambioRad += irr(indR) * Opaco.Ombre.Fsh(indR, indMese) * Opaco.SupEst.Alpha * Opaco.AreeOrient(indR) * nGiorni
                                Next

                            Next
                            ' With BsemplTerr 1, the walls of struttTerr and struttVesp add their
                            ' absorbed solar by orientation. Otherwise each controterra element
                            ' adds only irr(0) × Alpha × Area, using PavSosp when Bvesp is 1 and
                            ' Pavimento otherwise.
                            If zoneU.Item(i).BsemplTerr = 1 Then
                                'Terraterra: Scambio con il terrapieno e vespaio
                                For Each Opaco As ClsPareteLeto In zoneU.Item(i).struttTerr.pareti
                                    For indR = 0 To 8
                                        scambioRad += irr(indR) * Opaco.Ombre.Fsh(indR, indMese) * Opaco.SupEst.Alpha * Opaco.AreeOrient(indR) * nGiorni
                                    Next
                                Next
                                For Each Opaco As ClsPareteLeto In zoneU.Item(i).struttVesp.pareti
                                    For indR = 0 To 8
                                        scambioRad += irr(indR) * Opaco.Ombre.Fsh(indR, indMese) * Opaco.SupEst.Alpha * Opaco.AreeOrient(indR) * nGiorni
                                    Next
                                Next
                            Else
                                'Con piano di galleggiamento: Scambio con il terreno
                                For Each ctrt As ClsTerra In zoneU.Item(i).controterra
                                    If ctrt.Bvesp = 1 Then
                                        scambioRad += irr(0) * ctrt.PavSosp.Alpha * ctrt.PavSosp.Area * nGiorni
                                    Else
                                        scambioRad += irr(0) * ctrt.Pavimento.Alpha * ctrt.Pavimento.Area * nGiorni
                                    End If
                                Next
                            End If
                            ' The neighbour-wide exchange takes the BtrU-style weight and this
                            ' zone's own term takes Btr. Their sum is scaled by Atra / AtraTot,
                            ' and AtraTot > 0 was already checked.
                            StabRad = (zona.struttInt.Item(i).Ht / zoneU.Item(i).Hiu * (1 - zoneU.Item(i).Btr) * scambioRad + zoneU.Item(i).Btr * scambioRadZona) * Atra / AtraTot
                            Qsol += StabRad
                            If nGiorni = GiorniMese(indMese) Then zona.phiSolU(indMese) += StabRad / (0.024 * nGiorni)
                        End If
                    End If
                End If
            Next

            CalcQsolOp = Qsol
        End If
    End Function

    ''' <summary>
    ''' Recomputes heated zone Index in order: HT, surfaces, capacity, then the heating and cooling
    ''' needs, each in mode 0 and then mode 1. A negative Index does nothing.
    ''' </summary>
    Public Sub CalcQzona(Index As Integer)
        Dim zona As ClsZona

        If Index >= 0 Then
            zona = zoneH.Item(Index)
            Call CalcHT(Index)
            Call zona.CalcSup()
            Call CalcC(Index + 1)
            Call CalcQHnd(Index, 0)
            Call CalcQHnd(Index, 1)
            Call CalcQCnd(Index, 0)
            Call CalcQCnd(Index, 1)
        End If

    End Sub

    ''' <summary>
    ''' HT = external Ht + each partition Ht × the neighbour's Btr + the ground term. For example,
    ''' external 100, one partition of 20 with Btr 0.5, and ground 10 give 120.
    ''' </summary>
    Public Sub CalcHT(Index As Integer)

        Dim zona As ClsZona
        Dim Stt As ClsStrutt

        zona = zoneH.Item(Index)

        'Calcola le perdite attraverso la zona conoscendo gli indici (non gli ext!) delle partizioni che la bordano
        Stt = zona.struttEst
        Call Stt.CalcHT()
        zona.HT = Stt.Ht
        Dim zonaU As ClsZona
        ' zoneU.Item(i) is read for each struttInt position, so the two lists must line up. Btr is
        ' refreshed only where Ht > 0; elsewhere the product is zero anyway.
        For i = 0 To zona.struttInt.Count - 1
            zonaU = zoneU.Item(i)
            Stt = zona.struttInt.Item(i)
            Call Stt.CalcHT()
            If Stt.Ht > 0 Then CalcBtr(i)
            zona.HT += Stt.Ht * zonaU.Btr
        Next
        ' With BsemplTerr 0, each controterra element adds Hg after CalcLs. Otherwise struttTerr
        ' and struttVesp Ht are added with the fixed factors 0.45 and 0.8.
        If zona.BsemplTerr = 0 Then
            For Each ctrt As ClsTerra In zona.controterra
                Call ctrt.CalcLs()
                zona.HT += ctrt.Hg
            Next
        Else
            Call zona.struttTerr.CalcHT()
            Call zona.struttVesp.CalcHT()
            zona.HT = zona.HT + zona.struttTerr.Ht * 0.45 + zona.struttVesp.Ht * 0.8
        End If
        'Calcolo anche le perdite fra l'ambiente e le zone a quota diversa
        For Each sttDiv As ClsStrutt In zona.divInt
            ' The divInt structures get their Ht refreshed but are not added to HT here.
            Call sttDiv.CalcHT()
        Next
    End Sub

    ''' <summary>
    ''' For zoneU entry Index, Btr = (Hue + HV) / (Hiu + Hue + HV), where Hiu sums every heated
    ''' zone's positive partition Ht toward it. For example, Hue 2, HV 1 and Hiu 3 give 0.5. An
    ''' all-zero denominator gives 1, BsemplHU 1 uses BtrSempl, and an Index beyond zoneU leaves the
    ''' entry untouched.
    ''' </summary>
    Public Sub CalcBtr(Index As Integer)
        Dim zona As ClsZona

        If Index < zoneU.Count Then
            zona = zoneU.Item(Index)
            'Calcola Hu
            Call zona.CalcHue()
            zona.Hiu = 0
            For Each zone As ClsZona In zoneH
                Call zone.struttInt.Item(Index).CalcHT()
                If zone.struttInt.Item(Index).Ht > 0 Then zona.Hiu += zone.struttInt.Item(Index).Ht
            Next
            If zona.BsemplHU = 1 Then
                zona.Btr = zona.BtrSempl()
            Else
                'Aggiunto il controllo se > zero 5/3/2101
                If zona.Hiu + zona.Hue + zona.HV = 0 Then
                    zona.Btr = 1
                Else
                    zona.Btr = (zona.Hue + zona.HV) / (zona.Hiu + zona.Hue + zona.HV)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Years from 1 to 999 become 1000, and years above 2100 become 2100. IndAnno then maps 0 to 0,
    ''' up to 1975 to 4, 1976–1985 to 3, 1986–1991 to 2, and later years to 1. For example, 500
    ''' becomes 1000 and gives 4, and 1980 gives 3. A negative year is kept and falls to Case Else,
    ''' giving 1.
    ''' </summary>
    Public Property Anno As Integer
        Get
            Return mAnno
        End Get
        Set(value As Integer)
            mAnno = value
            If mAnno > 0 And mAnno < 1000 Then mAnno = 1000
            If mAnno > 2100 Then mAnno = 2100
            Select Case mAnno
                Case 0
                    mIndAnno = 0
                Case 1 To 1975
                    mIndAnno = 4
                Case 1976 To 1985
                    mIndAnno = 3
                Case 1986 To 1991
                    mIndAnno = 2
                Case Else
                    mIndAnno = 1
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Setting 1 clears BsemplCap and BsemplTerr on every heated zone and BsemplHU on every zoneU
    ''' entry. Later calculations then take the other branches, such as CalcBtr's formula and
    ''' CalcHT's controterra loop. Other values only change the stored value.
    ''' </summary>
    Public Property TipoValA As Byte
        Get
            Return mTipoValA
        End Get
        Set(value As Byte)
            mTipoValA = value
            If mTipoValA = 1 Then
                For Each z As ClsZona In zoneH
                    z.BsemplCap = 0
                    z.BsemplTerr = 0
                Next
                For Each z As ClsZona In zoneU
                    z.BsemplHU = 0
                Next
            End If
        End Set
    End Property

    Public ReadOnly Property AreaN As Double
        Get
            Return mAreaN
        End Get
    End Property

    Public ReadOnly Property IndAnno As Integer
        Get
            Return mIndAnno
        End Get
    End Property

    ''' <summary>
    ''' Index is 0-based in ventilatori, while zones refer to it as IDimpVent = Index + 1. QveN
    ''' sums, over the served zones, the larger of effective supply and extract flow; a zone with
    ''' 120 and 100 adds 120.
    ''' </summary>
    Public Sub CalcQveN(Index As Integer)
        Dim ventilatore As ClsVentilatore = ventilatori.Item(Index)
        ventilatore.QveN = 0
        For Each z As ClsZona In zoneH
            If z.IDimpVent = Index + 1 Then
                ventilatore.QveN += Math.Max(z.vent.QveSupEff(), z.vent.QveExtEff())
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True when there are at least two heating systems and some zone has maxImpRisc above
    ''' 0 for more than one of them. It returns at the second such system found.
    ''' </summary>
    Public Function BmultRisc() As Boolean
        Dim nImp As Integer
        If impRisc.Count <= 1 Then Return False
        For Each z As ClsZona In zoneH
            nImp = 0
            For i = 0 To impRisc.Count - 1
                If z.maxImpRisc(i) > 0 Then
                    nImp += 1
                    If nImp > 1 Then Return True
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' bServizio follows the descriptions below: 0 is heating, 1 is acs and 3 is cooling. For each
    ''' heated zone, the system gets one water circuit and, except for 1, an emission, regulation
    ''' and air circuit, so these lists are indexed like zoneH (as in emiss.Item(Index) in
    ''' CalcQCnd). Heating also adds a maxImpRisc slot to each zone so its positions match impRisc.
    ''' </summary>
    Public Sub AggNuovoImp(bServizio As Byte)
        Dim Impianto As New ClsImpianto(bServizio)
        For Each z As ClsZona In zoneH
            If bServizio = 0 Then z.maxImpRisc.Add(0)
            If bServizio <> 1 Then
                Impianto.emiss.Add(New ClsEmissione(bServizio))
                Impianto.regol.Add(New ClsRegolazione(bServizio))
                Impianto.distrUtenza.circAria.Add(New ClsCircuito(1))
            End If
            Impianto.distrUtenza.circAcqua.Add(New ClsCircuito(0))
        Next
        Select Case bServizio
            Case 0
                ' The number in the description is the new system's 1-based position.
                Impianto.descr = "Impianto di riscaldamento " & CStr(impRisc.Count + 1)
                impRisc.Add(Impianto)
            Case 1
                Impianto.descr = "Impianto per la produzione di acs " & CStr(impAcs.Count + 1)
                impAcs.Add(Impianto)
            Case 3
                Impianto.descr = "Impianto di raffrescamento " & CStr(impRaffr.Count + 1)
                impRaffr.Add(Impianto)
        End Select
    End Sub

    ''' <summary>
    ''' IDimp is 1-based. Zones pointing at a removed acs or cooling system drop to 0, and higher
    ''' IDs shift down by one, so removing 2 of 4 turns 3 into 2 and 4 into 3. For heating, each
    ''' zone's maxImpRisc entry at the same position is removed. An IDimp above the count does
    ''' nothing.
    ''' </summary>
    Public Sub ElimImp(bServizio As Byte, ByRef IDimp As Integer)
        Select Case bServizio
            Case 1
                If IDimp <= impAcs.Count Then
                    impAcs.RemoveAt(IDimp - 1)
                    For Each z As ClsZona In Prog.edif.zoneH
                        If z.IDimpAcs = IDimp Then
                            z.IDimpAcs = 0
                        ElseIf z.IDimpAcs > IDimp Then
                            z.IDimpAcs -= 1
                        End If
                    Next
                End If
            Case 3
                If IDimp <= impRaffr.Count Then
                    impRaffr.RemoveAt(IDimp - 1)
                    For Each z As ClsZona In Prog.edif.zoneH
                        If z.IDimpRaffr = IDimp Then
                            z.IDimpRaffr = 0
                        ElseIf z.IDimpRaffr > IDimp Then
                            z.IDimpRaffr -= 1
                        End If
                    Next
                End If
            Case Else
                If IDimp <= impRisc.Count Then
                    impRisc.RemoveAt(IDimp - 1)
                    For Each z As ClsZona In Prog.edif.zoneH
                        z.maxImpRisc.RemoveAt(IDimp - 1)
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' indZona is 1-based in zoneU. Each heated zone with pZonaH above 0 gets its AreaN share among
    ''' the zones marked that way, so areas 100 and 300 become 0.25 and 0.75. Zones at 0 stay at 0.
    ''' </summary>
    Public Sub CalcPillZonaU(indZona As Integer)
        Dim AreaTot As Double
        Dim illum As ClsIllum = zoneU.Item(indZona - 1).illum
        For i = 1 To zoneH.Count
            If illum.pZonaH(i - 1) > 0 Then AreaTot += zoneH.Item(i - 1).AreaN
        Next
        For i = 1 To zoneH.Count
            If illum.pZonaH(i - 1) > 0 Then illum.pZonaH(i - 1) = zoneH.Item(i - 1).AreaN / AreaTot
        Next
    End Sub

    ''' <summary>
    ''' index is 1-based in trasporti. For zones with bZona 1, pMill is abs(mill) / trasp.Mill and
    ''' pPiano is Mill × abs(piano) / (sum of abs(piano) × 1000); other zones get 0. For example,
    ''' Mill 500 over floors 1 and 2 gives pPiano 500 × 2 / 3000 ≈ 0.33 for floor 2. A zero Mill or
    ''' floor sum gives 0 instead of a division.
    ''' </summary>
    Public Sub CalcPtrasp(index As Integer)
        Dim sommaPiani As Integer = 0
        Call CalcAreaTot()
        Dim trasp As ClsTrasporto = trasporti.Item(index - 1)
        For i = 1 To zoneH.Count
            If trasp.bZona(i - 1) = 1 Then sommaPiani += Math.Abs(zoneH.Item(i - 1).piano)
        Next
        For i = 1 To zoneH.Count
            If trasp.bZona(i - 1) = 1 Then
                If trasp.Mill = 0 Then
                    trasp.pMill(i - 1) = 0
                Else
                    trasp.pMill(i - 1) = Math.Abs(zoneH.Item(i - 1).mill) / trasp.Mill
                End If
                If sommaPiani = 0 Then
                    trasp.pPiano(i - 1) = 0
                Else
                    trasp.pPiano(i - 1) = trasp.Mill * Math.Abs(zoneH.Item(i - 1).piano) / (sommaPiani * 1000)
                End If
            Else
                trasp.pMill(i - 1) = 0
                trasp.pPiano(i - 1) = 0
            End If
        Next
    End Sub

End Class
