' These loaders rebuild parts of the building model held in edif from an open project database:
' report data, lighting rooms, ventilation sub-zones, zone ventilation, fans, zone loads and zone
' graphics. Lighting, ventilation and fan loaders come in a SQLite and an OleDb overload that read
' the same tables. In SQLite the row objects fetch their own data through the connection, while in
' OleDb they read from the current reader row. Zone IDs in the tables are 1-based and run through
' zoneH first, then zoneU. Most loaders clear the target lists, fill them, then run the zone
' calculations that depend on the loaded data.
Imports DocumentFormat.OpenXml.Office2010.PowerPoint
Imports torvemex.base
Imports MigraDoc.DocumentObjectModel.Styles
Imports System.Data.OleDb
Imports Leto.frmCambiaSistemaMisure
Imports System.Data.SQLite
Imports CoolProp
Imports torvemex.base.ClsUnit
Imports System.Windows.Forms.DataVisualization.Charting
Imports DocumentFormat.OpenXml.Drawing
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Drawing.Diagrams
Imports DocumentFormat.OpenXml.InkML
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports System.Net.WebRequestMethods
Imports System.Drawing.Design
Imports DocumentFormat.OpenXml.Drawing.Charts
Imports Newtonsoft.Json
Imports System.Net.NetworkInformation

