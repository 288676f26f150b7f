' Writes the zone, plant, envelope and climate sections of an XML certificate file through one
' shared StreamWriter, with each procedure opening an element, writing child values through the
' Tag helpers and closing it again. Zones are picked by a 1-based Index that is converted to the
' 0-based position in Prog.edif.zoneH. TagZoneHeating descends to TagZoneH, which calls
' TagEmissione, TagRegolazione and then TagRisultati. TagDatiGenerali reads Prog.Clima for the
' monthly temperature, humidity and irradiation blocks. The overloads of TagValoriMensili and
' TagValoriAnnuali are chosen by argument type: regulation, emitter, plant, zone or a plain
' monthly array.
Imports System.IO
Imports torvemex.base

Partial Module modXML

#Region "3,00"
    ''' <summary>
    ''' Months run 1 to 12, so Qout, Qin, Ql and Qaux must be indexable up to 12. Eta is a single
    ''' value, so every month repeats the same efficiency.
    ''' </summary>
    Private Sub TagValoriMensili(ByRef f As StreamWriter, ByRef reg As ClsRegolazione)

        f.WriteLine("<valoriMensili>")
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            Tag(f, "fabbisogno", reg.Qout(i), "0.0000000000000000")
            Tag(f, "energiaInIngresso", reg.Qin(i), "0.0000000000000000")
            Tag(f, "perdite", reg.Ql(i), "0.0000000000000000")
            Tag(f, "energiaElettrica", reg.Qaux(i), "0.0000000000000000")
            Tag(f, "efficienza", reg.Eta, "0.0000")
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")


    End Sub

    ''' <summary>
    ''' Annual totals for one emitter; the efficiency is the same scalar Eta that the monthly
    ''' overload repeats in every month.
    ''' </summary>
    Private Sub TagValoriAnnuali(ByRef f As StreamWriter, ByRef emi As ClsEmissione)

        f.WriteLine("<valoriAnnuali>")
        Tag(f, "fabbisogno", emi.QoutTot, "0.0000000000000000")
        Tag(f, "energiaInIngresso", emi.QinTot, "0.0000000000000000")
        Tag(f, "perdite", emi.QlTot, "0.0000000000000000")
        Tag(f, "energiaElettrica", emi.QauxTot, "0.0000000000000000")
        Tag(f, "efficienza", emi.Eta, "0.0000")
        f.WriteLine("</valoriAnnuali>")


    End Sub

    Private Sub TagValoriMensili(ByRef f As StreamWriter, ByRef emi As ClsEmissione)

        f.WriteLine("<valoriMensili>")
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            Tag(f, "fabbisogno", emi.Qout(i), "0.0000000000000000")
            Tag(f, "energiaInIngresso", emi.Qin(i), "0.0000000000000000")
            Tag(f, "perdite", emi.Ql(i), "0.0000000000000000")
            Tag(f, "energiaElettrica", emi.Qaux(i), "0.0000000000000000")
            Tag(f, "efficienza", emi.Eta, "0.0000")
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")


    End Sub

    ''' <summary>
    ''' Reports auxiliary electric energy by plant section. Distribution is the sum of the user,
    ''' common, primary and generation circuits, and emission is the sum over every emitter, so a
    ''' plant with no emitters reports 0.
    ''' </summary>
    Private Sub TagValoriAnnuali(ByRef f As StreamWriter, ByRef imp As ClsImpianto)

        f.WriteLine("<valoriAnnuali>")

        Tag(f, "generazione", imp.generazione.QauxTot, "0.0000000000000000")
        Tag(f, "uta", imp.uta.QauxTot, "0.0000000000000000")
        Tag(f, "distribuzione", imp.distrUtenza.QauxTot + imp.distrComune.QauxTot + imp.distrPrim.QauxTot + imp.distrGener.QauxTot, "0.0000000000000000")

        Dim QauxEm As Double = 0
        For Each emi As ClsEmissione In imp.emiss
            QauxEm += emi.QauxTot
        Next
        Tag(f, "emissione", QauxEm, "0.0000000000000000")

        f.WriteLine("</valoriAnnuali>")


    End Sub

    ''' <summary>
    ''' Emits, month by month, the same split of auxiliary energy by section as the annual overload.
    ''' </summary>
    Private Sub TagValoriMensili(ByRef f As StreamWriter, ByRef imp As ClsImpianto)
        Dim Qaux, QauxEm As Double

        f.WriteLine("<valoriMensili>")
        ' Applied only to generation: a monthly value strictly between 0 and toll is written as 0.
        ' For example, 5E-07 becomes 0, while 2E-06 and any negative value pass through unchanged.
        Const toll As Double = 0.000001
        For i As Integer = 1 To 12
            f.WriteLine("<mese>")

            Qaux = imp.generazione.Qaux(i)
            If Qaux > 0 And Qaux < toll Then Qaux = 0
            Tag(f, "generazione", Qaux, "0.0000000000000000")

            Tag(f, "uta", imp.uta.Qaux(i), "0.0000000000000000")
            Tag(f, "distribuzione", imp.distrUtenza.Qaux(i) + imp.distrComune.Qaux(i) + imp.distrPrim.Qaux(i) + imp.distrGener.Qaux(i), "0.0000000000000000")

            ' Reset on each month so that emitter sums do not carry over from the previous month.
            QauxEm = 0
            For Each emi As ClsEmissione In imp.emiss
                QauxEm += emi.Qaux(i)
            Next
            Tag(f, "emissione", QauxEm, "0.0000000000000000")

            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")

    End Sub
