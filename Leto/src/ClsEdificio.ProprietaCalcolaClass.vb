Imports System.Math
Imports torvemex.dtb
Imports torvemex.data
Imports System.Data.SQLite
Imports System.Windows.Forms.DataVisualization.Charting
Imports Newtonsoft.Json
Imports MigraDoc.DocumentObjectModel

Imports torvemex.doc
Imports Leto.exchange
Imports torvemex.base

Partial Public Class ClsEdificio
    '*****************************************************************************************
    ' Sezione delle proprietà
    '*****************************************************************************************
    ' descrizione dell'edificio
    Public descr As String = ""

    ' anno di riferimento del compilatore (1=anno corrente)
    Public bAnnoRif As Byte = 2
    ' flag opzione calcolo 11300 (1/0 = Si/No)
    Public Bcalc11300 As Byte = 1
    ' flag opzione calcolo dettagliato edificio
    Public BcalcCarichi As Byte = 0
    ' collezione delle certificazioni delle unità immobiliari servite
    Public UnitImm As New List(Of ClsCertificato)

    ' Certificazione presente nelle specifiche Leto del 06/11/2023
    ' Semantica "certificazione dell'edificio"
    ' certificazione con calcoli svolti secondo la UNI 11300-1 a 4
    ' può essere di COMPLESSO o di EDIFICIO
    Public certEdif As New ClsCertificato
    ' Certificazione presente nelle specifiche Leto del 06/11/2023, ma non rientrante
    ' nella semantica appena definita. Il concetto di "certificazione convenzionale"
    ' rimane invariato.
    Public certConv As New ClsCertificato

#Region "Prop per DB"

    Public WithEvents ParProg As New ObjectModel.ObservableCollection(Of ClsPareteLeto)
    Public WithEvents FinProg As New ObjectModel.ObservableCollection(Of ClsFinestra)
    Public WithEvents PonProg As New ObjectModel.ObservableCollection(Of ClsGiunto)

