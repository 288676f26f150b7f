Imports System.Data.SQLite
Imports torvemex.base

''' <summary>
''' Classe di tipo edificio
''' </summary>
Partial Public Class ClsEdificio

    ''' <summary>
    ''' duplica una zona non riscaldata esistente
    ''' </summary>
    Public Sub DuplZonaU(ByVal IndZona As Integer)
        ' The copy goes at the end of zoneU, so its index is the old count. Each heated zone then
        ' appends one struttInt entry, which keeps struttInt indexed the same way as zoneU.
        Dim Z As ClsZona = Me.zoneU(IndZona).Clone
        ' The name is checked against heated and unheated zones together, so the copy's
        ' description is compared with every zone of the building.
        Z.Descr = ZenvozoStringhe.GetUniqueName(Me.zoneH.Union(Me.zoneU), Z.Descr)
        Me.zoneU.Add(Z)
        For k As Integer = 0 To Me.zoneH.Count - 1
            ' The heated zone's entry for the source zone is appended as its entry for the copy,
            ' so the copy starts with the same structure toward each heated zone.
            Dim S As ClsStrutt = Me.zoneH(k).struttInt(IndZona)
            Me.zoneH(k).struttInt.Add(S)
        Next
    End Sub
    ''' <summary>
    ''' Rimuove una zona non riscaldata
    ''' </summary>
    Public Sub RemoveZonaU(ByVal IndZona As Integer)
        ' Every heated zone drops its struttInt entry at the same index. This keeps the entries of
        ' later unheated zones aligned as they shift down by one.
        Me.zoneU.RemoveAt(IndZona)
        For Each zH As ClsZona In Me.zoneH
            zH.struttInt.RemoveAt(IndZona)
        Next
    End Sub

    ''' <summary>
    ''' Aggiunge una nuova zona riscaldata all'edificio
    ''' </summary>
    Public Sub AddZonaH()
        ' Every per-heated-zone list below gets one new entry at its end, so all of them keep
        ' following zoneH's index. The lists are system emissions, controls and circuits,
        ' unheated-zone lighting shares, transport values and loads.
        Dim Z As New ClsZona
        ' With two heated zones the proposed name is "Zona riscaldata 3", passed through
        ' GetUniqueName against all zones.
        Z.Descr = ZenvozoStringhe.GetUniqueName(Me.zoneH.Union(Me.zoneU), "Zona riscaldata " & (Me.zoneH.Count + 1).ToString)
        Z.DestUso = Me.mDestUso
        ' One empty structure per unheated zone keeps the new zone's struttInt aligned with zoneU.
        For k As Integer = 1 To Me.zoneU.Count
            Z.struttInt.Add(New ClsStrutt)
        Next
        ' divInt(0) is separate from the per-zone entries, and index k+1 belongs to heated zone k.
        ' The new zone gets one entry per existing zone. Each existing zone appends an entry at
        ' index n+1 for the new zone, which will sit at position n.
        Z.divInt.Add(New ClsStrutt)
        For k As Integer = 1 To Me.zoneH.Count
            Z.divInt.Add(New ClsStrutt)
            Me.zoneH(k - 1).divInt.Add(New ClsStrutt)
        Next
        ' Appended last, its index equals the old count, where every entry added below also lands.
        Me.zoneH.Add(Z)

        ' maxImpRisc is indexed by heating system, as CalcQHnd reads it. The new zone gets 0 for
        ' each system, and each system gets default emission, control, water circuit and air
        ' circuit entries for the zone.
        For Each imp As ClsImpianto In Me.impRisc
            Z.maxImpRisc.Add(0)
            imp.emiss.Add(New ClsEmissione(0))
            imp.regol.Add(New ClsRegolazione(0))
            imp.distrUtenza.circAcqua.Add(New ClsCircuito(0))
            imp.distrUtenza.circAria.Add(New ClsCircuito(1))
        Next
        ' Hot-water systems keep only a water circuit per heated zone.
        For Each imp As ClsImpianto In Me.impAcs
            imp.distrUtenza.circAcqua.Add(New ClsCircuito(0))
        Next
        For Each imp As ClsImpianto In Me.impRaffr
            imp.emiss.Add(New ClsEmissione(0))
            imp.regol.Add(New ClsRegolazione(0))
            imp.distrUtenza.circAcqua.Add(New ClsCircuito(0))
            imp.distrUtenza.circAria.Add(New ClsCircuito(1))
        Next
        ' Each unheated zone's lighting share toward the new heated zone starts at 0.
        For Each zu As ClsZona In Me.zoneU
            zu.illum.pZonaH.Add(0)
        Next

        For Each tr As ClsTrasporto In Me.trasporti
            tr.bZona.Add(0)
            tr.pMill.Add(0)
            tr.pPiano.Add(0)
        Next

        ' After the Add, zoneH.Count is the new zone's 1-based number. With three zones before,
        ' the load is numbered 4.
        Me.CarichiZo.Add(New ClsCarico(zoneH.Count))

    End Sub
    ''' <summary>
    ''' duplica la zona riscaldata selezionata
    ''' </summary>
    Public Sub DuplZonaH(ByVal IndZona As Integer)

        ' Unlike AddZonaH, each per-zone list gets a clone of the source zone's entry rather than
        ' a default. The only exception is the load, which is new.
        Dim Z As ClsZona = Me.zoneH(IndZona).Clone
        Z.Descr = ZenvozoStringhe.GetUniqueName(Me.zoneH.Union(Me.zoneU), Z.Descr)
        ' The copy keeps divInt(0) and takes the source's own partitions at its own number; it
        ' has none with the zones before it, and every zone gets an entry for it.
        Dim S As ClsStrutt = Z.divInt(IndZona + 1)
        ' For example, take three zones that each hold four divInt entries, with IndZona = 1. The
        ' copy's entries 1 to 3 are replaced with new structures. Each existing zone appends index
        ' 4, and S, the source's entry at index 2, becomes the copy's entry 4.
        For k As Integer = 1 To Me.zoneH.Count
            Z.divInt(k) = New ClsStrutt
            Me.zoneH(k - 1).divInt.Add(New ClsStrutt)
        Next
        Z.divInt.Add(S)
        Me.zoneH.Add(Z)
        Dim CircA As ClsCircuito
        For Each imp As ClsImpianto In Me.impRisc
            ' The emission, control and circuits are cloned from the source's entry at IndZona and
            ' appended, so they land at the copy's index.
            Dim E As ClsEmissione = imp.emiss(IndZona).Clone
            imp.emiss.Add(E)
            Dim R As ClsRegolazione = imp.regol(IndZona).Clone
            imp.regol.Add(R)
            CircA = imp.distrUtenza.circAcqua(IndZona).Clone
            imp.distrUtenza.circAcqua.Add(CircA)
            CircA = imp.distrUtenza.circAria(IndZona).Clone
            imp.distrUtenza.circAria.Add(CircA)
        Next
        For Each imp As ClsImpianto In Me.impAcs
            CircA = imp.distrUtenza.circAcqua(IndZona).Clone
            imp.distrUtenza.circAcqua.Add(CircA)
        Next
        For Each imp As ClsImpianto In Me.impRaffr
            Dim E As ClsEmissione = imp.emiss(IndZona).Clone
            imp.emiss.Add(E)
            Dim R As ClsRegolazione = imp.regol(IndZona).Clone
            imp.regol.Add(R)
            CircA = imp.distrUtenza.circAcqua(IndZona).Clone
            imp.distrUtenza.circAcqua.Add(CircA)
            CircA = imp.distrUtenza.circAria(IndZona).Clone
            imp.distrUtenza.circAria.Add(CircA)
        Next
        For Each zu As ClsZona In Me.zoneU
            ' Each unheated zone gives the copy the same lighting share it gives the source.
            zu.illum.pZonaH.Add(zu.illum.pZonaH(IndZona))
        Next

        For Each tr As ClsTrasporto In Me.trasporti
            ' The transport values are copied from the source's entry and appended at the copy's
            ' index.
            tr.bZona.Add(tr.bZona(IndZona))
            tr.pMill.Add(tr.pMill(IndZona))
            tr.pPiano.Add(tr.pPiano(IndZona))
        Next

        Me.CarichiZo.Add(New ClsCarico(zoneH.Count))

    End Sub
    ''' <summary>
    ''' sposta la posizione di una unità immobiliare
    ''' </summary>
    Public Sub SpostaUI(ByVal Index As Integer, ByVal Npos As Integer)
        ' The target index Index + Npos must lie in 0 to Count-1. With 5 units and Index 1, only
        ' Npos from -1 to 3 is accepted. Zero or out-of-range moves return with nothing changed.
        If Npos = 0 OrElse Npos < -Index OrElse Npos >= Me.UnitImm.Count - Index Then Exit Sub
        'sposta nella lista di unità immobiliari
        Dim U As ClsCertificato = Me.UnitImm(Index).Clone
        Me.UnitImm.RemoveAt(Index)
        Me.UnitImm.Insert(Index + Npos, U)
        For Each zH As ClsZona In Me.zoneH
            ' IDcert is the 1-based position of a zone's unit, and RemoveUI sets it to 0 for a
            ' zone without one.
            If zH.IDcert = Index + 1 Then
                ' The moved unit takes its new 1-based number and the units it passed shift by one
                ' towards its old place: with Index = 1 and Npos = 2, IDcert 2 becomes 4, 3 becomes
                ' 2 and 4 becomes 3; every other IDcert is unchanged.
                zH.IDcert = Index + Npos + 1
            ElseIf zH.IDcert > Math.Min(Index, Index + Npos) AndAlso zH.IDcert <= Math.Max(Index, Index + Npos) + 1 Then
                ' Moving the other way, Index 3 with Npos -2 makes IDcert 4 into 2. Math.Sign(-2)
                ' is -1, so IDcert 2 and 3 become 3 and 4.
                zH.IDcert -= Math.Sign(Npos)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sposta la posizione di una zona riscaldata
    ''' </summary>
    Public Sub SpostaZonaH(ByVal IndZona As Integer, ByVal Npos As Integer)
        ' This is the same range check as SpostaUI: the zone's new index must stay inside zoneH.
        If Npos = 0 OrElse Npos < -IndZona OrElse Npos >= Me.zoneH.Count - IndZona Then Exit Sub
        ' The zone itself moves (a copy would lack its lighting), so its load still points at it.
        Dim Z As ClsZona = Me.zoneH(IndZona)
        Me.zoneH.RemoveAt(IndZona)
        Me.zoneH.Insert(IndZona + Npos, Z)
        Dim S As ClsStrutt
        For Each zH As ClsZona In Me.zoneH
            ' divInt(IndZona + 1) refers to the moved zone in every zone's list, including its
            ' own. That entry is moved in each list to the index of the zone's new place.
            S = zH.divInt(IndZona + 1)
            zH.divInt.RemoveAt(IndZona + 1)
            zH.divInt.Insert(IndZona + 1 + Npos, S)
        Next
        ' FrmZone moves by one place: the partition between the two stays on the first of them.
        Dim lo As Integer = Math.Min(IndZona, IndZona + Npos)
        ' After the reorder, zoneH(lo).divInt(lo + 2) is zone lo's entry toward zone lo + 1, and
        ' zoneH(lo + 1).divInt(lo + 1) is the reverse one. The two are exchanged.
        S = Me.zoneH(lo).divInt(lo + 2)
        Me.zoneH(lo).divInt(lo + 2) = Me.zoneH(lo + 1).divInt(lo + 1)
        Me.zoneH(lo + 1).divInt(lo + 1) = S
        Dim E As ClsEmissione
        Dim R As ClsRegolazione
        Dim CircA As ClsCircuito
        For Each imp As ClsImpianto In Me.impRisc
            ' Each per-zone list is reordered by RemoveAt followed by Insert. Insert at IndZona +
            ' Npos after the removal puts the entry at its final index. For example, with four
            ' zones, IndZona 0 and Npos 2, the entry lands at 2 and entries 1 and 2 shift to 0 and
            ' 1.
            E = imp.emiss(IndZona).Clone
            imp.emiss.RemoveAt(IndZona)
            imp.emiss.Insert(IndZona + Npos, E)
            R = imp.regol(IndZona).Clone
            imp.regol.RemoveAt(IndZona)
            imp.regol.Insert(IndZona + Npos, R)
            CircA = imp.distrUtenza.circAcqua(IndZona).Clone
            imp.distrUtenza.circAcqua.RemoveAt(IndZona)
            imp.distrUtenza.circAcqua.Insert(IndZona + Npos, CircA)
            CircA = imp.distrUtenza.circAria(IndZona).Clone
            imp.distrUtenza.circAria.RemoveAt(IndZona)
            imp.distrUtenza.circAria.Insert(IndZona + Npos, CircA)
        Next
        For Each imp As ClsImpianto In Me.impAcs
            CircA = imp.distrUtenza.circAcqua(IndZona).Clone
            imp.distrUtenza.circAcqua.RemoveAt(IndZona)
            imp.distrUtenza.circAcqua.Insert(IndZona + Npos, CircA)
        Next
        For Each imp As ClsImpianto In Me.impRaffr
            E = imp.emiss(IndZona).Clone
            imp.emiss.RemoveAt(IndZona)
            imp.emiss.Insert(IndZona + Npos, E)
            R = imp.regol(IndZona).Clone
            imp.regol.RemoveAt(IndZona)
            imp.regol.Insert(IndZona + Npos, R)
            CircA = imp.distrUtenza.circAcqua(IndZona).Clone
            imp.distrUtenza.circAcqua.RemoveAt(IndZona)
            imp.distrUtenza.circAcqua.Insert(IndZona + Npos, CircA)
            CircA = imp.distrUtenza.circAria(IndZona).Clone
            imp.distrUtenza.circAria.RemoveAt(IndZona)
            imp.distrUtenza.circAria.Insert(IndZona + Npos, CircA)
        Next
        Dim T As Double
        For Each zU As ClsZona In Me.zoneU
            ' Lighting shares of unheated zones follow the heated zone the same way.
            T = zU.illum.pZonaH(IndZona)
            zU.illum.pZonaH.RemoveAt(IndZona)
            zU.illum.pZonaH.Insert(IndZona + Npos, T)

        Next
        Dim bT As Byte
        For Each tr As ClsTrasporto In Me.trasporti
            ' bZona holds Bytes, while pMill and pPiano hold Doubles moved through T.
            bT = tr.bZona(IndZona)
            tr.bZona.RemoveAt(IndZona)
            tr.bZona.Insert(IndZona + Npos, bT)
            T = tr.pMill(IndZona)
            tr.pMill.RemoveAt(IndZona)
            tr.pMill.Insert(IndZona + Npos, T)
            T = tr.pPiano(IndZona)
            tr.pPiano.RemoveAt(IndZona)
            tr.pPiano.Insert(IndZona + Npos, T)
        Next

        ' The load object itself is moved, then renumbered below.
        Dim C As ClsCarico = Me.CarichiZo(IndZona)
        Me.CarichiZo.RemoveAt(IndZona)
        Me.CarichiZo.Insert(IndZona + Npos, C)
        ' Each load is numbered by its zone's new place, as in RemoveZonaH.
        For i As Integer = lo To Math.Max(IndZona, IndZona + Npos)
            ' With IndZona 2 and Npos -1, lo is 1. The loads now at indexes 1 and 2 are cloned as
            ' numbers 2 and 3.
            Me.CarichiZo(i) = Me.CarichiZo(i).Clone(i + 1)
        Next
    End Sub
    ''' <summary>
    ''' sposta la posizione di una zona non riscaldata
    ''' </summary>
    Public Sub SpostaZonaU(ByVal IndZona As Integer, ByVal Npos As Integer)
        If Npos = 0 OrElse Npos < -IndZona OrElse Npos >= Me.zoneU.Count - IndZona Then Exit Sub
        ' Moving an unheated zone changes only zoneU and the struttInt lists kept parallel to it.
        Dim Z As ClsZona = Me.zoneU(IndZona).Clone
        Me.zoneU.RemoveAt(IndZona)
        Me.zoneU.Insert(IndZona + Npos, Z)
        Dim S As ClsStrutt
        For Each zH As ClsZona In Me.zoneH
            ' The struttInt entry at IndZona is moved to the zone's new index in every heated
            ' zone.
            S = zH.struttInt(IndZona)
            zH.struttInt.RemoveAt(IndZona)
            zH.struttInt.Insert(IndZona + Npos, S)
        Next
    End Sub
    ''' <summary>
    ''' rimuove una unità immobiliare dall'edificio
    ''' </summary>
    Public Sub RemoveUI(ByVal IndZona As Integer)
        ' IndZona here is the index of the unit in UnitImm, not of a zone.
        Me.UnitImm.RemoveAt(IndZona)
        For Each zH As ClsZona In Me.zoneH
            ' Zones of the removed unit get IDcert 0, and later units' zones shift down. Removing
            ' index 1 turns IDcert 2 into 0 and 3 into 2. Because a zone set to 0 does not pass
            ' the second test, the order of the two tests is safe.
            If zH.IDcert = IndZona + 1 Then
                zH.IDcert = 0
            End If
            If zH.IDcert > IndZona + 1 Then
                zH.IDcert -= 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the unit's indZone list from the zones' IDcert. Each zone whose IDcert equals IndUI
    ''' + 1 adds its 1-based position in zoneH.
    ''' </summary>
    Public Sub AggiornaZone(ByVal IndUI As Integer)
        Me.UnitImm(IndUI).indZone.Clear()
        For Each zH As ClsZona In Me.zoneH
            If zH.IDcert = IndUI + 1 Then Me.UnitImm(IndUI).indZone.Add(Me.zoneH.IndexOf(zH) + 1)
        Next
    End Sub

    ''' <summary>
    ''' rimuove una zona riscaldata dall'edificio
    ''' </summary>
    Public Sub RemoveZonaH(ByVal IndZona As Integer)
        ' Every list indexed by heated zone drops its entry at IndZona so the later zones' entries
        ' shift with them. In divInt the remaining zones' entry for the removed zone sits at
        ' IndZona + 1.
        Me.zoneH.RemoveAt(IndZona)
        For Each imp As ClsImpianto In Me.impRisc
            imp.emiss.RemoveAt(IndZona)
            imp.regol.RemoveAt(IndZona)
            imp.distrUtenza.circAcqua.RemoveAt(IndZona)
            imp.distrUtenza.circAria.RemoveAt(IndZona)
        Next
        For Each imp As ClsImpianto In Me.impAcs
            imp.distrUtenza.circAcqua.RemoveAt(IndZona)
        Next
        For Each imp As ClsImpianto In Me.impRaffr
            imp.emiss.RemoveAt(IndZona)
            imp.regol.RemoveAt(IndZona)
            imp.distrUtenza.circAcqua.RemoveAt(IndZona)
            imp.distrUtenza.circAria.RemoveAt(IndZona)
        Next
        For Each zu As ClsZona In Me.zoneU
            zu.illum.pZonaH.RemoveAt(IndZona)
        Next
        For Each tr As ClsTrasporto In Me.trasporti
            tr.bZona.RemoveAt(IndZona)
            tr.pMill.RemoveAt(IndZona)
            tr.pPiano.RemoveAt(IndZona)
        Next
        For Each zh As ClsZona In Me.zoneH
            zh.divInt.RemoveAt(IndZona + 1)
        Next

        ' Each later load is replaced by a clone of the next one, renumbered to its new 1-based
        ' position, and then the surplus last entry is dropped. Removing index 1 of four loads
        ' makes load 2 a clone of old load 3 and load 3 a clone of old load 4.
        For i = IndZona To CarichiZo.Count - 2
            Me.CarichiZo(i) = Me.CarichiZo(i + 1).Clone(i + 1)
        Next
        Me.CarichiZo.RemoveAt(Me.CarichiZo.Count - 1)
    End Sub
    ''' <summary>
    ''' Returns whether any system of the matching kind has an emission with the same description.
    ''' Bservizio 3 searches cooling systems; any other value searches heating systems.
    ''' </summary>
    Public Function VerEmissProg(ByVal emi As ClsEmissione, ByVal bMod As Boolean) As Boolean
        Dim b As Boolean = False
        If emi.Bservizio = 3 Then
            For Each imp As ClsImpianto In Me.impRaffr
                For k As Integer = 0 To imp.emiss.Count - 1
                    If imp.emiss(k).descr = emi.descr Then
                        b = True
                        ' With bMod False it returns at the first match. With bMod True it goes on
                        ' and replaces every match with a clone of emi, then returns True if any
                        ' was found.
                        If bMod Then
                            imp.emiss(k) = emi.Clone
                        Else
                            Return b
                        End If
                    End If
                Next
            Next
        Else
            For Each imp As ClsImpianto In Me.impRisc
                For k As Integer = 0 To imp.emiss.Count - 1
                    If imp.emiss(k).descr = emi.descr Then
                        b = True
                        If bMod Then
                            imp.emiss(k) = emi.Clone
                        Else
                            Return b
                        End If
                    End If
                Next
            Next
        End If
        Return b
    End Function
    ''' <summary>
    ''' Same search as VerEmissProg, but over generators: Bservizio 1 picks hot-water systems, 3
    ''' picks cooling systems, and other values pick heating systems.
    ''' </summary>
    Public Function VerGenProg(ByVal gen As ClsGeneratore, ByVal bMod As Boolean) As Boolean
        Dim b As Boolean = False
        Dim imps As New List(Of ClsImpianto)
        Select Case gen.Bservizio
            Case 1
                imps = Me.impAcs
            Case 3
                imps = Me.impRaffr
            Case Else
                imps = Me.impRisc
        End Select
        For Each imp As ClsImpianto In imps
            For k As Integer = 0 To imp.generazione.generatori.Count - 1
                ' A generator matches only if both its description and its CatGen are equal to
                ' gen's.
                If imp.generazione.generatori(k).descr = gen.descr And imp.generazione.generatori(k).CatGen = gen.CatGen Then
                    b = True
                    If bMod Then
                        imp.generazione.generatori(k) = gen.Clone
                    Else
                        Return b
                    End If
                End If
            Next
        Next
        Return b
    End Function

    ''' <summary>
    ''' Calcola QHnd per una data zona
    ''' </summary>
    ''' <param name="Index">indice della zona</param>
    Public Sub CalcQHnd(ByVal Index As Integer, ByVal bImp As Byte)

        Dim Z As ClsZona = Me.zoneH(Index)

        ' Zone coefficients are set up once here, before both monthly passes.
        CalcHT(Index)
        Z.vent.CalcQveRif()


        Z.CalcHV()
        Z.InitRisc(bImp)
        Dim Qt, Qve, Qex, Qsol, Qda, Qg As Double
        Dim ZIrrH() As Double
        Dim pa() As Double
        Dim na, nUI As Integer

        ' The first pass uses each whole month's days and the climate's outdoor temperature. It
        ' feeds CalcGamma and, when bImp is 0, QHmese, before the heating season is set.
        For m = 1 To 12
            Qt = Z.CalcQT(Z.TintI, Prog.Clima.Mesi(m).Te, ZenvozoUtil.GiorniMese(m))
            ' When bImp is 1 and the zone's vent.Brisc is not 0, ventilation loss is taken as 0.
            ' Otherwise CalcQve gets 0 for bImp 1 and 1 for bImp 0 as its last argument.
            If bImp = 1 Then
                If Z.vent.Brisc = 0 Then
                    'iniziale
                    Qve = Z.CalcQve(m, Z.TintI, Prog.Clima.Mesi(m).Te, ZenvozoUtil.GiorniMese(m), 0)
                Else
                    Qve = 0
                End If
            Else
                Qve = Z.CalcQve(m, Z.TintI, Prog.Clima.Mesi(m).Te, ZenvozoUtil.GiorniMese(m), 1)
            End If
            na = m
            ' This holds nine orientations (0 to 8) of daily irradiation for month m.
            ZIrrH = (From nh In Enumerable.Range(0, 9) Select Me.IrrH(nh, na)).ToArray
            Qex = Me.CalcQex(Index, m, ZenvozoUtil.GiorniMese(m))
            Qsol = Me.CalcQsolW(Index, m, ZIrrH, ZenvozoUtil.GiorniMese(m))
            Qda = Me.CalcQsolOp(Index, m, ZIrrH, ZenvozoUtil.GiorniMese(m))
            Qg = Me.CalcQint(Index, ZenvozoUtil.GiorniMese(m))
            ' CalcGamma is skipped in a month where transmission plus ventilation loss is 0.
            If Qt + Qve <> 0 Then Z.CalcGamma(Qt + Qex - Qda, Qve, Qsol, Qg, m, 0, bImp)
            If bImp = 0 Then Z.QHmese(Qt, Qve, Qex, Qsol, Qda, Qg, m)
        Next
        ' These set the start and end months of the season and their temperatures and irradiances,
        ' which are read just below.
        Z.CalcGiorniRisc(bImp)
        Z.CalcClimaMesi(0, bImp)

        pa = {0, 0, 0, 0, 0, 0, 0, 0, 0}
        Dim pb(8) As Double
        Dim Th, Ta As Double
        Dim nStart, nEnd As Integer
        ' bImp 1 selects the season values stored for the system case, and 0 selects those for the
        ' building-need case.
        If bImp = 1 Then
            Th = Z.TmeseRiscIniImp
            Ta = Z.TmeseRiscFinImp
            For nh = 0 To 8
                pa(nh) = Z.IrrMeseRiscIniImp(nh)
                pb(nh) = Z.IrrMeseRiscFinImp(nh)
            Next
            nStart = Z.RiscMeseIniImp
            nEnd = Z.RiscMeseFinImp
        Else
            Th = Z.TmeseRiscIniFabb
            Ta = Z.TmeseRiscFinFabb
            For nh = 0 To 8
                pa(nh) = Z.IrrMeseRiscIniFabb(nh)
                pb(nh) = Z.IrrMeseRiscFinFabb(nh)
            Next
            nStart = Z.RiscMeseIniFabb
            nEnd = Z.RiscMeseFinFabb
        End If
        ' The second pass uses nUI days per month: the zone's RiscFabb, or the emission days of a
        ' heating system.
        For m = 1 To 12
            If bImp = 1 Then
                If Z.BriscAssente = 1 Then
                    nUI = Z.RiscFabb(m)
                Else
                    ' When several heating systems have maxImpRisc above 0, the last one in order
                    ' sets nUI. If none has it, nUI keeps its previous month's value, or 0 in
                    ' January.
                    For Ip = 1 To Me.impRisc.Count
                        If Z.maxImpRisc(Ip - 1) > 0 Then
                            nUI = Me.impRisc(Ip - 1).emiss(Index).GiorniAtt(m)
                        End If
                    Next
                End If
            Else
                nUI = Z.RiscFabb(m)
            End If

            ' The end month is tested first, so when the season starts and ends in the same month,
            ' the end temperature Ta and irradiances pb are used.
            If m = nEnd Then
                Qt = Z.CalcQT(Z.TintI, Ta, nUI)
                If bImp = 1 Then
                    If Z.vent.Brisc = 0 Then
                        'inizio
                        Qve = Z.CalcQve(m, Z.TintI, Ta, nUI, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = Z.CalcQve(m, Z.TintI, Ta, nUI, 1)
                End If
                Qsol = Me.CalcQsolW(Index, m, pb, nUI)
                Qda = Me.CalcQsolOp(Index, m, pb, nUI)
            ElseIf m = nStart Then
                Qt = Z.CalcQT(Z.TintI, Th, nUI)
                If bImp = 1 Then
                    If Z.vent.Brisc = 0 Then
                        'inizio
                        Qve = Z.CalcQve(m, Z.TintI, Th, nUI, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = Z.CalcQve(m, Z.TintI, Th, nUI, 1)
                End If
                Qsol = Me.CalcQsolW(Index, m, pa, nUI)
                Qda = Me.CalcQsolOp(Index, m, pa, nUI)

            Else


                ' Months inside the season use the climate's outdoor temperature and irradiation,
                ' but only nUI days.
                Qt = Z.CalcQT(Z.TintI, Prog.Clima.Mesi(m).Te, nUI)
                If bImp = 1 Then
                    If Z.vent.Brisc = 0 Then
                        'inizio
                        Qve = Z.CalcQve(m, Z.TintI, Prog.Clima.Mesi(m).Te, nUI, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = Z.CalcQve(m, Z.TintI, Prog.Clima.Mesi(m).Te, nUI, 1)
                End If

                Dim na1 As Integer = m
                ZIrrH = (From nh In Enumerable.Range(0, 9) Select Me.IrrH(nh, na1)).ToArray

                Qsol = Me.CalcQsolW(Index, m, ZIrrH, nUI)
                Qda = Me.CalcQsolOp(Index, m, ZIrrH, nUI)
            End If


            ' External and internal gains are also counted over nUI days.
            Qex = Me.CalcQex(Index, m, nUI)
            Qg = Me.CalcQint(Index, nUI)
            If Qt + Qve <> 0 Then Z.CalcGamma(Qt + Qex - Qda, Qve, Qsol, Qg, m, 0, bImp)
            Z.CalcQHnd(m, Qt, Qex, Qve, Qg, Qsol, Qda, bImp)
        Next

        ' The zone's total is built from the monthly values set by CalcQHnd in the second pass.
        Z.CalcQHndTot()

    End Sub

    ''' <summary>
    ''' Daily irradiation of orientation orient (0 to 8) in month mese; as in CalcQHndRif, 6 to 8
    ''' take the climate values of 4, 3 and 2.
    ''' </summary>
    Public Function IrrH(ByVal orient As Integer, ByVal mese As Integer) As Double
        ' Orientations 6, 7 and 8 read IrrGiorno(4), (3) and (2), so IrrGiorno is read only at 0
        ' to 5.
        Return Prog.Clima.Mesi(mese).IrrGiorno(If(orient > 5, 10 - orient, orient))
    End Function

End Class