#End Region

    ''' <summary>
    ''' Index is the 1-based zone number. bServ is passed to both children to choose cooling (3) or
    ''' heating (any other value) quantities.
    ''' </summary>
    Private Sub TagInvolucro(ByRef f As StreamWriter, ByVal bServ As Byte, Index As Integer)

        f.WriteLine("<involucro>")

        Dim zo As ClsZona = Prog.edif.zoneH(Index - 1)

        Tag(f, "capacitaTermica", zo.C, "0.0000000000000000")

        TagValoriMensili(f, bServ, Index)
        TagValoriAnnuali(f, bServ, Index)

        f.WriteLine("</involucro>")

    End Sub

    ''' <summary>
    ''' HTR and HVE are single zone values repeated in each month. Only the energy terms change per
    ''' month and per service.
    ''' </summary>
    Private Sub TagValoriMensili(ByRef f As StreamWriter, ByVal bServ As Byte, Index As Integer)

        f.WriteLine("<valoriMensili>")

        Dim zo As ClsZona = Prog.edif.zoneH(Index - 1)

        For i As Integer = 1 To 12
            f.WriteLine("<mese>")
            Tag(f, "HTR", zo.HT, "0.0000000000000000")
            Tag(f, "HVE", zo.HV, "0.0000000000000000")
            ' A service code of 3 selects the QC cooling arrays. Every other code, including 0 as
            ' passed by TagZoneH's call path, falls to the QH heating arrays.
            If bServ = 3 Then
                Tag(f, "extraFlusso", zo.QCex(i), "0.0000000000000000")
                Tag(f, "trasmissione", zo.QCtr(i), "0.0000000000000000")
                Tag(f, "ventilazione", zo.QCveEff(i), "0.0000000000000000")
                Tag(f, "apportiSolari", zo.QCsolW(i), "0.0000000000000000")
                Tag(f, "apportiInterni", zo.QCint(i), "0.0000000000000000")
                Tag(f, "apportiInterniLatenti", zo.vent.QChum(i), "0.0000000000000000")
                Tag(f, "fabbisogno", zo.QCndFabb(i), "0.0000000000000000")
            Else
                Tag(f, "extraFlusso", zo.QHex(i), "0.0000000000000000")
                Tag(f, "trasmissione", zo.QHtr(i), "0.0000000000000000")
                Tag(f, "ventilazione", zo.QHveEff(i), "0.0000000000000000")
                Tag(f, "apportiSolari", zo.QHsolW(i), "0.0000000000000000")
                Tag(f, "apportiInterni", zo.QHint(i), "0.0000000000000000")
                Tag(f, "apportiInterniLatenti", zo.vent.QHhum(i), "0.0000000000000000")
                Tag(f, "fabbisogno", zo.QHndFabb(i), "0.0000000000000000")
            End If
            f.WriteLine("</mese>")
        Next
        f.WriteLine("</valoriMensili>")


    End Sub

    ''' <summary>
    ''' Annual counterpart of the envelope monthly block, with the same service switch choosing the
    ''' cooling or heating totals.
    ''' </summary>
    Private Sub TagValoriAnnuali(ByRef f As StreamWriter, ByVal bServ As Byte, Index As Integer)

        f.WriteLine("<valoriAnnuali>")

        Dim zo As ClsZona = Prog.edif.zoneH(Index - 1)

        Tag(f, "HTR", zo.HT, "0.0000000000000000")
        Tag(f, "HVE", zo.HV, "0.0000000000000000")
        If bServ = 3 Then
            Tag(f, "extraFlusso", zo.QCexTot, "0.0000000000000000")
            Tag(f, "trasmissione", zo.QCtrTot, "0.0000000000000000")
            Tag(f, "ventilazione", zo.QCveEffTot, "0.0000000000000000")
            Tag(f, "apportiSolari", zo.QCsolWtot, "0.0000000000000000")
            Tag(f, "apportiInterni", zo.QCintTot, "0.0000000000000000")
            Tag(f, "apportiInterniLatenti", zo.vent.QChumTot, "0.0000000000000000")
            Tag(f, "fabbisogno", zo.QCndFabbTot, "0.0000000000000000")
        Else
            Tag(f, "extraFlusso", zo.QHexTot, "0.0000000000000000")
            Tag(f, "trasmissione", zo.QHtrTot, "0.0000000000000000")
            Tag(f, "ventilazione", zo.QHveEffTot, "0.0000000000000000")
            Tag(f, "apportiSolari", zo.QHsolWtot, "0.0000000000000000")
            Tag(f, "apportiInterni", zo.QHintTot, "0.0000000000000000")
            Tag(f, "apportiInterniLatenti", zo.vent.QHhumTot, "0.0000000000000000")
            Tag(f, "fabbisogno", zo.QHndFabbTot, "0.0000000000000000")
        End If
        f.WriteLine("</valoriAnnuali>")

    End Sub