#End Region

    ' **************************************************************************************************
    ' Zone termiche
    ' **************************************************************************************************

    ' collezione delle zone termiche riscaldate
    Public zoneH As New List(Of ClsZona)

    ' collezione delle zone termiche non riscaldate
    Public zoneU As New List(Of ClsZona)

    ' **************************************************************************************************
    ' Sistemi edificio-impianto
    ' **************************************************************************************************

    ' indicatore di affinamento nella raccolta delle misure dell'impianto (unit immobiliari)
    ' 0 : certificazione riferita all'intero edificio
    ' 1 : certificazione riferita alle singole unita' immobiliari che compongono l'edificio
    ' 2 : certificazione riferita al complesso edilizio
    Public bMisInt As Byte = 0

    ' collezione degli impianti di emissione per la stagione di riscaldamento
    Public EmissRisc As New List(Of ClsEmissione)
    ' collezione degli impianti di regolazione per la stagione di raffrescamento
    Public EmissRaffr As New List(Of ClsEmissione)

    ' collezione degli impianti di generazione per la stagione di riscaldamento
    Public GenRisc As New List(Of ClsGeneratore)
    ' collezione degli impianti di generazione per la stagione di raffrescamento
    Public GenRaffr As New List(Of ClsGeneratore)
    ' collezione degli generatori per l'acqua calda sanitaria
    Public GenAcs As New List(Of ClsGeneratore)

    ' collezione degli impianti di riscaldamento
    Public impRisc As New List(Of ClsImpianto)
    ' impianto di riscaldamento di default
    Public impRiscAssente As New ClsImpianto(0)
    ' impianto di riscaldamento totale
    Public impRiscTot As New ClsImpianto(0)

    ' collezione degli impianti di produzione di acqua calda sanitaria
    Public impAcs As New List(Of ClsImpianto)
    ' impianto di produzione acqua calda sanitaria di default
    Public impAcsAssente As New ClsImpianto(1)
    ' impianto di produzione acqua calda sanitaria totale
    Public impAcsTot As New ClsImpianto(1)

    ' collezione degli impianti di raffrescamento
    Public impRaffr As New List(Of ClsImpianto)

    Public impRaffrTot As New ClsImpianto(3)

    ' impianto di ventilazione
    Public impVent As New ClsImpianto(4)

    ' impianto di illuminazione
    Public impIll As New ClsImpianto(5)

    ' impianto di trasporto delle persone
    Public impTrasp As New ClsImpianto(6)

    ' collezione degli impianti fotovotaici
    Public Fotovolt As New List(Of ClsFotovolt)

    ' totale degli impianti fotovoltaici
    Public FotoVoltTot As New ClsFotovolt

    ' energia in ingresso ai sistemi di accumulo interni ai generatori
    Public Elettr0 As New ClsElettr

    ' energia immessa in rete dagli impianti fotovolaici
    Public ElettrRes As New ClsElettr

    ' Collezione dei ventiltori
    Public ventilatori As New List(Of ClsVentilatore)

    ' Collezare degli impianti di trasporto di persone
    Public trasporti As New List(Of ClsTrasporto)

    ' Uso dei combustibili nella certificazione riferita all'intero edificio
    Private mUsoCombust(0 To 14) As Double

    ' rapporto tra prestazioni energetiche rinnovabili e totali di riferimento

    ' Carichi termici per ogni zona
    Public CarichiZo As New List(Of ClsCarico)

    Public Sub CalcQimpTotRif(ByVal bServizio As Byte)
        ' sintesi delle prestazioni energetiche dell'edificio nella condizione di riferimento
        Dim imp, impAssente As ClsImpianto
        Dim listimp As List(Of ClsImpianto)
        Dim mese As Integer
        Select Case bServizio
            Case 0
                imp = impRiscTot
                impAssente = impRiscAssente
                listimp = impRisc
            Case 1
                imp = impAcsTot
                impAssente = impAcsAssente
                listimp = impAcs
            Case 3
                imp = impRaffrTot
                impAssente = Nothing
                listimp = impRaffr
            Case Else
                imp = Nothing
                impAssente = Nothing
                listimp = Nothing
        End Select
        ' Only services 0 (heating), 1 (hot water) and 3 (cooling) have a total system; any other
        ' code returns without touching any total.
        If imp Is Nothing Then Return

        ' totale per l'edificio nella condizione di rifiro per ogni mese del servizio selezionato
        With imp
            ' reset
            For mese = 1 To 12
                .QoutRif(mese) = 0.0
                .generazione.QoutRif(mese) = 0.0
                .generazione.QinRif(mese) = 0.0
                .QelRif(mese) = 0            ' Kwh
                .QelFVrif(mese) = 0        ' Kwh
                .QelCGrif(mese) = 0        ' Kwh
                .QpRenRif(mese) = 0        ' Kwh
                .QpNrenRif(mese) = 0       ' Kwh
            Next

            ' ripartizione per unita' immobiliare
            For Each imp In listimp
                For mese = 1 To 12
                    .QoutRif(mese) += imp.QoutRif(mese)
                    .generazione.QoutRif(mese) += imp.generazione.QoutRif(mese)
                    .generazione.QinRif(mese) += imp.generazione.QinRif(mese)
                    .QelRif(mese) += imp.QelRif(mese)
                    .QelFVrif(mese) += imp.QelFVrif(mese)
                    .QelCGrif(mese) += imp.QelCGrif(mese)
                    .QpRenRif(mese) += imp.QpRenRif(mese)
                    .QpNrenRif(mese) += imp.QpNrenRif(mese)
                Next
            Next

            ' Per riscaldamento e acs devono essere inclulsi anche gli apporti dei terminali assenti
            If bServizio = 0 Or bServizio = 1 Then
                ' reset per riscaldamento e acs
                For mese = 1 To 12
                    ' The absent-system output is rebuilt from zero each month from every heated
                    ' zone with no terminal for this service. Heating uses the zone's fabric need
                    ' for year bAnnoRif; hot water uses the zone's Qhw.
                    impAssente.QoutRif(mese) = 0
                    ' sommo apporti terminale assenti
                    For Each zona In zoneH
                        If bServizio = 1 Then
                            If zona.BacsAssente = 1 Then
                                impAssente.QoutRif(mese) += zona.Qhw(mese)
                            End If
                        Else
                            If zona.BriscAssente = 1 Then
                                impAssente.QoutRif(mese) += zona.QHndFabbRif(bAnnoRif, mese)
                            End If
                        End If
                    Next
                Next
                ' aggiungo i dati dell'impianto assente
                impAssente.CalcBassenteRif()
                For mese = 1 To 12
                    .QoutRif(mese) += impAssente.QoutRif(mese)
                    .generazione.QoutRif(mese) += impAssente.generazione.QoutRif(mese)
                    .generazione.QinRif(mese) += impAssente.generazione.QinRif(mese)
                    ' The absent system adds output, generation and non-renewable primary energy
                    ' only. It adds nothing to the electric, photovoltaic, cogeneration or
                    ' renewable totals.
                    .QpNrenRif(mese) += impAssente.QpNrenRif(mese)
                Next
            End If

            ' totali nel caso di condizioni reali o di consumi al substep
            .QoutTotRif = 0.0
            .generazione.QoutTotRif = 0.0
            .generazione.QinTotRif = 0.0
            .QelTotRif = 0              ' Kwh
            .QelFVtotRif = 0          ' Kwh
            .QelCGtotRif = 0          ' Kwh
            .QpRenTotRif = 0          ' Kwh
            .QpNrenTotRif = 0         ' Kwh


            ' Annual totals are summed after the absent-system months are added, so they include
            ' them.
            For mese = 1 To 12
                .QoutTotRif += .QoutRif(mese)
                .generazione.QoutTotRif += .generazione.QoutRif(mese)
                .generazione.QinTotRif += .generazione.QinRif(mese)
                .QelTotRif += .QelRif(mese)
                .QelFVtotRif += .QelFVrif(mese)
                .QelCGtotRif += .QelCGrif(mese)
                .QpRenTotRif += .QpRenRif(mese)
                .QpNrenTotRif += .QpNrenRif(mese)
            Next

        End With
    End Sub

    ''' <summary>
    ''' Lighting total for reference conditions. Each heated zone's lighting is recalculated before
    ''' its monthly electric use is summed.
    ''' </summary>
    Public Sub CalcQimpLrif()
        ' calcolo totale per impianto di illuminazione
        Dim mese As Integer
        With impIll
            For mese = 1 To 12
                .QinRif(mese) = 0.0
            Next
            For Each zona In zoneH
                zona.illum.CalcQrif()
                For mese = 1 To 12
                    .QinRif(mese) += zona.illum.QelRif(mese)
                Next
            Next
            .QinTotRif = 0.0
            For mese = 1 To 12
                .QinTotRif += .QinRif(mese)
            Next
            .CalcQpRif()
        End With
    End Sub


    Public Sub CalcQimpTrif()
        ' calcolo totale per impianto di trasporto
        Dim mese As Integer
        With impTrasp
            For mese = 1 To 12
                .QinRif(mese) = 0.0
            Next
            For Each trasp In trasporti
                For mese = 1 To 12
                    .QinRif(mese) += trasp.QelRif(mese)
                Next
            Next
            .QinTotRif = 0.0
            For mese = 1 To 12
                .QinTotRif += .QinRif(mese)
            Next
            .CalcQpRif()
        End With
    End Sub

    Private Sub CalcQimpVrif()
        ' totale per impianto di ventilazione
        Dim mese As Integer
        With impVent
            For mese = 1 To 12
                .QinRif(mese) = 0.0
            Next
            .QinTotRif = 0.0
            ' The reference ventilation months are filled only when the actual-condition total
            ' QinTot is positive. Otherwise they stay at zero.
            If .QinTot > 0.0 Then
                For Each zona In zoneH
                    ' Only zones with a ventilation type above zero contribute.
                    If zona.vent.TipoVent > 0 Then
                        For mese = 1 To 12
                            .QinRif(mese) += zona.vent.QelRif(mese)
                        Next
                    End If
                Next
                .QinTotRif = 0.0
                For mese = 1 To 12
                    .QinTotRif += .QinRif(mese)
                Next
            End If

            .CalcQpRif()

        End With
    End Sub

    ''' <summary>
    ''' Sets QRrif, the renewable share of primary energy. Every system is recalculated first, so
    ''' the totals read below are current.
    ''' </summary>
    Private Sub CalcQRglRif()
        '---------------------------------------------------------------------------
        ' Calcola il rapporto tra prestazioni energetiche rinnovabili e totali 
        ' valutate con il metodi di calcolo di riferimento
        '--------------------------------------------------------------------------- 
        Dim QPren, QPnRen As Double

        ' Ricalcolo delle prestazioni energetiche e delle emissioni
        For Each imp In impRisc
            imp.CalcQpCO2elRenRif()
        Next
        For Each imp In impAcs
            imp.CalcQpCO2elRenRif()
        Next
        For Each imp In impRaffr
            imp.CalcQpCO2elRenRif()
        Next
        ' The totals are recalculated after the individual systems.
        impRiscTot.CalcQpCO2elRenRif()
        impAcsTot.CalcQpCO2elRenRif()
        impRaffrTot.CalcQpCO2elRenRif()
        impVent.CalcQpCO2elRenRif()
        impIll.CalcQpCO2elRenRif()
        impTrasp.CalcQpCO2elRenRif()

        ' Verifica che il totale sia nullo
        If impRiscTot.QpRenTotRif + impAcsTot.QpRenTotRif + impRaffrTot.QpRenTotRif = 0 Then
            ' Situazione particolare: edificio senza impianti
            QRrif = 0
            Return
        Else
            ' Prestazione energetica globale rinnovabile
            QPren = impRiscTot.QpRenTotRif +
                        impAcsTot.QpRenTotRif +
                        impRaffrTot.QpRenTotRif +
                        impVent.QpRenTotRif +
                        impIll.QpRenTotRif
            ' Prestazione energetica globale non rinnovabile
            QPnRen = impRiscTot.QpNrenTotRif +
                        impAcsTot.QpNrenTotRif +
                        impRaffrTot.QpNrenTotRif +
                        impVent.QpNrenTotRif +
                        impIll.QpNrenTotRif

        End If

        ' Rapporto fra la prestazione energetica globale rinnovabile e totale
        QRrif = QPren / (QPren + QPnRen)

    End Sub

    Public Sub New()
        Me.certConv.datiCert.tipoCert = tipocertificazione.convenzionale
        Me.certEdif.Descr = "Intero edificio"

    End Sub