Partial Public Class ClsProgLeto
    Inherits ClsProg


    ''' <summary>
    ''' Copies the single report record from table datiRelDM into edif.certEdif.datiRel, one column
    ''' per property.
    ''' </summary>
    Private Sub ApriDatiRelDM(cnn As SQLiteConnection)
        Dim cmd As SQLiteCommand, rec As SQLiteDataReader
        cmd = New SQLiteCommand("SELECT * FROM datiRelDM", cnn)
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception
            ' A failed query, such as a missing table, leaves datiRel as it was.
            Exit Sub
        End Try
        If rec.HasRows Then
            ' Only the first row is read; any further rows are ignored.
            rec.Read()
            With edif.certEdif.datiRel
                ' Text columns go through ToString so a null becomes an empty string; flag and
                ' count columns such as bPubbl are converted implicitly, so a null there raises an
                ' exception that is not caught here.
                .tipoOpere = rec("tipoOpere").ToString
                .bPubbl = rec("bPubbl")
                .bUsoPubbl = rec("bUsoPubbl")
                .unitaimmobiliari = rec("unitaimmobiliari").ToString
                .permN(1) = rec("permN1").ToString
                .permData(1) = rec("permData1").ToString
                .permN(2) = rec("permN2").ToString
                .permData(2) = rec("permData2").ToString
                .permN(3) = rec("permN3").ToString
                .permData(3) = rec("permData3").ToString
                .sitoMappale = rec("sitoMappale").ToString
                .sitoSezione = rec("sitoSezione").ToString
                .sitoFoglio = rec("sitoFoglio").ToString
                .sitoParticella = rec("sitoParticella").ToString
                .sitoSubalterni = rec("sitoSubalterni").ToString
                .comm = rec("comm").ToString
                .progtxt = rec("prog").ToString
                .dir = rec("dir").ToString
                .progillum = rec("progillum").ToString
                .dirillum = rec("dirillum").ToString
                .tecnicoAttestato = rec("tecnicoAttestato").ToString
                .bRiflSolare = rec("bRiflSolare")
                .RiflettanzaDescr = rec("RiflettenzaDescr").ToString
                .RiflSolarePiana = rec("RiflSolarePiana").ToString
                .RiflSolareFalda = rec("RiflSolareFalda").ToString
                .bClimPassiva = rec("bClimPassiva")
                .ClimPassivaNO = rec("ClimPassivaNO").ToString
                .bCompensaz = rec("bCompensaz")
                .NoRegolazClimatica = rec("NoRegolazClimatica").ToString
                .bTeleriscaldamento = rec("bTeleriscaldamento")
                .motivTeleRisc = rec("motivTeleRisc").ToString
                .classeBacs = rec("classeBacs").ToString
                .bMisuratoriEnergia = rec("bMisuratoriEnergia")
                .MisuratoriEnergiaDescr = rec("MisuratoriEnergiaDescr").ToString
                .bContabCal = rec("bContabCal")
                .bContabFre = rec("bContabFre")
                .bContabACS = rec("bContabACS")
                .contabNO = rec("contabNO").ToString
                .DescrImpiantiRinnovabili = rec("DescrImpiantiRinnovabili").ToString
                .bRegolazAutom = rec("bRegolazAutom")
                .ValutazioneVetrate = rec("ValutazioneVetrate").ToString
                .letteraC = rec("letteraC").ToString
                .bValvole = rec("bValvole")
                .descrValvole = rec("descrValvole").ToString
                .bCondizChimico = rec("bCondizChimico")
                .durezza = rec("durezza")
                .bFiltroSicurezza = rec("bFiltroSicurezza")
                .bContatoreAcqua = rec("bContatoreAcqua")
                .bContatoreVolume = rec("bContatoreVolume")
                .ConduzInvernale = rec("ConduzInvernale").ToString
                .ConduzEstiva = rec("ConduzEstiva").ToString
                .GestioneTermico = rec("GestioneTermico").ToString
                .RegolazCentrale = rec("RegolazCentrale").ToString
                .centralina = rec("centralina").ToString
                .RegolClimat = rec("RegolClimat").ToString
                .nAppReg = rec("nAppReg").ToString
                .nAppContab = rec("nAppContab").ToString
                .nAppErog = rec("nAppErog").ToString
                .trattamentoAcqua = rec("trattamentoAcqua").ToString
                .SpecificheIsolamento = rec("SpecificheIsolamento").ToString
                .descrFotovoltaici = rec("descrFotovoltaici").ToString
                .descrSolTermico = rec("descrSolTermico").ToString
                .descrIlluminaz = rec("descrIlluminaz").ToString
                .descrAltriImpianti = rec("descrAltriImpianti").ToString
                .minAscensori = rec("minAscensori").ToString
                .TipoInstallST = rec("TipoInstallST").ToString
                .TipoSupportoST = rec("TipoSupportoST").ToString
                .ImpiantoIntegrazione = rec("ImpiantoIntegrazione").ToString
                .ConnessFV = rec("ConnessFV").ToString
                .TipoInstallFV = rec("TipoInstallFV").ToString
                .TipoSupportoFV = rec("TipoSupportoFV").ToString
                .bReqMin = rec("bReqMin")
                .bDiagEn = rec("bDiagEn")
                .DiagEn = rec("DiagEn").ToString
                .bRegComAcs = rec("bRegComAcs")
                .bRegComIll = rec("bRegComIll")
                .bRegComVent = rec("bRegComVent")
                .ObblighiNorma = rec("ObblighiNorma").ToString
                .nrPiante = rec("nrPiante")
                .nrProsp = rec("nrProsp")
                .nrGraf = rec("nrGraf")
                .nrSchemi = rec("nrSchemi")
                .nrTabOpa = rec("nrTabOpa")
                .nrTabFin = rec("nrTabFin")
                .nrSchede = rec("nrSchede")
                .AltriAll = rec("altriAll").ToString
                .dichNome = rec("dichNome").ToString
                .dichAlbo = rec("dichAlbo").ToString
                .dichIscr = rec("dichIscr").ToString
            End With

        End If
        rec.Close()

    End Sub
    ''' <summary>
    ''' Loads lighting rooms for every zone, links lighting zones to heated zones, then recomputes
    ''' lighting quantities; the steps must run in this order because the calculations read the
    ''' rooms and links.
    ''' </summary>
    Private Sub ApriIllum(cnn As SQLiteConnection)

        ' The heated and other zones' room lists are emptied so that reloaded rooms replace the
        ' old ones instead of adding to them.
        For Each zona As ClsZona In edif.zoneH
            zona.illum.locali.Clear()
        Next
        For Each zona As ClsZona In edif.zoneU
            zona.illum.locali.Clear()
        Next
        ' Sorting by IDzona then IDloc adds the rooms of each zone in their stored order.
        Dim cmd As New SQLiteCommand("SELECT * FROM locIllum ORDER BY IDzona,IDloc", cnn)
        Dim rec As SQLiteDataReader = Nothing, n As Integer, nz As Integer, z As ClsZona, lIll As ClsLocIllum, ex As Exception
        Try
            rec = cmd.ExecuteReader
            n = 0
            While rec.Read
                n += 1
                nz = rec("IDzona")
                ' IDs above the heated count point into zoneU: with 3 heated zones, IDzona 5 gives
                ' zoneU(5 - 3 - 1) = zoneU(1), the second other zone.
                If nz > edif.zoneH.Count Then
                    z = edif.zoneU(nz - edif.zoneH.Count - 1)
                Else
                    z = edif.zoneH(nz - 1)
                End If
                ' The room is built with the destination of use of the zone it belongs to.
                lIll = New ClsLocIllum(z.DestUso)
                lIll.descr = rec("descr").ToString
                lIll.area = rec("area")
                lIll.Pn = rec("Pn")
                lIll.SubDest = rec("subDest")
                lIll.Bcentr = rec("bCentr")
                lIll.IndControlPres = rec("indControlPres")
                lIll.IndD = rec("indD")
                lIll.IndLux = rec("indLux")
                lIll.Bautom = rec("bAutom")
                Try
                    ' Anno is stored per zone, so the last room row of a zone sets it; a missing
                    ' or unreadable anno column keeps the previous value without stopping the
                    ' load.
                    z.illum.Anno = rec("anno")
                Catch ex1 As Exception
                End Try

                z.illum.locali.Add(lIll)
            End While
            rec.Close()
            ' Each pZoneIllum row marks that a zone in zoneU is served by a heated zone, both
            ' given as 1-based indices.
            cmd.CommandText = "SELECT * FROM pZoneIllum ORDER BY indZonaU,indZonaH"
            rec = cmd.ExecuteReader
            While rec.Read
                z = edif.zoneU(rec("indZonaU") - 1)
                z.illum.pZonaH(rec("indZonaH") - 1) = 1
            End While
            rec.Close()
            For i As Integer = 1 To edif.zoneU.Count
                ' CalcPillZonaU takes the 1-based position of the zone in zoneU.
                edif.CalcPillZonaU(i)
            Next
            For Each z In edif.zoneH
                ' Run after the links are set, so each heated zone's lighting quantity reflects
                ' the rooms and links just loaded.
                z.illum.CalcQ()
            Next

        Catch ex1 As Exception
            ' Any error stops the whole load, including the recalculation, and only closes the
            ' reader if it is still open.
            If rec IsNot Nothing AndAlso Not rec.IsClosed Then rec.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Same steps as the SQLite overload, but each room reads its own columns from the current row
    ''' and the progress bar advances per room.
    ''' </summary>
    Private Sub ApriIllum(cnn As OleDbConnection)

        For Each zona As ClsZona In edif.zoneH
            zona.illum.locali.Clear()
        Next

        For Each zona As ClsZona In edif.zoneU
            zona.illum.locali.Clear()
        Next

        Dim cmd As New OleDbCommand("SELECT * FROM locIllum ORDER BY IDzona,IDloc", cnn)
        Dim rec As OleDbDataReader = Nothing, nz As Integer, z As ClsZona, IDLoc As Integer, lIll As ClsLocIllum, ex As Exception
        Try
            rec = cmd.ExecuteReader

            While rec.Read
                nz = rec("IDzona")
                IDLoc = rec("IDloc")

                If nz > edif.zoneH.Count Then
                    z = edif.zoneU(nz - edif.zoneH.Count - 1)
                Else
                    z = edif.zoneH(nz - 1)
                End If

                lIll = New ClsLocIllum(z.DestUso)
                lIll.Apri(rec)
                ' Unlike the SQLite overload, anno is read without a guard, so a missing column
                ' ends the load through the outer Catch.
                z.illum.Anno = rec("anno")
                z.illum.locali.Add(lIll)
                Try
                    ' Increment errors, such as exceeding the bar's maximum, are ignored so they
                    ' cannot stop the load.
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex
                End Try
                ' Lets the window repaint and show progress during a long read.
                Application.DoEvents()

            End While
            rec.Close()

            'Collega zone Illuminate a zone termiche
            cmd.CommandText = "SELECT * FROM pZoneIllum ORDER BY indZonaU,indZonaH"
            rec = cmd.ExecuteReader
            While rec.Read
                z = edif.zoneU(rec("indZonaU") - 1)
                z.illum.pZonaH(rec("indZonaH") - 1) = 1
            End While
            rec.Close()
            For i As Integer = 1 To edif.zoneU.Count
                edif.CalcPillZonaU(i)
            Next
            For Each z In edif.zoneH
                z.illum.CalcQ()
            Next
        Catch ex1 As Exception
            If rec IsNot Nothing AndAlso Not rec.IsClosed Then rec.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads ventilation sub-zones of heated zones, adds default sub-zones where needed, then loads
    ''' per-zone ventilation and the fans.
    ''' </summary>
    Private Sub ApriVent(cnn As SQLiteConnection)
        Dim z As ClsZona
        For Each z In edif.zoneH
            z.vent.subZone.Clear()
        Next
        Dim cmd As New SQLiteCommand("SELECT * FROM subZone ORDER BY IDzona", cnn)
        Dim rec As SQLiteDataReader = Nothing
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception

        End Try

        ' rec stays Nothing when the subZone query fails, and the sub-zone step is skipped.
        If rec IsNot Nothing Then
            While rec.Read
                Dim nz = CInt(rec("IDzona"))
                Dim idSz = CInt(rec("ID"))
                ' Sub-zone rows only refer to heated zones, so IDzona is used directly as a
                ' 1-based index into zoneH.
                z = edif.zoneH(nz - 1)
                Dim sz = New ClsSubZona(z.DestUso)
                ' The sub-zone fetches its own data through the connection using the zone number
                ' and its row ID.
                sz.Apri(cnn, nz, idSz)
                z.vent.subZone.Add(sz)

            End While
            rec.Close()
        End If
        'calcolo subzone assenti
        For Each z In edif.zoneH
            ' A services or other-use zone with no stored sub-zone gets one covering the zone's
            ' whole net area and volume, so CalcQveRif has something to work on.
            If z.DestUso = E_Uso.Servizi Or z.DestUso = E_Uso.AltriUsi Then
                If z.vent.subZone.Count = 0 Then
                    Dim sz = New ClsSubZona(z.DestUso)
                    sz.Area = z.AreaN
                    sz.Vol = z.VolN
                    z.vent.subZone.Add(sz)
                End If
            End If
            z.vent.CalcQveRif()
        Next

        cmd.CommandText = "SELECT * FROM vent ORDER BY IDzona"
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception

        End Try

        If rec IsNot Nothing Then
            ' If the vent query fails, rec still holds the closed subZone reader; the IsClosed
            ' test stops it being read again.
            If Not rec.IsClosed Then
                While rec.Read
                    Dim nz = CInt(rec("IDzona"))
                    ' The last argument tells Apri which zone list the zone comes from: 0 for
                    ' heated zones, 1 for the others.
                    If nz <= edif.zoneH.Count Then
                        z = edif.zoneH(nz - 1)
                        z.vent.Apri(cnn, nz, 0)
                    Else
                        z = edif.zoneU(nz - edif.zoneH.Count - 1)
                        z.vent.Apri(cnn, nz, 1)
                    End If
                    ' Heat transfer by ventilation is recomputed right after each zone's data is
                    ' loaded.
                    z.CalcHV()

                End While
            End If
            rec.Close()
        End If


        ' Fans are loaded last, after all zone ventilation.
        ApriVentilatori(cnn)


    End Sub
    ''' <summary>
    ''' Rebuilds edif.ventilatori from table ventilatori in IDvent order.
    ''' </summary>
    Private Sub ApriVentilatori(cnn As SQLiteConnection)
        edif.ventilatori.Clear()
        Dim cmd As New SQLiteCommand("", cnn)
        Dim rec As SQLiteDataReader = Nothing
        cmd.CommandText = "SELECT * FROM ventilatori ORDER BY IDvent"
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception

        End Try
        Dim vent As ClsVentilatore
        If rec IsNot Nothing Then
            If Not rec.IsClosed Then
                Dim n = 0
                While rec.Read()
                    n += 1
                    vent = New ClsVentilatore
                    ' The fan loads itself by its row position n, counting from 1, not by the
                    ' IDvent value in the row.
                    vent.Apri(cnn, n)
                    Try
                        edif.ventilatori.Add(vent)
                    Catch ex As Exception
                    End Try

                End While
            End If

            rec.Close()
        End If
    End Sub
    ''' <summary>
    ''' OleDb counterpart: sub-zones and zone ventilation read from the current row, monthly supply
    ''' temperatures come from ventMese, and every zone is recomputed at the end.
    ''' </summary>
    Private Sub ApriVent(cnn As OleDbConnection)
        Dim z As ClsZona
        For Each z In edif.zoneH
            z.vent.subZone.Clear()
        Next

        Dim cmd As New OleDbCommand("SELECT * FROM subZone ORDER BY IDzona", cnn)
        Dim rec As OleDbDataReader = Nothing
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception

        End Try

        If rec IsNot Nothing Then
            While rec.Read
                Dim nz = CInt(rec("IDzona"))
                Dim IDSZ = CInt(rec("ID"))
                z = edif.zoneH(nz - 1)
                Dim sz = New ClsSubZona(z.DestUso)
                ' The sub-zone reads its fields from the current row; the ID column is read but
                ' not passed on.
                sz.Apri(rec)
                z.vent.subZone.Add(sz)
            End While
            rec.Close()
        End If
        'calcolo subzone assenti

        For Each z In edif.zoneH
            If z.DestUso = E_Uso.Servizi Or z.DestUso = E_Uso.AltriUsi Then
                ' Same default sub-zone rule as the SQLite overload.
                If Not z.vent.subZone.Any Then
                    Dim sz = New ClsSubZona(z.DestUso)
                    sz.Area = z.AreaN
                    sz.Vol = z.VolN
                    z.vent.subZone.Add(sz)
                End If
            End If
            z.vent.CalcQveRif()
        Next
        cmd.CommandText = "SELECT * FROM vent ORDER BY IDzona"
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception

        End Try

        If rec IsNot Nothing Then
            If Not rec.IsClosed Then
                While rec.Read
                    Dim nz = CInt(rec("IDzona"))
                    If nz <= edif.zoneH.Count Then
                        z = edif.zoneH(nz - 1)
                        ' 0 marks a heated zone and 1 a zone from zoneU, as in the SQLite
                        ' overload.
                        z.vent.Apri(rec, 0)

                    Else
                        z = edif.zoneU(nz - edif.zoneH.Count - 1)
                        z.vent.Apri(rec, 1)
                    End If


                End While
            End If
            rec.Close()
        End If

        Try
            ' Monthly supply temperatures; a missing table or bad value ends this step silently
            ' and the recalculation below still runs.
            cmd.CommandText = "SELECT * FROM ventMese ORDER BY IDzona, mese"
            rec = cmd.ExecuteReader
            While rec.Read
                Dim nz = CInt(rec("IDzona"))
                If nz <= edif.zoneH.Count Then
                    z = edif.zoneH(nz - 1)
                    ' Rows for zones beyond zoneH are skipped; the value goes to the month given
                    ' by mese through the vent object's default indexed property.
                    z.vent(rec("mese")) = rec("thetaSup")
                End If
            End While
            rec.Close()
        Catch ex As Exception
        End Try

        ' Recalculated only now, after sub-zones, ventilation data and monthly temperatures are
        ' all loaded, for both zone lists.
        For Each z In edif.zoneH
            z.vent.CalcQveRif()
            z.CalcHV()
        Next

        For Each z In edif.zoneU
            z.vent.CalcQveRif()
            z.CalcHV()
        Next


    End Sub
    ''' <summary>
    ''' Rebuilds the fan list from the current rows, then fills each fan's monthly values from
    ''' ventilatoriMese.
    ''' </summary>
    Private Sub ApriVentilatori(cnn As OleDbConnection)
        edif.ventilatori.Clear()
        Dim cmd As New OleDbCommand("", cnn)
        Dim rec As OleDbDataReader = Nothing
        cmd.CommandText = "SELECT * FROM ventilatori ORDER BY IDvent"
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception

        End Try
        Dim vent As ClsVentilatore, ventMese As ClsVentilatore
        If rec IsNot Nothing Then
            If Not rec.IsClosed Then
                Dim n = 0
                While rec.Read()
                    n += 1
                    vent = New ClsVentilatore
                    vent.Apri(rec)
                    Try
                        edif.ventilatori.Add(vent)
                    Catch ex As Exception
                    End Try
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                    End Try
                    Application.DoEvents()

                End While
            End If

            rec.Close()
        End If
        cmd.CommandText = "SELECT * FROM ventilatoriMese ORDER BY IDvent, mese"
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception

        End Try
        ' If the monthly query fails, rec is still the closed fan reader, so the IsClosed test
        ' skips this step.
        If rec IsNot Nothing Then
            If Not rec.IsClosed Then
                While rec.Read
                    ' IDvent is taken as the 1-based position in ventilatori, so fan IDs must
                    ' match the load order above.
                    ventMese = edif.ventilatori(rec("IDvent") - 1)
                    ventMese.Qve(rec("mese")) = rec("qve")
                    Try
                        ' A missing or unreadable frazPot column leaves that month's power
                        ' fraction unchanged.
                        ventMese.FrazPotenze(rec("mese")) = rec("frazPot")
                    Catch ex As Exception
                    End Try

                    ' The monthly electrical power goes in through the fan's default indexed
                    ' property, keyed by month.
                    ventMese(rec("mese")) = rec("Wel")


                End While


            End If

            rec.Close()

        End If
    End Sub
    ''' <summary>
    ''' Loads each zone load record, then its list of transferred air flows with their temperatures.
    ''' </summary>
    Private Sub ApriCarichi(cnn As OleDbConnection)
        Dim cmd As New OleDbCommand("SELECT * FROM carichi ORDER BY ID", cnn)
        Dim rec As OleDbDataReader
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception

            ' If the carichi query fails, neither table is loaded.
            Exit Sub
        End Try

        If rec IsNot Nothing Then
            While rec.Read
                Dim n As Integer
                n = rec("ID")

                ' ID is the 1-based position in CarichiZo, and the entry reads its fields from the
                ' current row.
                edif.CarichiZo(n - 1).Apri(rec)
            End While
        End If
        rec.Close()
        cmd.CommandText = "SELECT * FROM qvTransf ORDER BY ID,nr"

        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception
            ' If only qvTransf fails, the load records already read stay in place.
            Exit Sub
        End Try

        While rec.Read
            Dim n As Integer
            n = rec("ID")
            ' Each row appends a {qv, theta} pair; sorting by ID then nr keeps each zone's pairs
            ' in nr order.
            edif.CarichiZo(n - 1).QvTransfer.Add({rec("qv"), rec("theta")})
        End While
        rec.Close()


    End Sub

    ''' <summary>
    ''' Loads the stored graphic data of every zone that has rows in grafStrutt.
    ''' </summary>
    Private Sub ApriZoneGraf(cnn As OleDbConnection)
        Dim cmdZ = New OleDbCommand("SELECT DISTINCT IDzona FROM grafStrutt", cnn)
        Dim recz As OleDbDataReader, n As Integer, z As ClsZona
        ' No error handling here: a failed query or an out-of-range zone ID reaches the caller.
        recz = cmdZ.ExecuteReader()
        Dim zG As ClsZonaGraf
        While recz.Read()
            n = recz("IDzona")
            If n <= edif.zoneH.Count Then
                zG = edif.zoneH(n - 1).Graf
            Else
                zG = edif.zoneU(n - edif.zoneH.Count - 1).Graf
            End If
            ' The zone's graphic object runs its own query for zone number n on the same
            ' connection.
            zG.Apri(cnn, n)
        End While
        recz.Close()

    End Sub

End Class