#Region "---------- TagRegolazione ----------"
    Private Sub TagRegolazione(ByRef f As StreamWriter, ByRef reg As ClsRegolazione)

        f.WriteLine("<regolazione>")

        ' IDreg is written as an integer, without being remapped.
        Tag(f, "tipoRegolazione", CInt(reg.IDreg))

        ' CarReg is shifted down by one, except for 0. For example, 3 is written as 2, while both
        ' 0 and 1 end up as 0.
        If reg.CarReg = 0 Then
            Tag(f, "caratteristiche", "0")
        Else
            Tag(f, "caratteristiche", reg.CarReg - 1)
        End If

        f.WriteLine("</regolazione>")


    End Sub
#End Region

#Region "---------- TagEmissione ----------"
    ''' <summary>
    ''' Translates the program's emitter code into the emitter code used in the output. The table is
    ''' chosen by service and, for heating, by zone height.
    ''' </summary>
    Private Sub TagEmissione(ByRef f As StreamWriter, ByRef emi As ClsEmissione)

        ' A Byte defaults to 0, so an IDemiss outside the listed cases is written as type 0.
        Dim AppID As Byte

        f.WriteLine("<emissione>")

        ' Service 3 uses the cooling table. Anything else uses one of the two heating tables.
        If emi.Bservizio = 3 Then
            Select Case emi.IDemiss
                Case 1 : AppID = 0 'RadiatoreTradizionaleRaff
                Case 2 : AppID = 7 'VentilConvettoreRaff
                Case 3 : AppID = 1 'SpliSistMultis
                Case 4 : AppID = 8 'TerminaliConvettivi
                Case 5 : AppID = 4 'TravePannFreddo
                Case 6 : AppID = 5 'Ventilazione
            End Select
        Else
            ' The height threshold changes the meaning of the same IDemiss. For example, IDemiss 6
            ' maps to 11 when Alt is below 4, but to 12 when Alt is 4 or more.
            If emi.Alt < 4 Then
                Select Case emi.IDemiss

                    Case 1 : AppID = 0 'Radiatori a Elementi Tradizionale
                    Case 2 : AppID = 0 'Radiatori a Elementi Speciale
                    Case 3 : AppID = 1 'Ventilconvettore
                    Case 4 : AppID = 2 'Sistemi Radianti a Pavimento
                    Case 5 : AppID = 3 'Sistemi Radianti a Parete
                    Case 6 : AppID = 11 'Aerotermo
                    Case 7 : AppID = 7 'Pannelli Radianti a Soffitto
                    Case 8 : AppID = 8 'Termostrisce
                    Case 9 : AppID = 10 'Stufa a Pellet
                    Case 10 : AppID = 6 'Caminetto Tradizionale

                End Select
            Else
                Select Case emi.IDemiss

                    Case 1 : AppID = 0 'Radiatori a Elementi Tradizionale
                    Case 2 : AppID = 0 'Radiatori a Elementi Speciale
                    Case 3 : AppID = 1 'Ventilconvettore
                    Case 4 : AppID = 2 'Radianti a Pavimento
                    Case 5 : AppID = 11 'Aerotermo
                    Case 6 : AppID = 12 'Generatori d’aria calda
                    Case 7 : AppID = 4 'Radianti a Soffitto
                    Case 8 : AppID = 13 'Piastre Radianti
                    Case 9 : AppID = 5 'Radianti a Parete
                    Case 10 : AppID = 6 'Termoarredo
                    Case 11 : AppID = 7 'Bocchette aria calda-fredda /diffusori a soffitto
                    Case 12 : AppID = 8 'Split
                End Select
            End If
        End If

        Tag(f, "tipoEmettitore", CInt(AppID))

        Tag(f, "potenzaTermica", emi.PhiPn, "0.0000000000000000")
        Tag(f, "potenzaElettrica", emi.Waux, "0.0000000000000000")

        f.WriteLine("</emissione>")

    End Sub
