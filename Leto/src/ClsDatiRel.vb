' Holds one report's data as public fields, saves it to the datiRel table through OleDb and loads
' it back from either an OleDb or a SQLite connection. Salva deletes the row for the given ID,
' creating the table if that delete throws, then inserts a base row and fills the other columns
' through a chain of UPDATEs keyed on the same ID. Both public Apri overloads open a reader and
' pass its first row to the private Apri(IDataReader). The private Apri reads columns in three
' stages, so a column missing from an older table stops only the rest of its own stage. Every text
' value goes through Apo2 before it is placed between single quotes in the SQL, and the Double
' goes through VirgPunto.
Imports System.Data.SQLite
Imports System.Data.OleDb

Imports torvemex.base

''' <summary>
''' Callers read and write the public fields directly. Text fields start as empty strings and Byte
''' flags and counts start at 0, which matches the DEFAULT 0 of the Byte columns that CreaTabella
''' declares.
''' </summary>
Public Class ClsDatiRel
    Public tipoOpere As String = ""
    ''' <summary>
    ''' Loaded only when the source row has a sito column. Salva never writes it and CreaTabella
    ''' declares no such column, so it does not survive a save and reload through a table that
    ''' CreaTabella made.
    ''' </summary>
    Public sito As String = ""

    Public sitoMappale As String = ""
    Public sitoSezione As String = ""
    Public sitoFoglio As String = ""
    Public sitoParticella As String = ""
    Public sitoSubalterni As String = ""
    ''' <summary>
    ''' Bound 3 gives indices 0 to 3. Only 1 to 3 map to the columns permN1 to permN3, so index 0
    ''' stays Nothing.
    ''' </summary>
    Public permN(3) As String
    Public permData(3) As String
    Public concEdil As String = ""
    Public unitaimmobiliari As String = ""
    Public comm As String = ""
    Public progtxt As String = ""
    Public dir As String = ""
    ''' <summary>
    ''' Byte flags are placed in the SQL as bare numbers. On load they are converted implicitly from
    ''' the column value, so a DBNull or a value above 255 throws there.
    ''' </summary>
    Public bPubbl As Byte
    Public bUsoPubbl As Byte

    Public progillum As String = ""
    Public dirillum As String = ""
    Public tecnicoAttestato As String = ""

    Public bContabCal As Byte
    Public bContabFre As Byte
    Public bContabACS As Byte
    Public contabNO As String = ""

    Public bTeleriscaldamento As Byte
    Public motivTeleRisc As String = ""
    Public classeBacs As String = ""

    Public bRiflSolare As Byte
    Public RiflettanzaDescr As String = ""
    Public RiflSolarePiana As String = ""
    Public RiflSolareFalda As String = ""

    Public bClimPassiva As Byte
    Public ClimPassivaNO As String = ""

    Public bMisuratoriEnergia As Byte
    Public MisuratoriEnergiaDescr As String = ""
    Public SuperficieEdificio As String = ""
    Public PotenzaElettrica As String = ""

    Public DescrImpiantiRinnovabili As String = ""

    Public bRegolazAutom As Byte
    Public bCompensaz As Byte
    Public bValvole As Byte
    Public NoRegolazClimatica As String = ""
    Public descrValvole As String = ""

    Public ValutazioneVetrate As String = ""
    Public letteraC As String = ""

    Public bCondizChimico As Byte
    Public bFiltroSicurezza As Byte

    'sistema edificio-impianto
    Public tipologia As String = ""

    'Impianto centralizzato
    Public sistGenerazione As String = ""
    Public sistTermoregolazione As String = ""
    Public sistContabilizzaz As String = ""

    Public sistDistr As String = ""
    Public sistVentilaz As String = ""
    Public sistAccumulo As String = ""
    Public sistSanitaria As String = ""
    ''' <summary>
    ''' Double.ToString depends on the current culture. Salva passes that text through VirgPunto and
    ''' places it unquoted in its UPDATE.
    ''' </summary>
    Public durezza As Double
    Public bContatoreAcqua As Byte
    Public bContatoreVolume As Byte

    Public termovettore As String = ""
    Public valNominale As String = ""
    Public eta100 As String = ""
    Public eta30 As String = ""
    Public combust As String = ""

    Public ConduzInvernale As String = ""
    Public ConduzEstiva As String = ""
    Public GestioneTermico As String = ""
    Public RegolazCentrale As String = ""
    Public RegolClimat As String = ""
    Public nAppReg As String = ""
    Public bContinua As Byte
    Public sistTelegestione As String = ""
    Public centralina As String = ""
    Public descrCentr As String = ""
    Public nLivelliCentr As String = ""
    Public organi As String = ""
    Public descrOrg As String = ""
    Public nAppZona As String = ""
    Public descrZona As String = ""
    Public nLivelliZona As String = ""
    Public nAppAmbiente As String = ""
    Public descrAmbiente As String = ""

    'Impianti elettrici
    Public DimCaratt As String = ""
    Public SpecificheIsolamento As String = ""

    Public descrFotovoltaici As String = ""
    Public descrSolTermico As String = ""
    Public descrIlluminaz As String = ""
    Public descrAltriImpianti As String = ""
    Public minAscensori As String = ""

    Public TipoInstallST As String = ""
    Public TipoSupportoST As String = ""
    Public ImpiantoIntegrazione As String = ""
    Public ConnessFV As String = ""
    Public TipoInstallFV As String = ""
    Public TipoSupportoFV As String = ""

    'requisiti
    Public ObblighiNorma As String = ""
    Public AltriAll As String = ""

    Public bValvoleTermostatiche As Byte

    Public carprinc As String = ""

    Public bReqMin As Byte
    Public bDiagEn As Byte
    Public DiagEn As String = ""

    Public bRegComAcs As Byte
    Public bRegComIll As Byte
    Public bRegComVent As Byte

    Public bPiante As Byte
    Public bProsp As Byte
    Public bGraf As Byte

    Public nAppContab As String = ""
    Public descrContab As String = ""

    Public nAppErog As String = ""
    Public tipoTerminali As String = ""
    Public potNominale As String = ""
    Public norma As String = ""
    Public descrCondotti As String = ""

    Public trattamentoAcqua As String = ""
    Public tipoIsolante As String = ""
    Public conduttIsol As String = ""
    Public spessIsol As String = ""
    Public pompaPortata As String = ""
    Public pompaPreval As String = ""
    Public pompaVeloc As String = ""
    Public pompaPress As String = ""
    Public pompaElettr As String = ""
    Public schemiTermici As String = ""
    Public deroghe As String = ""
    Public rinnovabili As String = ""
    ''' <summary>
    ''' These counts are limited to 0 to 255 by the Byte type. The first stage of the private Apri
    ''' reads them outside any Try, so a null or an out-of-range value there propagates out of Apri.
    ''' </summary>
    Public nrPiante As Byte
    Public nrProsp As Byte
    Public nrGraf As Byte
    Public nrSchemi As Byte
    Public nrTabOpa As Byte
    Public nrTabFin As Byte
    Public nrSchede As Byte

    ''' <summary>
    ''' dichNome and dichAlbo are saved under their own names. The second load stage overwrites them
    ''' from columns named nome and ordine when those columns exist.
    ''' </summary>
    Public dichNome As String = ""
    Public dichAlbo As String = ""
    Public dichIscr As String = ""


    ''' <summary>
    ''' Fills indices 1 to 3 so that Salva finds strings to pass to Apo2 even if the caller never
    ''' sets the permit fields.
    ''' </summary>
    Public Sub New()
        For a = 1 To 3
            permN(a) = ""
            permData(a) = ""
        Next
    End Sub

    ''' <summary>
    ''' Expects cnn to be open. The INSERT must run before the UPDATEs, because each UPDATE matches
    ''' WHERE ID and has no effect without that row. An exception from any statement after the
    ''' DELETE propagates out, and the row is left holding only the columns written so far;
    ''' unwritten TEXT columns stay null.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        ' Removing any existing row first means that saving the same ID twice replaces the row
        ' instead of adding a second one. CreaTabella puts no key on ID, so this DELETE is what
        ' keeps one row per ID.
        Dim cmd As New OleDbCommand("DELETE FROM datiRel WHERE ID=" & ID, cnn)
        ' Any exception from the DELETE, not only a missing table, leads to CreaTabella. If the
        ' table already exists, CreaTabella's CREATE fails silently and the INSERT runs anyway.
        Try : cmd.ExecuteNonQuery() : Catch ex As Exception : CreaTabella(cnn) : End Try

        ' Text values are quoted and Byte values are not. For example, ID 7 with bPubbl 1 produces
        ' VALUES (7,'...',1,...).
        cmd.CommandText = "INSERT INTO datiRel (ID,tipoOpere,bPubbl,bUsoPubbl,unitaimmobiliari) VALUES (" & ID & ",'" & Apo2(tipoOpere) & "'," & bPubbl & "," & bUsoPubbl & ",'" & Apo2(unitaimmobiliari) & "')"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET" &
            " permN1='" & Apo2(permN(1)) & "',permData1='" & Apo2(permData(1)) & "'," &
            " permN2='" & Apo2(permN(2)) & "',permData2='" & Apo2(permData(2)) & "'," &
            " permN3='" & Apo2(permN(3)) & "',permData3='" & Apo2(permData(3)) & "'" &
            " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET" &
            " sitoMappale='" & Apo2(sitoMappale) & "',sitoSezione='" & Apo2(sitoSezione) & "'," &
            " sitoFoglio='" & Apo2(sitoFoglio) & "',sitoParticella='" & Apo2(sitoParticella) & "',sitoSubalterni='" & Apo2(sitoSubalterni) & "'" &
            " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        ' The field progtxt is stored in the column named prog, and Apri reads it back from prog.
        cmd.CommandText = "UPDATE datiRel SET" &
            " comm='" & Apo2(comm) & "',prog='" & Apo2(progtxt) & "',dir='" & Apo2(dir) & "'," &
            " progillum='" & Apo2(progillum) & "',dirillum='" & Apo2(dirillum) & "',tecnicoAttestato='" & Apo2(tecnicoAttestato) & "'" &
            " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        ' The field RiflettanzaDescr is stored in a column spelled RiflettenzaDescr. CreaTabella
        ' and Apri use that same spelling, so renaming the column means changing all three.
        cmd.CommandText = "UPDATE datiRel SET bRiflSolare=" & bRiflSolare &
            ",RiflettenzaDescr='" & Apo2(RiflettanzaDescr) & "',RiflSolarePiana='" & Apo2(RiflSolarePiana) & "',RiflSolareFalda='" & Apo2(RiflSolareFalda) & "'" &
            " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET bClimPassiva=" & bClimPassiva &
            ",ClimPassivaNO='" & Apo2(ClimPassivaNO) & "',bCompensaz=" & bCompensaz & ",NoRegolazClimatica='" & Apo2(NoRegolazClimatica) & "'" &
            " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET bTeleriscaldamento=" & bTeleriscaldamento &
            ",motivTeleRisc='" & Apo2(motivTeleRisc) & "',classeBacs='" & Apo2(classeBacs) & "',bMisuratoriEnergia=" & bMisuratoriEnergia & ",MisuratoriEnergiaDescr='" & Apo2(MisuratoriEnergiaDescr) & "'" &
            " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET bContabCal=" & bContabCal & ",bContabFre=" & bContabFre & ",bContabACS=" & bContabACS &
            ",contabNO='" & Apo2(contabNO) & "'" &
            " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET DescrImpiantiRinnovabili='" & Apo2(DescrImpiantiRinnovabili) & "',bRegolazAutom=" & bRegolazAutom &
            ",ValutazioneVetrate='" & Apo2(ValutazioneVetrate) & "',letteraC='" & Apo2(letteraC) & "',bValvole=" & bValvole & ",descrValvole='" & Apo2(descrValvole) & "'" &
            " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        ' durezza is the only value in Salva that is not a Byte and is placed unquoted in the SQL.
        cmd.CommandText = "UPDATE datiRel SET bCondizChimico=" & bCondizChimico & ",durezza=" & VirgPunto(durezza.ToString) & ",bFiltroSicurezza=" & bFiltroSicurezza &
                    ",bContatoreAcqua=" & bContatoreAcqua & ",bContatoreVolume=" & bContatoreVolume &
                    " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET ConduzInvernale='" & Apo2(ConduzInvernale) & "',ConduzEstiva='" & Apo2(ConduzEstiva) & "',GestioneTermico='" & Apo2(GestioneTermico) &
            "',RegolazCentrale='" & Apo2(RegolazCentrale) & "',centralina='" & Apo2(centralina) & "',RegolClimat='" & Apo2(RegolClimat) & "',nAppReg='" & Apo2(nAppReg) &
            "' WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET nAppContab='" & Apo2(nAppContab) & "',nAppErog='" & Apo2(nAppErog) &
            "',trattamentoAcqua='" & Apo2(trattamentoAcqua) & "',SpecificheIsolamento='" & Apo2(SpecificheIsolamento) & "' WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        ' The column is declared as dimCaratt. The field is loaded in its own Try, so a table that
        ' lacks the column still loads everything else.
        cmd.CommandText = "UPDATE datiRel SET DimCaratt='" & Apo2(DimCaratt) & "' WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET descrFotovoltaici='" & Apo2(descrFotovoltaici) & "',descrSolTermico='" & Apo2(descrSolTermico) &
                    "',descrIlluminaz='" & Apo2(descrIlluminaz) & "',descrAltriImpianti='" & Apo2(descrAltriImpianti) &
                    "',minAscensori='" & Apo2(minAscensori) & "' WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET TipoInstallST='" & Apo2(TipoInstallST) & "',TipoSupportoST='" & Apo2(TipoSupportoST) &
                    "',ImpiantoIntegrazione='" & Apo2(ImpiantoIntegrazione) & "',ConnessFV='" & Apo2(ConnessFV) & "',TipoInstallFV='" & Apo2(TipoInstallFV) &
                    "',TipoSupportoFV='" & Apo2(TipoSupportoFV) & "' WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiRel SET bReqMin=" & bReqMin &
                    ",bDiagEn=" & bDiagEn &
                    ",DiagEn='" & Apo2(DiagEn) &
                    "',bRegComAcs=" & bRegComAcs & ",bRegComIll=" & bRegComIll & ",bRegComVent=" & bRegComVent &
                    ",ObblighiNorma='" & Apo2(ObblighiNorma) &
                    "' WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        ' nrSchede is written here, but only the first load stage reads it back, not the second.
        cmd.CommandText = "UPDATE datiRel SET nrPiante=" & nrPiante & ",nrProsp=" & nrProsp & ",nrGraf=" & nrGraf & ",nrSchemi=" & nrSchemi &
                    ",nrTabOpa=" & nrTabOpa & ",nrTabFin=" & nrTabFin & ",nrSchede=" & nrSchede &
                    ",altriAll='" & Apo2(AltriAll) &
                    "' WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        ' dichIscr is the last column written, so a failure in any earlier statement leaves it
        ' null.
        cmd.CommandText = "UPDATE datiRel SET dichNome='" & Apo2(dichNome) & "',dichAlbo='" & Apo2(dichAlbo) & "',dichIscr='" & Apo2(dichIscr) & "' WHERE ID=" & ID
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Loads the row for ID. If the filtered query throws, the method retries without the filter
    ''' and loads whichever row the reader returns first. If that query also throws, it returns with
    ''' every field unchanged. If the filtered query succeeds but matches nothing, for example ID 5
    ''' when no row 5 exists, the fields also stay unchanged and no fallback is tried.
    ''' </summary>
    Public Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDbCommand("SELECT * FROM datiRel WHERE ID=" & ID, cnn)
        Dim DR As OleDbDataReader
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            ' The fallback drops the WHERE clause, so the loaded data may belong to a different
            ' ID.
            cmd.CommandText = "SELECT * FROM datiRel"
            Try
                DR = cmd.ExecuteReader
            Catch
                Exit Sub
            End Try
        End Try
        ' Apri(DR) expects a current row, so it runs only when Read finds one.
        Try
            If DR.Read() Then Apri(DR)
        Finally
            ' Closing in Finally releases the reader even when the first stage of the private Apri
            ' throws out of it.
            DR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes no ID and loads the first row the table returns. A failing query leaves every field
    ''' unchanged, and an exception from the private Apri still propagates after the reader is
    ''' closed.
    ''' </summary>
    Public Sub Apri(ByVal cnn As SQLiteConnection)
        Dim cmd As New SQLiteCommand("SELECT * FROM datiRel", cnn)
        Dim DR As SQLiteDataReader
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            If DR.Read() Then Apri(DR)
        Finally
            DR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads in three stages. The first stage has no Try, so its columns must exist and its Byte
    ''' columns must be non-null, or the exception reaches the caller. The second and third stages
    ''' each swallow their first failure and skip the rest of their block, keeping the values
    ''' already assigned.
    ''' </summary>
    Private Sub Apri(ByVal DR As IDataReader)

        tipoOpere = DR("tipoOpere").ToString
        comm = DR("comm").ToString
        progtxt = DR("prog").ToString
        dir = DR("dir").ToString
        ' Implicit conversion from Object to Byte throws on DBNull, and in this stage nothing
        ' catches that.
        bPubbl = DR("bPubbl")
        centralina = DR("centralina").ToString
        nAppContab = DR("nAppContab").ToString
        nAppErog = DR("nAppErog").ToString
        trattamentoAcqua = DR("trattamentoAcqua").ToString
        descrSolTermico = DR("descrSolTermico").ToString
        descrAltriImpianti = DR("descrAltriImpianti").ToString
        descrFotovoltaici = DR("descrFotovoltaici").ToString
        nrPiante = DR("nrPiante")
        nrProsp = DR("nrProsp")
        nrGraf = DR("nrGraf")
        nrSchemi = DR("nrSchemi")
        nrTabOpa = DR("nrTabOpa")
        nrTabFin = DR("nrTabFin")
        nrSchede = DR("nrSchede")
        AltriAll = DR("altriAll").ToString
        dichNome = DR("dichNome").ToString
        dichAlbo = DR("dichAlbo").ToString

        ' Most columns in this stage are not declared by CreaTabella. On a table that CreaTabella
        ' made, the read of sito throws at once and the whole stage is skipped with no changes.
        Try

            sito = DR("sito").ToString
            concEdil = DR("concEdil").ToString
            comm = DR("comm").ToString
            progtxt = DR("prog").ToString
            dir = DR("dir").ToString
            bPubbl = DR("bPubbl")
            bPiante = DR("bPiante")
            bProsp = DR("bProsp")
            bGraf = DR("bGraf")
            tipologia = DR("tipologia").ToString
            sistGenerazione = DR("sistGenerazione").ToString
            sistTermoregolazione = DR("sistTermoregolazione").ToString
            sistContabilizzaz = DR("sistContabilizzaz").ToString
            sistDistr = DR("sistDistr").ToString
            sistVentilaz = DR("sistVentilaz").ToString
            sistAccumulo = DR("sistAccumulo").ToString
            sistSanitaria = DR("sistSanitaria").ToString
            ' Has its own Try so that a null or absent durezza does not abort the rest of the
            ' stage.
            Try : durezza = DR("durezza") : Catch : End Try
            termovettore = DR("termovettore").ToString
            valNominale = DR("valNominale").ToString
            eta100 = DR("eta100").ToString
            eta30 = DR("eta30").ToString
            combust = DR("combust").ToString
            bContinua = DR("bContinua")
            sistTelegestione = DR("sistTelegestione").ToString
            centralina = DR("centralina").ToString
            descrCentr = DR("descrCentr").ToString
            nLivelliCentr = DR("nLivelliCentr").ToString
            organi = DR("organi").ToString
            descrOrg = DR("descrOrg").ToString
            nAppZona = DR("nAppZona").ToString
            descrZona = DR("descrZona").ToString
            nLivelliZona = DR("nLivelliZona").ToString
            nAppAmbiente = DR("nAppAmbiente").ToString
            descrAmbiente = DR("descrAmbiente").ToString

            nAppContab = DR("nAppContab").ToString
            descrContab = DR("descrContab").ToString
            nAppErog = DR("nAppErog").ToString
            tipoTerminali = DR("tipoTerminali").ToString
            potNominale = DR("potNominale").ToString
            norma = DR("norma").ToString
            descrCondotti = DR("descrCondotti").ToString

            trattamentoAcqua = DR("trattamentoAcqua").ToString
            tipoIsolante = DR("tipoIsolante").ToString
            conduttIsol = DR("conduttIsol").ToString
            spessIsol = DR("spessIsol").ToString
            pompaPortata = DR("pompaPortata").ToString
            pompaPreval = DR("pompaPreval").ToString
            pompaVeloc = DR("pompaVeloc").ToString
            pompaPress = DR("pompaPress").ToString
            pompaElettr = DR("pompaElettr").ToString
            ' Reads from a differently named column, impSolTerm. When that column exists, it
            ' overwrites the value read from descrSolTermico in the first stage; fotovoltaici and
            ' altriImp do the same for their fields.
            descrSolTermico = DR("impSolTerm").ToString
            schemiTermici = DR("schemiTermici").ToString
            descrFotovoltaici = DR("fotovoltaici").ToString
            descrAltriImpianti = DR("altriImp").ToString
            deroghe = DR("deroghe").ToString
            rinnovabili = DR("rinnovabili").ToString
            nrPiante = DR("nrPiante")
            nrProsp = DR("nrProsp")
            nrGraf = DR("nrGraf")
            nrSchemi = DR("nrSchemi")
            nrTabOpa = DR("nrTabOpa")
            nrTabFin = DR("nrTabFin")
            AltriAll = DR("altriAll").ToString
            ' Overwrites the dichNome and dichAlbo values from the first stage with the columns
            ' nome and ordine.
            dichNome = DR("nome").ToString
            dichAlbo = DR("ordine").ToString
        Catch
        End Try

        ' Reads the columns that CreaTabella declares and that the first stage did not read. The
        ' first failure here skips every field after it.
        Try
            ' The inner Try lets a table that lacks bUsoPubbl or unitaimmobiliari still load the
            ' permit and site fields that follow.
            Try
                bUsoPubbl = DR("bUsoPubbl")
                unitaimmobiliari = DR("unitaimmobiliari").ToString
            Catch
            End Try
            permN(1) = DR("permN1").ToString
            permData(1) = DR("permData1").ToString
            permN(2) = DR("permN2").ToString
            permData(2) = DR("permData2").ToString
            permN(3) = DR("permN3").ToString
            permData(3) = DR("permData3").ToString
            sitoMappale = DR("sitoMappale").ToString
            sitoSezione = DR("sitoSezione").ToString
            sitoFoglio = DR("sitoFoglio").ToString
            sitoParticella = DR("sitoParticella").ToString
            sitoSubalterni = DR("sitoSubalterni").ToString
            progillum = DR("progillum").ToString
            dirillum = DR("dirillum").ToString
            tecnicoAttestato = DR("tecnicoAttestato").ToString
            bRiflSolare = DR("bRiflSolare")
            RiflettanzaDescr = DR("RiflettenzaDescr").ToString
            RiflSolarePiana = DR("RiflSolarePiana").ToString
            RiflSolareFalda = DR("RiflSolareFalda").ToString
            bClimPassiva = DR("bClimPassiva")
            ClimPassivaNO = DR("ClimPassivaNO").ToString
            bCompensaz = DR("bCompensaz")
            NoRegolazClimatica = DR("NoRegolazClimatica").ToString
            bTeleriscaldamento = DR("bTeleriscaldamento")
            motivTeleRisc = DR("motivTeleRisc").ToString
            classeBacs = DR("classeBacs").ToString
            bMisuratoriEnergia = DR("bMisuratoriEnergia")
            MisuratoriEnergiaDescr = DR("MisuratoriEnergiaDescr").ToString
            bContabCal = DR("bContabCal")
            bContabFre = DR("bContabFre")
            bContabACS = DR("bContabACS")
            contabNO = DR("contabNO").ToString
            DescrImpiantiRinnovabili = DR("DescrImpiantiRinnovabili").ToString
            bRegolazAutom = DR("bRegolazAutom")
            ValutazioneVetrate = DR("ValutazioneVetrate").ToString
            letteraC = DR("letteraC").ToString
            bValvole = DR("bValvole")
            descrValvole = DR("descrValvole").ToString

            bCondizChimico = DR("bCondizChimico")
            ' Unlike the earlier durezza read, this one has no inner Try. A DBNull or a failed
            ' conversion here skips every field from bFiltroSicurezza down to dichIscr.
            durezza = DR("durezza")
            bFiltroSicurezza = DR("bFiltroSicurezza")
            bContatoreAcqua = DR("bContatoreAcqua")
            bContatoreVolume = DR("bContatoreVolume")
            ConduzInvernale = DR("ConduzInvernale").ToString
            ConduzEstiva = DR("ConduzEstiva").ToString
            GestioneTermico = DR("GestioneTermico").ToString
            RegolazCentrale = DR("RegolazCentrale").ToString
            RegolClimat = DR("RegolClimat").ToString
            nAppReg = DR("nAppReg").ToString
            SpecificheIsolamento = DR("SpecificheIsolamento").ToString
            Try : DimCaratt = DR("dimCaratt").ToString : Catch : End Try
            descrIlluminaz = DR("descrIlluminaz").ToString
            minAscensori = DR("minAscensori").ToString
            TipoInstallST = DR("TipoInstallST").ToString
            TipoSupportoST = DR("TipoSupportoST").ToString
            ImpiantoIntegrazione = DR("ImpiantoIntegrazione").ToString
            ConnessFV = DR("ConnessFV").ToString
            TipoInstallFV = DR("TipoInstallFV").ToString
            TipoSupportoFV = DR("TipoSupportoFV").ToString
            bReqMin = DR("bReqMin")
            bDiagEn = DR("bDiagEn")
            DiagEn = DR("DiagEn").ToString
            bRegComAcs = DR("bRegComAcs")
            bRegComIll = DR("bRegComIll")
            bRegComVent = DR("bRegComVent")
            ObblighiNorma = DR("ObblighiNorma").ToString
            ' dichIscr is last in the stage, so any failure above leaves it at its previous value.
            dichIscr = DR("dichIscr").ToString

        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Declares, in the OleDb provider's DDL with BYTE, TEXT and Double types, the columns that
    ''' Salva writes.
    ''' </summary>
    Private Sub CreaTabella(ByVal cnn As OleDbConnection)
        Dim Stringa As String =
        "CREATE TABLE datiRel (
        ID INTEGER DEFAULT 0,        
        tipoOpere TEXT,
        bPubbl BYTE DEFAULT 0,
        bUsoPubbl BYTE DEFAULT 0,
        unitaimmobiliari TEXT,
        permN1 TEXT,
        permData1 TEXT,
        permN2 TEXT,
        permData2 TEXT,
        permN3 TEXT,
        permData3 TEXT,
        sitoMappale TEXT,
        sitoSezione TEXT,
        sitoFoglio TEXT,
        sitoParticella TEXT,
        sitoSubalterni TEXT,
        comm TEXT,
        prog TEXT,
        dir TEXT,
        progillum TEXT,
        dirillum TEXT,
        tecnicoAttestato TEXT,

        bRiflSolare BYTE DEFAULT 0,
        RiflettenzaDescr TEXT,
        RiflSolarePiana TEXT,
        RiflSolareFalda TEXT,
        bClimPassiva BYTE DEFAULT 0,
        ClimPassivaNO TEXT,
        bCompensaz BYTE DEFAULT 0,
        NoRegolazClimatica TEXT,

        bTeleriscaldamento BYTE DEFAULT 0,
        motivTeleRisc TEXT,
        classeBacs TEXT,
        bMisuratoriEnergia BYTE DEFAULT 0,
        MisuratoriEnergiaDescr TEXT,
        bContabCal BYTE DEFAULT 0,
        bContabFre BYTE DEFAULT 0,
        bContabACS BYTE DEFAULT 0,
        contabNO TEXT,
        DescrImpiantiRinnovabili TEXT,
        bRegolazAutom BYTE DEFAULT 0,
        ValutazioneVetrate TEXT,
        letteraC TEXT,
        bValvole BYTE DEFAULT 0,
        descrValvole TEXT,

        bCondizChimico BYTE DEFAULT 0,
        durezza Double DEFAULT 0,
        bFiltroSicurezza BYTE DEFAULT 0,
        bContatoreAcqua BYTE DEFAULT 0,
        bContatoreVolume BYTE DEFAULT 0,

        ConduzInvernale TEXT,
        ConduzEstiva TEXT,
        GestioneTermico TEXT,
        RegolazCentrale TEXT,
        centralina TEXT,
        RegolClimat TEXT,
        nAppReg TEXT,

        nAppContab TEXT,
        nAppErog TEXT,
        trattamentoAcqua TEXT,
        SpecificheIsolamento TEXT,
        dimCaratt TEXT,

        descrFotovoltaici TEXT,
        descrSolTermico TEXT,
        descrIlluminaz TEXT,
        descrAltriImpianti TEXT,
        minAscensori TEXT,
        TipoInstallST TEXT,
        TipoSupportoST TEXT,
        ImpiantoIntegrazione TEXT,
        ConnessFV TEXT,
        TipoInstallFV TEXT,
        TipoSupportoFV TEXT,

        bReqMin BYTE DEFAULT 0,
        bDiagEn BYTE DEFAULT 0,
        DiagEn TEXT,

        bRegComAcs BYTE DEFAULT 0,
        bRegComIll BYTE DEFAULT 0,
        bRegComVent BYTE DEFAULT 0,
        ObblighiNorma TEXT,

        nrPiante BYTE DEFAULT 0,
        nrProsp BYTE DEFAULT 0,
        nrGraf BYTE DEFAULT 0,
        nrSchemi BYTE DEFAULT 0,
        nrTabOpa BYTE DEFAULT 0,
        nrTabFin BYTE DEFAULT 0,
        nrSchede BYTE DEFAULT 0,
        altriAll TEXT,

        dichNome TEXT,
        dichAlbo TEXT,
        dichIscr TEXT)"

        Dim cmd As New OleDbCommand(Stringa, cnn)
        ' Every error is swallowed, so an existing table or a failed CREATE leaves Salva to
        ' continue with its INSERT, which throws if the table is still absent.
        Try : cmd.ExecuteNonQuery() : Catch ex As Exception : End Try
    End Sub

End Class