#Region "Sottoprocedure e funzioni chiamate in CalcClass() "

    ' **************************************************************************************************
    ' Procedure e funzioni chiamate da CalcClass()
    ' **************************************************************************************************

    Private Sub CalcQhwOutClass()
        ' Heating need left after subtracting hot-water losses recovered in the zone. It is
        ' clamped at zero.
        Dim Bacs As Double       'Nuovo FP calcolato come rapporto tra il fabb richiesto e quello disperdotro max
        Dim imp As Integer
        Dim mese As Integer
        ' Indices 1 to 12 are used; index 0 is never used.
        Dim vettIns(12) As Double
        Dim zona As ClsZona
        ' calcola il contributo termico interno dovuto al ricircolo del fluido termovettore (acqua calda)
        For imp = 0 To impAcs.Count - 1
            For mese = 1 To 12
                impAcs(imp).QoutClass(mese) = impAcs(imp).Qout(mese)
            Next
        Next
        ' The counter is 1-based, so both impRisc and zona.maxImpRisc are read at imp - 1.
        For imp = 1 To impRisc.Count
            With impRisc(imp - 1)
                For mese = 1 To 12
                    .QoutClass(mese) = 0
                Next
                For Each zona In zoneH
                    For mese = 1 To 12
                        ' IDimpAcs is a 1-based index into impAcs. Zero, or a value past the end,
                        ' falls back to the full heating need.
                        If zona.BacsAssente = 0 And zona.IDimpAcs > 0 And zona.IDimpAcs <= impAcs.Count Then
                            Dim acs As ClsImpianto = impAcs(zona.IDimpAcs - 1)
                            ' Requiring acs.Qout > 0 keeps the division in the next formula from
                            ' being by zero.
                            If zona.riscImpRif(bAnnoRif, mese) > 0 And acs.Qout(mese) > 0 Then
                                vettIns(mese) = (acs.distrUtenza.QlRh(mese) +
                                              acs.distrPrim.QlRh(mese) +
                                              acs.distrGener.QlRh(mese) +
                                              acs.accumulo.QlRh(mese))
                                ' Example: need 1000, riscImpRif 1, Qhw 300, recovered losses 150,
                                ' acs.Qout 600, 30 days. Result: 1000 - 1*300*150/(600*30) =
                                ' 997.5. This branch uses year bAnnoRif, while the fallbacks use
                                ' year 1.
                                Bacs = zona.QHndImpRif(bAnnoRif, mese) -
                                   zona.riscImpRif(bAnnoRif, mese) * zona.Qhw(mese) * vettIns(mese) / (acs.Qout(mese) * ZenvozoUtil.GiorniMese(mese))
                                ' Recovered losses larger than the need give zero, never a
                                ' negative contribution.
                                If Bacs < 0 Then Bacs = 0
                                ' maxImpRisc(imp - 1) weights the zone's need by the share taken
                                ' by this heating system.
                                .QoutClass(mese) += zona.maxImpRisc(imp - 1) * Bacs
                            Else
                                .QoutClass(mese) += zona.maxImpRisc(imp - 1) * zona.QHndImpRif(1, mese)
                            End If
                        Else
                            .QoutClass(mese) += zona.maxImpRisc(imp - 1) * zona.QHndImpRif(1, mese)
                        End If
                    Next
                Next
            End With
        Next imp
    End Sub

    ''' <summary>
    '''   Esegue il calcolo di classe energetica con la metodologia "semplificata"
    ''' </summary>
    Public Sub CalcolaClass()
        '------------------------------------------------------------------------------
        ' Esegue il calcolo di classe della prestazione energetica dell'involucro
        '------------------------------------------------------------------------------
        Dim indice As Integer
        Dim valAnno As Byte
        valAnno = bAnnoRif
        ' A reference year of 0 is treated as year 1 for the zone and hot-water steps. The later
        ' steps still read bAnnoRif directly.
        If valAnno = 0 Then valAnno = 1

        ' carichi termici e prestazioni energetiche in condizioni di riferimento per zone termiche   
        For Index = 0 To zoneH.Count - 1
            CalcQzonaRif(Index, valAnno)
        Next


        ' calcolo prestazioni energetiche per fabbricato e zone
        CalcQwRif(valAnno)
        ' Calcola contributo termico dovuto al ricircolo
        CalcQhwOutClass()
        ' bilanci sensibili
        CalcQimpHclass() ' riscaldamento
        ' The system steps take 1-based indices.
        For indice = 1 To impAcs.Count
            CalcQimpAcsClass(indice)
        Next
        For indice = 1 To impRaffr.Count
            CalcQimpCclass(indice)
        Next
        CalcQimpLClass()
        CalcQimpVClass()
        CalcQimpTClass()
        ' Totals come last among the system steps, because they sum the class values each system
        ' has just produced.
        CalcQimpTotClass(0)
        CalcQimpTotClass(1)
        CalcQimpTotClass(3)

        ' calcolo degli indici di prestazione energetica
        CalcIndiciClass()

    End Sub

    Public Sub CalcQimpHclass()
        '-------------------------------------------------------------------------------
        ' Esegue il calcolo della prestazione energetica imposta per riscaldamento
        '-------------------------------------------------------------------------------
        ' calcolo del bilancio totale dell'impianto termico
        For Each imp In impRisc
            imp.CalcQgnOutClass()
            imp.CalcQinClass()
        Next
    End Sub

    ''' <summary>
    ''' Index is 1-based.
    ''' </summary>
    Public Sub CalcQimpAcsClass(ByVal Index As Integer)
        Dim imp = impAcs(Index - 1)
        imp.CalcQgnOutClass()
        imp.CalcQinClass()
    End Sub

    Public Sub CalcQimpCclass(ByVal Index As Integer)
        Dim mese As Integer
        Dim imp As ClsImpianto = impRaffr(Index - 1)
        ' determinazione energia richiesta al sistema di emissione
        For mese = 1 To 12
            imp.QoutClass(mese) = 0
        Next
        Dim zona As ClsZona
        For izona As Integer = 0 To zoneH.Count - 1
            zona = zoneH(izona)
            ' IDimpRaffr is matched as a 1-based index. Zones whose ID matches no cooling system
            ' add nothing to any system.
            If zona.IDimpRaffr = Index Then
                For mese = 1 To 12
                    ' Cooling need uses year bAnnoRif, not the year 1 used for heating.
                    imp.QoutClass(mese) += zona.QCndImpRif(bAnnoRif, mese)
                Next
            End If
        Next
        imp.CalcQgnOutClass()
        imp.CalcQinClass()
    End Sub

    ''' <summary>
    ''' Class-condition counterpart of CalcQimpTotClassRif. It covers only services 0, 1 and 3.
    ''' </summary>
    Public Sub CalcQimpTotClass(ByVal bServizio As Byte)
        ' sintesi delle prestazioni energetiche dell'edificio
        Dim imp, impAssente As ClsImpianto
        Dim listimp As List(Of ClsImpianto)
        Dim mese As Integer

        Select Case bServizio
            Case 0
                imp = impRiscTot
                listimp = impRisc
                impAssente = impRiscAssente
            Case 1
                imp = impAcsTot
                listimp = impAcs
                impAssente = impAcsAssente
            Case 3
                imp = impRaffrTot
                listimp = impRaffr
                impAssente = Nothing
            Case Else
                imp = Nothing
                listimp = Nothing
                impAssente = Nothing
        End Select
        If imp Is Nothing Then Return
        ' Cliacolo di classe per l'impianto totale
        ' totale per l'edificio nella condizione di riferimento per ogni mese del servizio selezionato
        With imp
            ' reset
            For mese = 1 To 12
                .QoutClass(mese) = 0.0
                .generazione.QoutClass(mese) = 0.0
                .generazione.QinClass(mese) = 0.0
                .QpRenClass(mese) = 0
                .QpNrenClass(mese) = 0
            Next
            ' QpNrenTot199 is summed from the listed systems only. The absent system adds nothing
            ' to it.
            .QpNrenTot199 = 0

            ' ripartizione per unita' immobiliare
            For Each imp In listimp
                For mese = 1 To 12
                    .QoutClass(mese) += imp.QoutClass(mese)
                    .generazione.QoutClass(mese) += imp.generazione.QoutClass(mese)
                    .generazione.QinClass(mese) += imp.generazione.QinClass(mese)
                    .QpRenClass(mese) += imp.QpRenClass(mese)
                    .QpNrenClass(mese) += imp.QpNrenClass(mese)
                Next
                .QpNrenTot199 += imp.QpNrenTot199
            Next

            ' Per riscaldamento e acs devono essere inclulsi anche gli apporti dei terminali assenti
            If bServizio = 0 Or bServizio = 1 Then
                ' reset per riscaldamento e acs
                For mese = 1 To 12
                    impAssente.QoutClass(mese) = 0.0
                    ' sommo apporti terminale assenti
                    For Each zona In zoneH
                        If bServizio = 1 Then
                            If zona.BacsAssente = 1 Then
                                impAssente.QoutClass(mese) += zona.Qhw(mese)
                            End If
                        Else
                            If zona.BriscAssente = 1 Then
                                ' Heating need of absent terminals at bAnnoRif, with 0 taken as
                                ' 1, the year CalcolaClass computes the zones at.
                                impAssente.QoutClass(mese) += zona.QHndFabbRif(If(bAnnoRif = 0, 1, bAnnoRif), mese)
                            End If
                        End If
                    Next
                Next
                ' aggiungo i dati dell'impianto assente
                impAssente.CalcBassenteClass()
                For mese = 1 To 12
                    .QoutClass(mese) += impAssente.QoutClass(mese)
                    .generazione.QoutClass(mese) += impAssente.generazione.QoutClass(mese)
                    .generazione.QinClass(mese) += impAssente.generazione.QinClass(mese)
                    .QpNrenClass(mese) += impAssente.QpNrenClass(mese)
                Next
            End If

            ' totali nel caso di condizioni reali o di consumi al substep
            .QoutTotClass = 0.0
            .generazione.QoutTotClass = 0.0
            .generazione.QinTotClass = 0.0
            .QpRenTotClass = 0                      ' Kwh/anno
            .QpNrenTotClass = 0                     ' Kwh/anno

            For mese = 1 To 12
                .QoutTotClass += .QoutClass(mese)
                .generazione.QoutTotClass += .generazione.QoutClass(mese)
                .generazione.QinTotClass += .generazione.QinClass(mese)
                .QpRenTotClass += .QpRenClass(mese)               ' Kwh/anno
                .QpNrenTotClass += .QpNrenClass(mese)             ' Kwh/anno
            Next

        End With
    End Sub

    Public Sub CalcQimpLClass()
        ' calcolo totale per impianto di illuminazione
        Dim mese As Integer
        With impIll
            For mese = 1 To 12
                .QinClass(mese) = 0.0
            Next
            For Each zona In zoneH
                ' Class lighting takes each zone's reference lighting values, so it equals the
                ' reference lighting total.
                zona.illum.CalcQrif()
                For mese = 1 To 12
                    .QinClass(mese) += zona.illum.QelRif(mese)
                Next
            Next
            .QinTotClass = 0.0
            For mese = 1 To 12
                .QinTotClass += .QinClass(mese)
            Next
            .CalcQpClass()
        End With
    End Sub

    Private Sub CalcQimpVClass()
        ' totale per impianto di ventilazione
        Dim mese As Integer
        With impVent
            For mese = 1 To 12
                .QinClass(mese) = 0.0
            Next
            ' Only zones with a ventilation type above zero contribute.
            For Each zona In zoneH
                If zona.vent.TipoVent > 0 Then
                    For mese = 1 To 12
                        .QinClass(mese) += zona.vent.QelClass(mese)
                    Next
                End If
            Next
            .QinTotClass = 0.0
            For mese = 1 To 12
                .QinTotClass += .QinClass(mese)
            Next
            .CalcQpClass()
        End With
    End Sub

    Private Sub CalcQimpTClass()
        ' calcolo totale per impianto di trasporto
        Dim mese As Integer
        With impTrasp
            For mese = 1 To 12
                .QinClass(mese) = 0.0
            Next
            For Each trasp In trasporti
                For mese = 1 To 12
                    .QinClass(mese) += trasp.QelClass(mese)
                Next
            Next
            .QinTotClass = 0.0
            For mese = 1 To 12
                .QinTotClass += .QinClass(mese)
            Next
            .CalcQpClass()
        End With
    End Sub

#End Region

    Public Sub CalcCaricoUI(ByVal Index As Integer)
        ' calcolo del carico termico per l'edificio (Index = 0) o per l'unita' immobiliare
        Dim cert As ClsCertificato
        ' Index 0 means the whole-building certificate. Any other value selects UnitImm(Index -
        ' 1).
        If Index = 0 Then
            cert = certEdif
        Else
            cert = UnitImm(Index - 1)
        End If

        ' reset
        cert.PhiTiePar = 0.0
        cert.PhiTieFin = 0.0
        cert.PhiTiePon = 0.0
        cert.PhiTie = 0.0
        cert.PhiTiaeU = 0.0
        cert.PhiTiaeA = 0.0
        cert.PhiTiaBE = 0.0
        cert.PhiTig = 0.0
        cert.PhiT = 0.0
        cert.PhiV = 0.0
        cert.PhiHU = 0.0
        cert.PhiGain = 0.0
        cert.PhiHL = 0.0

        ' somma dei carichi delle zone servite
        For Each iZona As Integer In cert.indZone
            With CarichiZo(iZona - 1)
                ' Each zone load is recalculated before its components are read.
                .CalcCarico()
                cert.PhiTiePar += .PhiTiePar
                cert.PhiTieFin += .PhiTieFin
                cert.PhiTiePon += .PhiTiePon
                cert.PhiTie += .PhiTie
                cert.PhiTiaeU += .PhiTiaeU
                cert.PhiTiaeA += .PhiTiaeA
                cert.PhiTiaBE += .PhiTiaBE
                cert.PhiTig += .PhiTig
                cert.PhiT += .PhiT
                ' The certificate's PhiV is fed from the zone's PhiVz.
                cert.PhiV += .PhiVz
                cert.PhiHU += .PhiHU
                cert.PhiGain += .PhiGain
            End With
        Next

        ' per l'intero edificio si escludono gli scambi tra le unita'
        If Index = 0 Then
            ' Exchanges between units cancel inside the whole building. Example: PhiT 12 kW with
            ' PhiTiaBE 2 kW gives 10 kW.
            cert.PhiT -= cert.PhiTiaBE
        End If
        ' Example: PhiT 10, PhiV 4, PhiHU 1 and PhiGain 2 give PhiHL = 13.
        cert.PhiHL = cert.PhiT + cert.PhiV + cert.PhiHU - cert.PhiGain
    End Sub


End Class