#End Region

#Region "---------- TagZoneHeating ----------"
    ''' <summary>
    ''' indZone holds 1-based zone numbers, and one zonaH element is written for each, in list
    ''' order.
    ''' </summary>
    Private Sub TagZoneHeating(ByRef f As StreamWriter, ByRef cert As ClsCertificato)

        f.WriteLine("<zoneHeating>")
        For Each Index As Integer In cert.indZone
            TagZoneH(f, Index)
        Next
        f.WriteLine("</zoneHeating>")

    End Sub
#End Region

#Region "---------- TagZoneH ----------"
    Private Sub TagZoneH(ByRef f As StreamWriter, Index As Integer)

        f.WriteLine("<zonaH>")

        ' The identifier is built from the 1-based number, so zone 1 becomes "zonaH1".
        Dim zo As ClsZona = Prog.edif.zoneH(Index - 1)
        TagIdentificativo(f, "zonaH" & Index, zo.Descr)

        Tag(f, "superficieNetta", zo.AreaN, "0.0000000000000000")
        Tag(f, "volumeNetto", zo.VolN, "0.0000000000000000")
        Tag(f, "altezzaNettaMedia", zo.Alt, "0.0000000000000000")

        ' iE stays 0 unless a heating system serves this zone. The search stops at the first
        ' system with a positive maxImpRisc entry, so only that system's emitter and regulation
        ' are written.
        Dim iE As Integer
        For i As Integer = 1 To Prog.edif.impRisc.Count
            If zo.maxImpRisc(i - 1) > 0 Then
                iE = i
                Exit For
            End If
        Next
        If iE > 0 Then
            ' Emitters and regulations of a system are indexed by zone, using the same 0-based
            ' position as zoneH.
            TagEmissione(f, Prog.edif.impRisc(iE - 1).emiss(Index - 1))
            TagRegolazione(f, Prog.edif.impRisc(iE - 1).regol(Index - 1))
        End If

        ' 0 is passed as the service code.
        TagRisultati(f, 0, Index)

        f.WriteLine("</zonaH>")


    End Sub
#End Region

#Region "---------- TagInfoCalc ----------"
    Private Sub TagInfoCalc(ByRef f As StreamWriter, ByVal bEr As Byte)

        f.WriteLine("<info>")

        Tag(f, "copyright", "FORMATO XML APE2015 STANDARD NAZIONALE - COMPLETO")
        ' bEr equal to 1 selects the first version label. Every other value selects the second.
        If bEr = 1 Then
            Tag(f, "versione", "3.00")
            Tag(f, "dataVersione", "2016-01-27")
        Else
            Tag(f, "versione", "5.00")
            Tag(f, "dataVersione", "2016-12-19")
        End If

        f.WriteLine("</info>")

    End Sub
#End Region

#Region "---------- Q3 ----------"
    Private Sub TagOrizzontale(ByRef f As StreamWriter)

        f.WriteLine("<orizzontale>")

        ' Qsol(12) has slots 0 to 12. Slot 0 is left at 0 and months fill slots 1 to 12, the same
        ' 1-based layout used by the other monthly data.
        Dim Qsol(12) As Double
        For i As Integer = 1 To 12
            ' IrrGiorno slot 0 is used for the horizontal surface. The orientation procedures
            ' below use slots 1 to 8: 1 Sud, 2 SudEst, 3 Est, 4 NordEst, 5 nord, 6 NordOvest, 7
            ' Ovest, 8 SudOvest.
            Qsol(i) = Prog.Clima.Mesi(i).IrrGiorno(0)
        Next

        TagValoriMensili(f, Qsol)

        f.WriteLine("</orizzontale>")

    End Sub

    Private Sub TagNordOvest(ByRef f As StreamWriter)

        f.WriteLine("<NordOvest>")

        Dim Qsol(12) As Double
        For i As Integer = 1 To 12
            Qsol(i) = Prog.Clima.Mesi(i).IrrGiorno(6)
        Next

        TagValoriMensili(f, Qsol)

        f.WriteLine("</NordOvest>")

    End Sub

    Private Sub TagOvest(ByRef f As StreamWriter)

        f.WriteLine("<Ovest>")

        Dim Qsol(12) As Double
        For i As Integer = 1 To 12
            Qsol(i) = Prog.Clima.Mesi(i).IrrGiorno(7)
        Next

        TagValoriMensili(f, Qsol)

        f.WriteLine("</Ovest>")

    End Sub

    Private Sub TagSudOvest(ByRef f As StreamWriter)

        f.WriteLine("<SudOvest>")

        Dim Qsol(12) As Double
        For i As Integer = 1 To 12
            Qsol(i) = Prog.Clima.Mesi(i).IrrGiorno(8)
        Next

        TagValoriMensili(f, Qsol)

        f.WriteLine("</SudOvest>")

    End Sub

    Private Sub TagSudEst(ByRef f As StreamWriter)

        f.WriteLine("<SudEst>")

        Dim Qsol(12) As Double
        For i As Integer = 1 To 12
            Qsol(i) = Prog.Clima.Mesi(i).IrrGiorno(2)
        Next

        TagValoriMensili(f, Qsol)

        f.WriteLine("</SudEst>")

    End Sub

    Private Sub TagSud(ByRef f As StreamWriter)

        f.WriteLine("<Sud>")

        Dim Qsol(12) As Double
        For i As Integer = 1 To 12
            Qsol(i) = Prog.Clima.Mesi(i).IrrGiorno(1)
        Next

        TagValoriMensili(f, Qsol)

        f.WriteLine("</Sud>")

    End Sub

    Private Sub TagEst(ByRef f As StreamWriter)

        f.WriteLine("<Est>")

        Dim Qsol(12) As Double
        For i As Integer = 1 To 12
            Qsol(i) = Prog.Clima.Mesi(i).IrrGiorno(3)
        Next

        TagValoriMensili(f, Qsol)

        f.WriteLine("</Est>")

    End Sub

    Private Sub TagNordEst(ByRef f As StreamWriter)

        f.WriteLine("<nordEst>")

        Dim Qsol(12) As Double
        For i As Integer = 1 To 12
            Qsol(i) = Prog.Clima.Mesi(i).IrrGiorno(4)
        Next

        TagValoriMensili(f, Qsol)

        f.WriteLine("</nordEst>")

    End Sub

    Private Sub TagNord(ByRef f As StreamWriter)

        f.WriteLine("<nord>")

        Dim Qsol(12) As Double
        For i As Integer = 1 To 12
            Qsol(i) = Prog.Clima.Mesi(i).IrrGiorno(5)
        Next

        TagValoriMensili(f, Qsol)

        f.WriteLine("</nord>")


    End Sub

    ''' <summary>
    ''' The write order here sets the element order in the file: the orientations from nord round to
    ''' NordOvest, then the horizontal surface, with Sud last. The element names mix upper and lower
    ''' case exactly as written in each procedure.
    ''' </summary>
    Private Sub TagIrradiazioni(ByRef f As StreamWriter)

        f.WriteLine("<Irradiazioni>")

        TagNord(f)
        TagNordEst(f)
        TagEst(f)
        TagSudEst(f)
        TagSudOvest(f)
        TagOvest(f)
        TagNordOvest(f)
        TagOrizzontale(f)
        TagSud(f)

        f.WriteLine("</Irradiazioni>")


    End Sub

    Private Sub TagUmiditaRelativaMensile(ByRef f As StreamWriter)

        f.WriteLine("<UmiditaRelativaMensile>")

        Dim Urel(12) As Double
        For i As Integer = 1 To 12
            ' Stored humidity is a percentage and is written as a fraction. For example, 65
            ' becomes 0.65.
            Urel(i) = Prog.Clima.Mesi(i).Urel / 100
        Next

        TagValoriMensili(f, Urel)

        f.WriteLine("</UmiditaRelativaMensile>")


    End Sub

    Private Sub TagTemperatureMedieMensili(ByRef f As StreamWriter)


        f.WriteLine("<temperatureMedieMensili>")

        Dim Te(12) As Double
        For i As Integer = 1 To 12
            Te(i) = Prog.Clima.Mesi(i).Te
        Next

        TagValoriMensili(f, Te)

        f.WriteLine("</temperatureMedieMensili>")


    End Sub

    Private Sub TagDatiGenerali(ByRef f As StreamWriter)

        f.WriteLine("<datiGenerali>")

        Tag(f, "tipologiaIntervento", 0)
        Tag(f, "proceduraCalcolo", 0)
        Tag(f, "metodoCalcolo", 0)
        ' bMisInt is inverted: 1 gives 0 and 0 gives 1.
        Dim superficiCalcolo As Integer = 1 - Prog.edif.bMisInt
        Tag(f, "superficiCalcolo", superficiCalcolo)
        Tag(f, "codiceISTAT", Prog.Clima.Istat)
        Tag(f, "regione", Prog.Clima.Regione)
        Tag(f, "comune", Prog.Clima.Comune)
        Tag(f, "indirizzo", Prog.edif.certEdif.datiCert.indirEdif)
        ' The street number is always the fixed text "snc". The floor counts and the first three
        ' codes are also constants, not project data.
        Tag(f, "civico", "snc")

        Tag(f, "nPianiComplessivi", 1)
        Tag(f, "nPianiFTRisc", 0)
        Tag(f, "gradiGiorno", Prog.Clima.GG, "0")
        Tag(f, "zonaClimatica", Prog.Clima.ZC)

        Tag(f, "latitudineGIS", Prog.Clima.Lat, "0.0000000000000000")
        Tag(f, "longitudineGIS", Prog.Clima.Longitudine, "0.0000000000000000")
        Tag(f, "altitudine", Prog.Clima.Alt, "0.0")
        ' The three climate blocks are written in this order, after the location values.
        TagTemperatureMedieMensili(f)

        TagUmiditaRelativaMensile(f)

        TagIrradiazioni(f)

        f.WriteLine("</datiGenerali>")

    End Sub
#End Region

#Region "---------- TagZoneLoc ----------"
    Private Sub TagZoneLoc(ByRef f As StreamWriter)

        f.WriteLine("<zone>")

        f.WriteLine("</zone>")

    End Sub

    Private Sub TagApportiInterni(ByRef f As StreamWriter, ByRef zo As ClsZona)

        f.WriteLine("<apportiInterni>")

        Tag(f, "caricoSensibile", zo.PhiInt, "0.0000000000000000")
        ' The latent load converts vapour production Gwv with hwv and divides by 3600. For
        ' example, a product Gwv*hwv of 7200 gives 2.
        Tag(f, "caricoLatente", zo.vent.Gwv * hwv / 3600, "0.0000000000000000")
        Tag(f, "produzioneVapore", zo.vent.Gwv, "0.0000000000000000")

        f.WriteLine("</apportiInterni>")

    End Sub

    Private Sub TagVentilazione(ByRef f As StreamWriter, ByRef zo As ClsZona)

        f.WriteLine("<ventilazione>")

        ' QveRif is multiplied by 3600 for the flow and also divided by net volume for the air
        ' changes. For example, 0.05 with VolN 300 gives a flow of 180 and 0.6 changes. A VolN of
        ' 0 gives an infinite or NaN Double rather than an exception.
        Tag(f, "ricambiAria", 3600 * zo.vent.QveRif / zo.VolN, "0.0000000000000000")
        Tag(f, "portataAria", 3600 * zo.vent.QveRif, "0.0000000000000000")

        f.WriteLine("</ventilazione>")

    End Sub

    Private Sub TagConfineInterno(ByRef f As StreamWriter, ByRef zo As ClsZona)

        f.WriteLine("<confineInterno>")

        For Each oStr As ClsStrutt In zo.divInt
            For Each par As ClsPareteLeto In oStr.pareti
                ' The nine orientation slots 0 to 8 are scanned, and only those with positive area
                ' produce a surface. The boundary code 4 marks internal partitions, whereas ground
                ' surfaces use 3.
                For k As Integer = 0 To 8
                    If par.AreeOrient(k) > 0 Then
                        TagSuperficieOpaca(f, par, k, 4, "")
                    End If
                Next
            Next
            For Each giunto As ClsGiunto In oStr.ponti
                TagPonteTermico(f, giunto, "")
            Next
        Next

        f.WriteLine("</confineInterno>")


    End Sub

    Private Sub TagConfineTerreno(ByRef f As StreamWriter, ByRef zo As ClsZona)

        f.WriteLine("<confineTerreno>")
        ' When BsemplTerr is 1, ground and crawl-space walls come from struttTerr and struttVesp.
        ' Otherwise they come from the detailed controterra elements. Both paths write surfaces
        ' first and thermal bridges afterwards.
        If zo.BsemplTerr = 1 Then
            For Each par As ClsPareteLeto In zo.struttTerr.pareti
                For k As Integer = 0 To 8
                    If par.AreeOrient(k) > 0 Then
                        TagSuperficieOpaca(f, par, k, 3, "")

                        ' supOp and UmOp are not local. They collect area and U times area across
                        ' calls, so whatever reads them later gets sums over all surfaces emitted
                        ' since they were last reset.
                        supOp += par.AreeOrient(k)
                        UmOp += par.U * par.AreeOrient(k)
                    End If
                Next
            Next
            For Each par As ClsPareteLeto In zo.struttVesp.pareti
                For k As Integer = 0 To 8
                    If par.AreeOrient(k) > 0 Then
                        TagSuperficieOpaca(f, par, k, 3, "")

                        supOp += par.AreeOrient(k)
                        UmOp += par.U * par.AreeOrient(k)
                    End If
                Next
            Next

            For Each giunto As ClsGiunto In zo.struttTerr.ponti
                TagPonteTermico(f, giunto, "")
            Next

            For Each giunto As ClsGiunto In zo.struttVesp.ponti
                TagPonteTermico(f, giunto, "")
            Next
        Else
            For Each terra As ClsTerra In zo.controterra

                ' Bvesp 0 means a floor on the ground, written from Pavimento. Otherwise the
                ' suspended floor PavSosp supplies U while the area still comes from Pavimento.
                If terra.Bvesp = 0 Then
                    If terra.Pavimento.U > 0 Then
                        Dim par As New ClsPareteLeto(Prog.Clima, terra.Pavimento)
                        TagSuperficieOpaca(f, par, 0, 3, "")
                    End If

                    ' Area is added even when U is 0 and no surface was written, so the totals can
                    ' include elements absent from the XML.
                    supOp += terra.Pavimento.Area
                    UmOp += terra.Pavimento.U * terra.Pavimento.Area
                Else
                    If terra.PavSosp.U > 0 Then
                        Dim par As New ClsPareteLeto(Prog.Clima, terra.PavSosp)
                        TagSuperficieOpaca(f, par, 0, 3, "")
                    End If

                    supOp += terra.Pavimento.Area
                    UmOp += terra.PavSosp.U * terra.Pavimento.Area
                End If

                ' Walls are written with orientation slot 1, floors with slot 0. Wall area is P
                ' times Z, so P 10 and Z 2 add 20 to supOp.
                For Each mu As ClsElemTerra In terra.Muri
                    If mu.U > 0 Then
                        Dim par As New ClsPareteLeto(Prog.Clima, mu)
                        TagSuperficieOpaca(f, par, 1, 3, "")
                    End If
                    supOp += mu.P * mu.Z
                    UmOp += mu.U * mu.P * mu.Z
                Next
            Next

            ' Bridges are written in a separate pass after every floor and wall, so all ground
            ' surfaces precede all bridges.
            For Each terra As ClsTerra In zo.controterra
                For Each giunto As ClsGiunto In terra.ponti
                    TagPonteTermico(f, giunto, "")
                Next
            Next
        End If

        f.WriteLine("</confineTerreno>")


    End Sub

    Private Sub TagConfineAmbienteClimatizzato(ByRef f As StreamWriter, ByRef zo As ClsZona)

        f.WriteLine("<confineAmbienteClimatizzato>")


        f.WriteLine("</confineAmbienteClimatizzato>")


    End Sub

#End Region

End Module
